using nsoftware.core.j2cs;

namespace nsoftware.core
{
	/// <summary>
	/// Uspstrack engine: asks for the events of one tracking number, as a TrackRequest in the USPS
	/// Web Tools form, or through the Endicia XMLInput service (StatusRequest) when the postage
	/// provider is Endicia. The reply's TrackInfo holds who signed, the latest event
	/// (TrackSummary) and, for a Detail request, the earlier ones (TrackDetail).
	/// </summary>
	internal class telronex40by : telronex40b6
	{
		private int azk;
		private telronex40j azl = new telronex40j();
		private telronex40be azm = new telronex40be();

		public telronex40by(object owner, object context) : base(owner, context)
		{
			try
			{
				dt();
			}
			catch (telronex40eh)
			{
			}
		}

		public telronex40j c() { return azl; }
		public string e() { return azm.a(); }
		public int d() { return azk; }

		/// <summary>
		/// 0 Detail (every event), 1 Summary (the latest only).
		/// </summary>
		public void a(int requestType)
		{
			if (requestType < 0 || requestType > 1)
			{
				throw new telronex40eh(528, "Invalid Request Type.");
			}
			azk = requestType;
		}

		public void a(string trackingNumber)
		{
			if (bd(trackingNumber) == 0)
			{
				throw new telronex40eh(593, "A tracking number is required.");
			}
			string requestType = azk == 1 ? "Summary" : "Detail";
			telronex40eu request = new telronex40eu();
			string root;
			if (au == 1)
			{
				request.a(true);
				request.k("<StatusRequest>\r\n");
				request.a("AccountID", ay.d(), true);
				request.a("PassPhrase", ay.e(), true);
				request.a("Test", aq ? "Y" : "N");
				request.a("TrackingNumber", trackingNumber, true);
				request.a("RequestType", requestType);
				request.c("StatusRequest");
				a("XMLInput", request.a(), "StatusRequest", true, "/Response/Error/Number", "/Response/Error/Description");
				root = "/Response/TrackInfo";
			}
			else
			{
				request.a(false);
				request.k("<TrackRequest USERID=\"");
				request.k(ay.b());
				request.k("\" PASSWORD=\"");
				request.k(ay.e());
				request.k("\">\r\n");
				request.a("TrackID", trackingNumber, true);
				request.a("RequestType", requestType);
				request.c("TrackRequest");
				c(request.a(), "Track");
				root = "/TrackResponse/TrackInfo";
			}
			ae(root + "/Error");
			// The detail events are grouped under one TrackDetails element so they can be
			// counted and read by index, like the rate replies' Postage elements.
			telronex40be reply = new telronex40be();
			a("TrackDetail", @as.a(), reply);
			aw.ac();
			aw.f(true);
			aw.r(reply.a());
			azl.Clear();
			azm.m(af(root + "/SignedBy"));
			if (aw.h(root + "/TrackSummary"))
			{
				azl.Add(Event(root + "/TrackSummary"));
			}
			int count = 0;
			if (aw.h(root + "/TrackDetails"))
			{
				aw.o(root + "/TrackDetails");
				count = aw.o();
			}
			for (int index = 0; index < count; index++)
			{
				azl.Add(Event(root + "/TrackDetails/[" + (index + 1) + "]"));
			}
		}

		private telronex40d5 Event(string path)
		{
			telronex40d5 trackEvent = new telronex40d5();
			trackEvent.m(af(path + "/Date"));
			trackEvent.i(af(path + "/Time"));
			trackEvent.b(af(path + "/Event"));
			trackEvent.a(af(path + "/City"));
			trackEvent.h(af(path + "/State"));
			trackEvent.k(af(path + "/ZIPCode"));
			trackEvent.l(af(path + "/Country"));
			trackEvent.g(af(path + "/FirmName"));
			trackEvent.e(af(path + "/City") + (bd(af(path + "/State")) > 0 ? ", " + af(path + "/State") : ""));
			return trackEvent;
		}

		public override void dt()
		{
			azk = 0;
			azl.Clear();
			azm.g();
			base.dt();
		}
	}
}
