namespace nsoftware.core
{
	/// <summary>
	/// Uspsmgr engine: the Endicia account calls, each an XML document posted as one form field to
	/// Server/&lt;method&gt; like the label and rate requests: change the pass phrase, account status,
	/// recredit (buy postage) and refund. Every request names the requester and the account
	/// (CertifiedIntermediary); a reply with an ErrorMessage raises 527.
	/// </summary>
	internal class telronex40i7 : telronex40b6
	{
		private telronex40be azn = new telronex40be();
		private int azo;

		public telronex40i7(object owner, object context) : base(owner, context)
		{
			try
			{
				dt();
			}
			catch (telronex40eh)
			{
			}
		}

		/// <summary>
		/// Postage balance from the last reply.
		/// </summary>
		public string c() { return azn.a(); }

		private telronex40eu Start(string root)
		{
			if (bd(ay.a()) == 0)
			{
				throw new telronex40eh(152, "Invalid server.");
			}
			telronex40eu request = new telronex40eu();
			request.a(false);
			request.k("<" + root + ">\r\n");
			request.a("RequesterID", ay.b());
			request.a("RequestID", "" + (++azo));
			request.k("<CertifiedIntermediary>\r\n");
			request.a("AccountID", ay.d());
			request.a("PassPhrase", ay.e());
			request.k("</CertifiedIntermediary>\r\n");
			return request;
		}

		private void Send(telronex40eu request, string root, string field, string method)
		{
			request.c(root);
			a(field, request.a(), method, false, "/Status", "/ErrorMessage");
			azn.m(b("", "/PostageBalance"));
		}

		/// <summary>
		/// The new pass phrase is used for the requests that follow.
		/// </summary>
		public void c(string newPassPhrase)
		{
			telronex40eu request = Start("ChangePassPhraseRequest");
			request.a("NewPassPhrase", newPassPhrase, true);
			Send(request, "ChangePassPhraseRequest", "changePassPhraseRequestXML", "ChangePassPhraseXML");
			ay.d(newPassPhrase);
		}

		public void d()
		{
			telronex40eu request = Start("AccountStatusRequest");
			Send(request, "AccountStatusRequest", "accountStatusRequestXML", "GetAccountStatusXML");
		}

		public void b(string amount)
		{
			telronex40eu request = Start("RecreditRequest");
			request.a("RecreditAmount", amount, true);
			Send(request, "RecreditRequest", "recreditRequestXML", "RecreditXML");
		}

		/// <summary>
		/// Asks for the postage of one label back: idType 0 names it by its tracking number (PIC),
		/// 1 by the transaction id of the label request. True when the refund is approved.
		/// </summary>
		public bool a(string id, int idType)
		{
			telronex40eu request = Start("RefundRequest");
			request.a(idType == 1 ? "TransactionID" : "PICNumber", id, true);
			Send(request, "RefundRequest", "refundRequestXML", "RefundXML");
			return g(b("", "/IsApproved"), "YES") == 0;
		}

		public override void dt()
		{
			azn.g();
			base.dt();
		}
	}
}
