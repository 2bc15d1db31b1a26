/*
 * Builds a shipment confirmation request with RequestOption validate for eight accepted service
 * types. c(int) stores a service type in ary only when it is 40, 42, 43, 48, 49, 50, 51 or 55. af
 * writes the request and turns aw() into a code and a description through two switches over those
 * same eight values. Shipper, ShipTo and ShipFrom are written in that order, with shipper parts
 * whose bd values are all zero replaced by the ship-from ones. a() passes straight to the
 * inherited ah(), while cw() and dv() only call the base.
 */
namespace nsoftware.core
{
	internal class telronex40d4 : telronex40dl
	{
		/// <summary>
		/// Set only when the constructor's component is a telronex40bt.
		/// </summary>
		internal telronex40bt avt;
		public telronex40d4(object component, object context) : base(component, context)
		{
			if (component is telronex40bt)
			{
				avt = (telronex40bt)component;
			}
			try
			{
				cw();
			}
			catch (telronex40eh)
			{
			}
		}
		
		private static string GetServiceCode(int serviceType)
		{
			// Values outside the eight cases give an empty string; for example, 41 gives "". Case
			// 50 maps to "65" even though it is listed after 55.
			switch(serviceType)
			{
				case 40:
					return "01";
				case 42:
					return "02";
				case 43:
					return "03";
				case 48:
					return "12";
				case 49:
					return "13";
				case 51:
					return "14";
				case 55:
					return "59";
				case 50:
					return "65";
				default:
					return "";
			}
		}
		
		private static string GetServiceDescription(int serviceType)
		{
			switch(serviceType)
			{
				case 40:
					return "UPS Next Day Air®";
				case 42:
					return "UPS 2nd Day Air®";
				case 43:
					return "UPS Ground";
				case 48:
					return "UPS 3-Day Select®";
				case 49:
					return "UPS Next Day Air Saver®";
				case 51:
					return "UPS Next Day Air® Early A.M.";
				case 55:
					return "UPS 2nd Day Air A.M.®";
				case 50:
					return "UPS Saver";
				default:
					return "";
			}
		}
		
		public void c(int serviceType)
		{
			bool valid;
			// The accepted values match the cases of both switches above, so a type that passes
			// here has both a code and a description. For example, 44 throws telronex40eh and ary
			// keeps its old value.
			switch(serviceType)
			{
				case 40:
				case 42:
				case 43:
				case 48:
				case 49:
				case 51:
				case 55:
				case 50:
					valid = true;
					break;
				default:
					valid = false;
					break;
			}
			if (!valid)
			{
				throw new telronex40eh(528, "UPS domestic service type is invalid.");
			}
			ary = serviceType;
		}
		
		public override void cw()
		{
			base.cw();
		}
		
		public void a()
		{
			ah();
		}
		
		protected internal override void af(telronex40eu request)
		{
			request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
			request.a("AccessLicenseNumber", arm.e());
			request.a("UserId", arm.b());
			request.a("Password", arm.f());
			request.k("</AccessRequest>\r\n");
			request.k("<?xml version=\"1.0\"?>\r\n<ShipmentConfirmRequest xml:lang=\"en-US\">\r\n");
			request.k("<Request>\r\n<RequestAction>ShipConfirm</RequestAction>\r\n");
			request.k("<RequestOption>validate</RequestOption>\r\n");
			request.k("<TransactionReference>\r\n<CustomerContext>Ship Confirm Request</CustomerContext>\r\n");
			request.k("<XpciVersion>1.0001</XpciVersion>\r\n</TransactionReference>\r\n");
			request.k("</Request>\r\n<Shipment>\r\n");
			// n writes its block when any of auw, aux or auy is true, or when the telronex40h.ab
			// flag is set in arz.
			bool skip = !auw && !aux && !auy && (arz & telronex40h.ab) == 0L;
			if (!skip)
			{
				n(request);
			}
			// When bd is zero for auo.i(), auo.d(), auo.a() and auo.e(), auo is replaced by aup.
			// The next check applies the same rule to arn and arp, so a shipper with all parts
			// empty takes the ship-from values.
			skip = !(bd(auo.i()) == 0 && bd(auo.d()) == 0 && bd(auo.a()) == 0) || bd(auo.e()) != 0;
			if (!skip)
			{
				auo = aup;
			}
			skip = !(bd(arn.g()) == 0 && bd(arn.c()) == 0 && bd(arn.j()) == 0) || bd(arn.d()) != 0;
			if (!skip)
			{
				arn = arp;
			}
			request.k("<Shipper>\r\n");
			this.a(request, auo, true);
			this.a(request, arn, aua.a());
			request.k("</Shipper>\r\n<ShipTo>\r\n");
			this.a(request, auq);
			this.a(request, aro, true, i.a());
			request.k("</ShipTo>\r\n<ShipFrom>\r\n");
			this.a(request, aup);
			this.a(request, arp, aue.a());
			request.k("</ShipFrom>\r\n");
			m(request);
			// Unlike the rating request, the NegotiatedRatesIndicator is written here without any
			// condition.
			request.k("<RateInformation>\r\n<NegotiatedRatesIndicator/>\r\n</RateInformation>\r\n");
			request.k("<Service>\r\n");
			request.a("Code", GetServiceCode(aw()));
			request.a("Description", GetServiceDescription(aw()));
			request.k("</Service>\r\n<ShipmentServiceOptions>\r\n");
			this.WriteServiceOptions(request);
			request.k("</ShipmentServiceOptions>\r\n");
			r(request);
			request.k("</Shipment>\r\n");
			s(request);
			request.k("</ShipmentConfirmRequest>");
		}
		
		private void WriteServiceOptions(telronex40eu request)
		{
			o(request);
			p(request);
		}
		
		protected internal override string dv(telronex40aa property)
		{
			return base.dv(property);
		}
	}
}
