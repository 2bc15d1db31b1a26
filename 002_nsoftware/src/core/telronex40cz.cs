/*
 * Builds two XML request texts for a shipping rate and transit service and reads the replies back
 * into this object's state. r() writes a time-in-transit request and l() writes a rating request.
 * Both use the AccessLicenseNumber, UserId and Password from arm and the inherited addresses arn,
 * aro and arp along with the local fields. Both empty avb and then fill it with one telronex40c7
 * per service found in the reply. r() also writes echoed reply values back over its own inputs.
 * b(int) reads RatingServiceSelectionResponse paths, which only l() requests, to copy one
 * service's per-package charges into the items of ava. cw() restores the defaults, and dv()
 * exposes several fields by name.
 */
using System;
using nsoftware.core.j2cs;

namespace nsoftware.core
{
	internal class telronex40cz : telronex40c5
	{
		/// <summary>
		/// Items cast to telronex40de by position. l() writes one Package element for each item,
		/// and b(int) writes charges back into them. The same index picks both the item and the
		/// RatedPackage entry.
		/// </summary>
		protected internal telronex40j ava = new telronex40j();
		/// <summary>
		/// Emptied at the start of r(), l() and ParseRatedShipments, then filled with one
		/// telronex40c7 per ServiceSummary or RatedShipment. b(int) runs only while avb.a() is
		/// positive.
		/// </summary>
		protected internal telronex40j avb = new telronex40j();
		/// <summary>
		/// c(int) keeps this in 0..2, but l() overwrites it from arx before writing it. A value set
		/// through c(int) lasts only when arx matches none of the mapped cases.
		/// </summary>
		private int customerType;
		private int maxRecords;
		/// <summary>
		/// Stored only by b(int) and returned by t(). No request built here reads it.
		/// </summary>
		private int ratedServiceIndex;
		/// <summary>
		/// Defaults to true in cw(). While true, l() adds the NegotiatedRatesIndicator block.
		/// </summary>
		private bool includeNegotiatedRates;
		private telronex40be disclaimer = new telronex40be();
		/// <summary>
		/// Filled from the reply's AutoDutyCode in r(). It starts as "Dutiable" after cw().
		/// </summary>
		private telronex40be dutyType = new telronex40be();
		/// <summary>
		/// Set only when the reply contains at least one Candidate, so an earlier list survives a
		/// reply that has none. senderCandidates follows the same rule.
		/// </summary>
		private telronex40be recipientCandidates = new telronex40be();
		private telronex40be recipientCountryName = new telronex40be();
		private telronex40be recipientTown = new telronex40be();
		private telronex40be senderCandidates = new telronex40be();
		private telronex40be senderCountryName = new telronex40be();
		private telronex40be senderTown = new telronex40be();
		/// <summary>
		/// Filled with today's date by WritePickupDate when bd(f()) is 0, and overwritten by the
		/// reply in r().
		/// </summary>
		private telronex40be pickupDate = new telronex40be();
		private telronex40be invoiceTotal = new telronex40be();
		private telronex40be shipmentWeight = new telronex40be();
		/// <summary>
		/// Set to "USD" in cw() and replaced by the currency of the first RatedShipment after l().
		/// </summary>
		private telronex40be rateCurrency = new telronex40be();
		/// <summary>
		/// Any telronex40eh from resetting defaults in the constructor is swallowed, so construction
		/// never fails on it.
		/// </summary>
		public telronex40cz(object component, object context) : base(component, context)
		{
			if (component is telronex40ce)
			{
				avs = (telronex40ce)component;
			}
			try
			{
				cw();
			}
			catch (telronex40eh)
			{
			}
		}
		/// <summary>
		/// Turns the customer type that l() derives from arx, 0 to 2, into the text written under
		/// CustomerClassification. The mapping lives in telronex40dj.v.
		/// </summary>
		private string GetCustomerClassificationCode(int type)
		{
			return telronex40dj.v(type);
		}
		public telronex40j o()
		{
			return ava;
		}
		
		public telronex40j v()
		{
			return avb;
		}
		
		public int i()
		{
			return customerType;
		}
		
		public string b()
		{
			return disclaimer.a();
		}
		
		public string q()
		{
			return dutyType.a();
		}
		
		public int j()
		{
			return maxRecords;
		}
		
		public int t()
		{
			return ratedServiceIndex;
		}
		
		public string c()
		{
			return recipientCandidates.a();
		}
		
		public string p()
		{
			return recipientCountryName.a();
		}
		
		public string n()
		{
			return recipientTown.a();
		}
		
		/// <summary>
		/// Returns the inherited ary. l() treats 0 as Shop and leaves out the Service block.
		/// </summary>
		public int d()
		{
			return ary;
		}
		
		public string k()
		{
			return senderCandidates.a();
		}
		
		public string s()
		{
			return senderCountryName.a();
		}
		
		public string g()
		{
			return senderTown.a();
		}
		
		public string f()
		{
			return pickupDate.a();
		}
		
		public string u()
		{
			return invoiceTotal.a();
		}
		
		public string h()
		{
			return shipmentWeight.a();
		}
		
		public string e()
		{
			return rateCurrency.a();
		}
		
		/// <summary>
		/// Set only when the constructor's component is a telronex40ce; otherwise it keeps its
		/// default.
		/// </summary>
		internal telronex40ce avs;
		public void c(int value)
		{
			// Only 0, 1 and 2 pass. For example, 3 or -1 throws telronex40eh and leaves
			// customerType unchanged.
			if (!(value < 0 ? false : value < 3))
			{
				throw new telronex40eh(528, "Customer Type is invalid.");
			}
			customerType = value;
		}
		
		public void e(int value)
		{
			// There is no range check here. r() leaves MaximumListSize out of the request when
			// this equals 35, the value cw() sets.
			maxRecords = value;
		}
		
		public void b(int serviceIndex)
		{
			// When avb.a() is zero or less, the call returns without touching ratedServiceIndex or
			// any item.
			bool noRates = avb.a() <= 0;
			if (!noRates)
			{
				ratedServiceIndex = serviceIndex;
				// Each item of ava is paired with the RatedPackage at the same position inside the
				// chosen RatedShipment.
				for (int packageIndex = 0; packageIndex < ava.a(); packageIndex++)
				{
					ParsePackageRates(serviceIndex, packageIndex);
				}
			}
		}
		
		public void e(string value)
		{
			recipientTown.m(value);
		}
		
		public void d(int value)
		{
			if (!(!(value != 0 && value < 40) ? true : value <= 60))
			{
				throw new telronex40eh(528, "Service Type is invalid.");
			}
			ary = value;
		}
		
		public void f(string value)
		{
			senderTown.m(value);
		}
		
		public void d(string value)
		{
			pickupDate.m(value);
		}
		
		public void c(string value)
		{
			invoiceTotal.m(value);
		}
		
		public void b(string value)
		{
			shipmentWeight.m(value);
		}
		
		public void g(string value)
		{
			rateCurrency.m(value);
		}
		
		private void ParsePackageRates(int serviceIndex, int packageIndex)
		{
			// c and d take 1-based positions, and their results are lowered by one before they go
			// to b, while a receives shipmentPosition and ratedPackageIndex + 1. Example: for
			// serviceIndex 0 and packageIndex 1, c gets 1 and d gets 2. If they return 1 and 2, b
			// gets 0 and 1 while a gets 1 and 2.
			int shipmentPosition = c("/RatingServiceSelectionResponse", "RatedShipment", serviceIndex + 1);
			int shipmentIndex = shipmentPosition - 1;
			int ratedPackageIndex = d("RatedPackage", packageIndex + 1) - 1;
			telronex40de ratedPackage = (telronex40de)ava.d(packageIndex);
			// A new holder is made for each package, so one package's warnings never carry into
			// the next.
			telronex40be warnings = new telronex40be();
			ap.o("/");
			ratedPackage.o(b("/RatingServiceSelectionResponse/", shipmentIndex, ratedPackageIndex, "/TotalCharges/MonetaryValue"));
			ratedPackage.g(b("/RatingServiceSelectionResponse/", shipmentIndex, ratedPackageIndex, "/TransportationCharges/MonetaryValue"));
			ratedPackage.m(b("/RatingServiceSelectionResponse/", shipmentIndex, ratedPackageIndex, "/ServiceOptionsCharges/MonetaryValue"));
			a("/RatingServiceSelectionResponse/", warnings, shipmentPosition, ratedPackageIndex + 1);
			ratedPackage.i(warnings.a());
		}
		
		private string GetRatedShipmentValue(string path, int index)
		{
			// index is 0-based. Index 0 passes 1 to c, and c's result minus one is the position
			// handed to a.
			return a("/RatingServiceSelectionResponse/", c("/RatingServiceSelectionResponse/", "RatedShipment", index + 1) - 1, path);
		}
		
		private string GetResponseValue(string path)
		{
			return this.b("/RatingServiceSelectionResponse/RatedShipment", path);
		}
		
		public string m()
		{
			// Backs the RatesWarning name in dv().
			return this.GetResponseValue("/RatedShipmentWarning");
		}
		
		public override void cw()
		{
			// The base reset runs first so the defaults below are set on top of it rather than
			// being undone by it.
			base.cw();
			aro.a();
			arp.a();
			customerType = ratedServiceIndex = 0;
			includeNegotiatedRates = true;
			disclaimer.g();
			dutyType.m("Dutiable");
			// 35 is also the value that makes r() leave MaximumListSize out of the request.
			maxRecords = 35;
			ava.Clear();
			recipientCandidates.g();
			recipientCountryName.g();
			recipientTown.g();
			senderCandidates.g();
			senderCountryName.g();
			senderTown.g();
			pickupDate.g();
			invoiceTotal.m("0.00");
			shipmentWeight.m("1.0");
			avb.Clear();
			// The currency default goes through g(string), the same setter ParseRatedShipments
			// uses.
			g("USD");
		}
		
		public void r()
		{
			telronex40eu request = new telronex40eu();
			telronex40be candidates = new telronex40be();
			// avb is emptied before anything else, so a failure later in this call leaves it empty
			// or partly filled rather than holding older services.
			avb.Clear();
			// The AccessRequest document comes first and the TimeInTransitRequest document follows
			// it within the same request text.
			request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
			request.a("AccessLicenseNumber", arm.e());
			request.a("UserId", arm.b());
			request.a("Password", arm.f());
			request.k("</AccessRequest>\r\n");
			request.k("<?xml version=\"1.0\"?>\r\n<TimeInTransitRequest xml:lang=\"en-US\">\r\n");
			request.k("<Request>\r\n<RequestAction>TimeInTransit</RequestAction>\r\n<TransactionReference>\r\n");
			request.k("<CustomerContext>TimeInTransit Request</CustomerContext>\r\n<XpciVersion>1.0002</XpciVersion>\r\n");
			request.k("</TransactionReference>\r\n</Request>\r\n<TransitFrom>\r\n<AddressArtifactFormat>\r\n");
			// The sender block takes its town from senderTown and the other parts from arp. The
			// recipient block below mirrors it with recipientTown and aro.
			request.a("PoliticalDivision3", g());
			request.a("PoliticalDivision2", arp.c());
			request.a("PoliticalDivision1", arp.j());
			request.a("CountryCode", arp.e(), true);
			request.a("PostcodePrimaryLow", arp.d());
			request.k("</AddressArtifactFormat>\r\n</TransitFrom>\r\n<TransitTo>\r\n<AddressArtifactFormat>\r\n");
			request.a("PoliticalDivision3", n());
			request.a("PoliticalDivision2", aro.c());
			request.a("PoliticalDivision1", aro.j());
			request.a("CountryCode", aro.e(), true);
			request.a("PostcodePrimaryLow", aro.d());
			// ResidentialAddressIndicator is written only when aro.l() is true.
			bool skip = !aro.l();
			if (!skip)
			{
				request.k("<ResidentialAddressIndicator/>\r\n");
			}
			request.k("</AddressArtifactFormat>\r\n</TransitTo>\r\n<ShipmentWeight>\r\n<UnitOfMeasurement>\r\n");
			request.a("Code", bm());
			request.k("</UnitOfMeasurement>\r\n");
			request.a("Weight", h());
			request.k("</ShipmentWeight>\r\n<InvoiceLineTotal>\r\n");
			request.a("CurrencyCode", bd());
			request.a("MonetaryValue", u());
			request.k("</InvoiceLineTotal>\r\n");
			// This call can set pickupDate as a side effect, so the date written here persists
			// into later calls.
			WritePickupDate(request);
			skip = !arv;
			if (!skip)
			{
				request.k("<DocumentsOnlyIndicator/>\r\n");
			}
			// MaximumListSize is sent only when it differs from 35. For example, 20 is sent and 35
			// is not.
			skip = j() == 35;
			if (!skip)
			{
				request.a("MaximumListSize", maxRecords);
			}
			request.k("</TimeInTransitRequest>\r\n");
			t(request.a());
			s("/TimeInTransitResponse/Response/");
			// From here on, reply values replace the inputs: the pickup date, the towns, the arp
			// and aro parts and the shipment weight all take what the reply echoes. A following
			// call then sends those values instead of the caller's.
			d(this.GetTransitValue("/PickupDate"));
			f(this.GetTransitValue("/TransitFrom/AddressArtifactFormat/PoliticalDivision3"));
			arp.b(this.GetTransitValue("/TransitFrom/AddressArtifactFormat/PoliticalDivision2"));
			arp.c(this.GetTransitValue("/TransitFrom/AddressArtifactFormat/PoliticalDivision1"));
			arp.a(this.GetTransitValue("/TransitFrom/AddressArtifactFormat/CountryCode"));
			arp.e(this.GetTransitValue("/TransitFrom/AddressArtifactFormat/PostcodePrimaryLow"));
			e(this.GetTransitValue("/TransitTo/AddressArtifactFormat/PoliticalDivision3"));
			aro.b(this.GetTransitValue("/TransitTo/AddressArtifactFormat/PoliticalDivision2"));
			aro.c(this.GetTransitValue("/TransitTo/AddressArtifactFormat/PoliticalDivision1"));
			aro.a(this.GetTransitValue("/TransitTo/AddressArtifactFormat/CountryCode"));
			aro.e(this.GetTransitValue("/TransitTo/AddressArtifactFormat/PostcodePrimaryLow"));
			b(this.GetTransitValue("/ShipmentWeight/Weight"));
			// The reply's MaximumListSize is applied only when bd of it is positive. int.Parse
			// throws on text that is not a plain integer.
			skip = bd(this.GetTransitValue("/MaximumListSize")) <= 0;
			if (!skip)
			{
				e(int.Parse(this.GetTransitValue("/MaximumListSize")));
			}
			senderCountryName.m(this.GetTransitValue("/TransitFrom/AddressArtifactFormat/Country"));
			recipientCountryName.m(this.GetTransitValue("/TransitTo/AddressArtifactFormat/Country"));
			disclaimer.m(this.GetTransitValue("/Disclaimer"));
			// AutoDutyCode 01 to 09 map to fixed names in order; for example, 05 gives "Gift". Any
			// other code leaves dutyType at the value it held before this call, because r() does
			// not reset it.
			skip = !(f(this.GetTransitValue("/AutoDutyCode"), "01") == 0);
			if (!skip)
			{
				dutyType.m("Dutiable");
			}
			else
			{
				skip = !(f(this.GetTransitValue("/AutoDutyCode"), "02") == 0);
				if (!skip)
				{
					dutyType.m("Non-Dutiable");
				}
				else
				{
					skip = !(f(this.GetTransitValue("/AutoDutyCode"), "03") == 0);
					if (!skip)
					{
						dutyType.m("Low-value");
					}
					else
					{
						skip = !(f(this.GetTransitValue("/AutoDutyCode"), "04") == 0);
						if (!skip)
						{
							dutyType.m("Courier Remission");
						}
						else
						{
							skip = !(f(this.GetTransitValue("/AutoDutyCode"), "05") == 0);
							if (!skip)
							{
								dutyType.m("Gift");
							}
							else
							{
								skip = !(f(this.GetTransitValue("/AutoDutyCode"), "06") == 0);
								if (!skip)
								{
									dutyType.m("Military");
								}
								else
								{
									skip = !(f(this.GetTransitValue("/AutoDutyCode"), "07") == 0);
									if (!skip)
									{
										dutyType.m("Exception");
									}
									else
									{
										skip = !(f(this.GetTransitValue("/AutoDutyCode"), "08") == 0);
										if (!skip)
										{
											dutyType.m("Line Release");
										}
										else
										{
											skip = !(f(this.GetTransitValue("/AutoDutyCode"), "09") == 0);
											if (!skip)
											{
												dutyType.m("Section 321 Low Value");
											}
										}
									}
								}
							}
						}
					}
				}
			}
			// A candidate list is read only when the reply holds at least one Candidate under
			// TransitToList or TransitFromList.
			int toCandidateCount = c("/TimeInTransitResponse/TransitToList", "Candidate");
			skip = toCandidateCount <= 0;
			if (!skip)
			{
				// The single candidates holder serves both lists, so it is reset before each read.
				// A telronex40eh from the read is swallowed, and whatever the holder then contains
				// is stored.
				candidates.m("");
				try
				{
					c("/TimeInTransitResponse/TransitToList/", candidates);
				}
				catch (telronex40eh)
				{
				}
				recipientCandidates.m(candidates.a());
			}
			int fromCandidateCount = c("/TimeInTransitResponse/TransitFromList", "Candidate");
			skip = fromCandidateCount <= 0;
			if (!skip)
			{
				candidates.m("");
				try
				{
					c("/TimeInTransitResponse/TransitFromList/", candidates);
				}
				catch (telronex40eh)
				{
				}
				senderCandidates.m(candidates.a());
			}
			// One telronex40c7 per ServiceSummary is appended to avb in reply order.
			int serviceCount = c("/TimeInTransitResponse/TransitResponse", "ServiceSummary");
			for (int index = 0; index < serviceCount; index++)
			{
				// number is reused for each count field: the count is set as text and read back
				// through number.b().
				telronex40be number = new telronex40be();
				telronex40c7 service = new telronex40c7();
				// Here the service is identified from its Description together with the country
				// values arp.e() and aro.e().
				service.e(telronex40c5.a(GetServiceSummaryValue("/Service/Description", index), arp.e(), aro.e()));
				service.g(GetServiceSummaryValue("/Service/Description", index));
				service.d(GetServiceSummaryValue("/Guaranteed/Description", index));
				service.aa(GetServiceSummaryValue("/EstimatedArrival/CustomerCenterCutoff", index));
				number.m(GetServiceSummaryValue("/EstimatedArrival/BusinessTransitDays", index));
				service.b(number.b());
				service.j(GetServiceSummaryValue("/EstimatedArrival/TotalTransitDays", index));
				number.m(GetServiceSummaryValue("/EstimatedArrival/RestDays", index));
				service.d(number.b());
				number.m(GetServiceSummaryValue("/EstimatedArrival/HolidayCount", index));
				service.a(number.b());
				number.m(GetServiceSummaryValue("/EstimatedArrival/DelayCount", index));
				service.c(number.b());
				service.ad(GetServiceSummaryValue("/EstimatedArrival/DayOfWeek", index));
				service.c(GetServiceSummaryValue("/EstimatedArrival/Date", index));
				service.ab(GetServiceSummaryValue("/EstimatedArrival/Time", index));
				service.l(GetServiceSummaryValue("/EstimatedArrival/PickupDate", index));
				service.h(GetServiceSummaryValue("/EstimatedArrival/PickupTime", index));
				avb.Add(service);
			}
		}
		
		/// <summary>
		/// A value of the time-in-transit reply, which carries them under TransitResponse.
		/// </summary>
		private string GetTransitValue(string path)
		{
			return this.b("/TimeInTransitResponse/TransitResponse", path);
		}
		
		private string GetServiceSummaryValue(string path, int index)
		{
			// Uses the same 1-based lookup and decrement as GetRatedShipmentValue, but under
			// TransitResponse.
			return a("/TimeInTransitResponse/TransitResponse/", c("/TimeInTransitResponse/TransitResponse", "ServiceSummary", index + 1) - 1, path);
		}
		
		private void WritePickupDate(telronex40eu request)
		{
			// When bd(f()) is 0, today's local date in yyyyMMdd form is stored through d(string),
			// so it stays set after this call.
			if (bd(f()) == 0)
			{
				d(System.DateTime.Now.ToString("yyyyMMdd"));
			}
			request.a("PickupDate", false);
			request.k(f());
			request.c("PickupDate");
		}
		
		public void l()
		{
			telronex40eu request = new telronex40eu();
			// avb is emptied here as in r(), and ParseRatedShipments empties it again before
			// filling it.
			avb.Clear();
			request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
			request.a("AccessLicenseNumber", arm.e());
			request.a("UserId", arm.b());
			request.a("Password", arm.f());
			request.k("</AccessRequest>\r\n");
			request.k("<?xml version=\"1.0\"?>\r\n<RatingServiceSelectionRequest xml:lang=\"en-US\">\r\n");
			request.k("<Request>\r\n<TransactionReference>\r\n<CustomerContext>Rate Request</CustomerContext>\r\n");
			request.k("<XpciVersion>1.0001</XpciVersion>\r\n</TransactionReference>\r\n<RequestAction>Rate</RequestAction>\r\n");
			// An ary of 0 asks for Shop; any other value asks for Rate and also gets the Service
			// block written further down.
			request.a("RequestOption", d() == 0 ? "Shop" : "Rate");
			request.k("</Request>\r\n<PickupType>\r\n");
			request.a("Code", r(a5()));
			request.k("</PickupType>\r\n<CustomerClassification>\r\n");
			// customerType is derived from arx and overrides c(int): 0 gives 0, 1 gives 2, and 2,
			// 3, 5 or 6 give 1. For arx 4 the earlier value stays. For example, arx 5 leads to the
			// code for type 1.
			bool skip = !(arx == 0);
			if (!skip)
			{
				customerType = 0;
			}
			else
			{
				skip = !(arx == 1);
				if (!skip)
				{
					customerType = 2;
				}
				else
				{
					skip = arx != 2 && arx != 3 && arx != 5 && !(arx == 6);
					if (!skip)
					{
						customerType = 1;
					}
				}
			}
			// When bd is zero for all of arn.c(), arn.j() and arn.d(), arn is replaced by arp and
			// the shipper is written with the ship-from address. A single non-zero part keeps arn.
			skip = !(bd(arn.c()) == 0 && bd(arn.j()) == 0) || bd(arn.d()) != 0;
			if (!skip)
			{
				arn = arp;
			}
			request.a("Code", this.GetCustomerClassificationCode(i()));
			request.k("</CustomerClassification>\r\n<Shipment>\r\n<Shipper>\r\n");
			request.a("ShipperNumber", arm.d());
			WriteAddress(request, arn);
			request.k("</Shipper>\r\n<ShipTo>\r\n");
			// Only ShipTo may carry the residential indicator; Shipper and ShipFrom use the
			// overload that passes false.
			WriteAddress(request, aro, true);
			request.k("</ShipTo>\r\n<ShipFrom>\r\n");
			WriteAddress(request, arp);
			request.k("</ShipFrom>\r\n");
			// The Service block is left out when ary is 0. Otherwise its code comes from
			// telronex40c5.a with ary and both country values, and its description comes from the
			// one-argument overload.
			skip = d() == 0;
			if (!skip)
			{
				request.k("<Service>\r\n");
				request.k("<Code>");
				request.k(telronex40c5.a(ary, arp.e(), aro.e()));
				request.k("</Code>\r\n");
				request.k("<Description>");
				request.k(telronex40c5.a(ary));
				request.k("</Description>\r\n</Service>\r\n");
			}
			skip = !a1();
			if (!skip)
			{
				request.k("<DocumentsOnly/>\r\n");
			}
			// Packages are written in ava order, which is the order b(int) later relies on.
			int packageCount = ava.a();
			for (int packageIndex = 0; packageIndex < packageCount; packageIndex++)
			{
				WritePackage(request, packageIndex);
			}
			request.k("<ShipmentServiceOptions>\r\n");
			WriteShipmentServiceOptions(request);
			request.k("</ShipmentServiceOptions>\r\n");
			skip = !includeNegotiatedRates;
			if (!skip)
			{
				request.k("<RateInformation>\r\n<NegotiatedRatesIndicator/>\r\n</RateInformation>\r\n");
			}
			request.k("</Shipment>\r\n</RatingServiceSelectionRequest>");
			t(request.a());
			s("/RatingServiceSelectionResponse/Response/");
			// The reply is read straight after t and s, using the prefix that s received.
			this.ParseRatedShipments();
		}
		
		private void ParseRatedShipments()
		{
			avb.Clear();
			int shipmentCount = c("/RatingServiceSelectionResponse", "RatedShipment");
			for (int index = 0; index < shipmentCount; index++)
			{
				telronex40c7 service = new telronex40c7();
				// Unlike r(), the service here is identified from its Code. Its description is
				// then derived from what e stored, read back through service.ac().
				service.e(telronex40c5.a(GetRatedShipmentValue("/Service/Code", index), arp.e(), aro.e()));
				service.g(telronex40c5.a(service.ac()));
				service.q(GetRatedShipmentValue("/TransportationCharges/MonetaryValue", index));
				service.w(GetRatedShipmentValue("/ServiceOptionsCharges/MonetaryValue", index));
				service.z(GetRatedShipmentValue("/TotalCharges/MonetaryValue", index));
				service.ai(GetRatedShipmentValue("/NegotiatedRates/NetSummaryCharges/GrandTotal/MonetaryValue", index));
				service.ab(GetRatedShipmentValue("/ScheduledDeliveryTime", index));
				service.j(GetRatedShipmentValue("/GuaranteedDaysToDelivery", index));
				avb.Add(service);
			}
			// The currency of the first RatedShipment becomes rateCurrency. With no shipments, the
			// previous rateCurrency, "USD" after cw(), is kept.
			bool skip = shipmentCount <= 0;
			if (!skip)
			{
				g(GetRatedShipmentValue("/TransportationCharges/CurrencyCode", 0));
			}
		}
		
		private void WriteShipmentServiceOptions(telronex40eu request)
		{
			// Each tested flag in arz adds one element. The OnCallAir schedule is fixed text and
			// is not taken from any field.
			bool skip = (arz & telronex40h.ac) == 0L;
			if (!skip)
			{
				request.k("<SaturdayDelivery/>\r\n");
			}
			skip = (arz & telronex40h.ad) == 0L;
			if (!skip)
			{
				request.k("<SaturdayPickup/>\r\n");
			}
			skip = (arz & telronex40h.o) == 0L;
			if (!skip)
			{
				request.k("<OnCallAir>\r\n<Schedule>\r\n<PickupDay>02</PickupDay>\r\n<Method>01</Method>\r\n</Schedule>\r\n</OnCallAir>\r\n");
			}
			t(request);
		}
		
		private void WriteAddress(telronex40eu request, telronex40at address)
		{
			WriteAddress(request, address, false);
		}
		
		private void WriteAddress(telronex40eu request, telronex40at address, bool residential)
		{
			request.b("Address");
			request.a("City", address.c(), true);
			request.a("StateProvinceCode", address.j());
			request.a("PostalCode", address.d());
			request.a("CountryCode", address.e(), true);
			// The indicator needs residential to be true and address.l() to be true. For example,
			// ShipTo with l() false writes none.
			if (!(!residential ? true : !address.l()))
			{
				request.k("<ResidentialAddressIndicator/>\r\n");
			}
			request.c("Address");
		}
		
		private void WritePackage(telronex40eu request, int packageIndex)
		{
			telronex40de package = (telronex40de)ava.d(packageIndex);
			request.k("<Package>\r\n");
			request.k("<PackagingType>\r\n");
			request.a("Code", t(package.n()));
			request.a("Description", u(package.n()));
			request.k("</PackagingType>\r\n");
			request.k("<Dimensions>\r\n");
			request.k("<UnitOfMeasurement>\r\n");
			string dimensionUnit = "";
			long options;
			// The dimension unit follows the weight unit: "LBS" gives IN, and anything else, such
			// as "KGS", gives CM.
			bool skip = !(f(bm(), "LBS") == 0);
			if (!skip)
			{
				dimensionUnit = "IN";
			}
			else
			{
				dimensionUnit = "CM";
			}
			request.a("Code", dimensionUnit);
			request.k("</UnitOfMeasurement>\r\n");
			request.a("Length", package.x());
			request.a("Width", package.l());
			request.a("Height", package.ae());
			request.k("</Dimensions>\r\n");
			request.k("<PackageWeight>\r\n");
			request.k("<UnitOfMeasurement>\r\n");
			request.a("Code", bm());
			request.k("</UnitOfMeasurement>\r\n");
			request.a("Weight", package.p(), true);
			request.k("</PackageWeight>\r\n");
			options = package.h();
			// Bit 16 of the package options adds LargePackageIndicator here. Bit 64 is tested
			// after PackageServiceOptions, so AdditionalHandling comes after that block.
			skip = (options & 16L) == 0L;
			if (!skip)
			{
				request.k("<LargePackageIndicator/>\r\n");
			}
			request.k("<PackageServiceOptions>\r\n");
			// COD is skipped when bd of the amount is 0 or f matches it with "0.00". Its currency
			// comes from bd(), as for InsuredValue.
			skip = bd(package.z()) == 0 || f(package.z(), "0.00") == 0;
			if (!skip)
			{
				request.k("<COD>\r\n");
				request.a("CODFundsCode", q(package.q()), true);
				request.k("<CODAmount>\r\n");
				request.a("CurrencyCode", bd(), true);
				request.a("MonetaryValue", package.z(), true);
				request.k("</CODAmount>\r\n");
				request.k("</COD>\r\n");
			}
			// DeliveryConfirmation is written only for a non-zero package.a(), whose value goes
			// through l.
			skip = package.a() == 0;
			if (!skip)
			{
				request.k("<DeliveryConfirmation>\r\n");
				request.a("DCISType", l(package.a()));
				request.k("</DeliveryConfirmation>\r\n");
			}
			skip = bd(package.j()) == 0 || f(package.j(), "0.00") == 0;
			if (!skip)
			{
				request.k("<InsuredValue>\r\n");
				request.a("CurrencyCode", bd());
				request.a("MonetaryValue", package.j());
				request.k("</InsuredValue>\r\n");
			}
			request.k("</PackageServiceOptions>\r\n");
			skip = (options & 64L) == 0L;
			if (!skip)
			{
				request.k("<AdditionalHandling/>\r\n");
			}
			request.k("</Package>\r\n");
		}
		
		/// <summary>
		/// For each name handled here, property.b() true returns the current value and false stores
		/// the value taken from property. RatesWarning, SenderCountryName, RecipientCountryName and
		/// RateCurrency have no store branch, so b() false falls through to telronex40i0.io. Any
		/// unlisted name goes to base.dv.
		/// </summary>
		protected internal override string dv(telronex40aa property)
		{
			bool notMatched = !property.a("RatesWarning");
			if (!notMatched)
			{
				notMatched = !property.b();
				if (!notMatched)
				{
					return m();
				}
			}
			else
			{
				notMatched = !property.a("CurrencyCode");
				if (!notMatched)
				{
					notMatched = !property.b();
					if (!notMatched)
					{
						return bd();
					}
					x(property.c());
				}
				else
				{
					notMatched = !property.a("WeightUnit");
					if (!notMatched)
					{
						notMatched = !property.b();
						if (!notMatched)
						{
							return bm();
						}
						z(property.c());
					}
					else
					{
						notMatched = !property.a("Documents");
						if (!notMatched)
						{
							notMatched = !property.b();
							if (!notMatched)
							{
								return arv ? "True" : "False";
							}
							// Documents reads and writes the inherited arv, which r() turns into
							// DocumentsOnlyIndicator.
							arv = property.h();
						}
						else
						{
							notMatched = !property.a("MaxRecords");
							if (!notMatched)
							{
								notMatched = !property.b();
								if (!notMatched)
								{
									return maxRecords.ToString();
								}
								// Stored directly, as e(int) would do, with no range check.
								maxRecords = property.g();
							}
							else
							{
								notMatched = !property.a("SenderTown");
								if (!notMatched)
								{
									notMatched = !property.b();
									if (!notMatched)
									{
										return senderTown.a();
									}
									senderTown.m(property.c());
								}
								else
								{
									notMatched = !property.a("RecipientTown");
									if (!notMatched)
									{
										notMatched = !property.b();
										if (!notMatched)
										{
											return recipientTown.a();
										}
										recipientTown.m(property.c());
									}
									else
									{
										notMatched = !property.a("SenderCountryName");
										if (!notMatched)
										{
											notMatched = !property.b();
											if (!notMatched)
											{
												return s();
											}
										}
										else
										{
											notMatched = !property.a("RecipientCountryName");
											if (!notMatched)
											{
												notMatched = !property.b();
												if (!notMatched)
												{
													return p();
												}
											}
											else
											{
												notMatched = !property.a("IncludeNegotiatedRates");
												if (!notMatched)
												{
													notMatched = !property.b();
													if (!notMatched)
													{
														return includeNegotiatedRates.ToString();
													}
													includeNegotiatedRates = property.h();
												}
												else
												{
													notMatched = !property.a("RateCurrency");
													if (!notMatched)
													{
														notMatched = !property.b();
														if (!notMatched)
														{
															return e();
														}
													}
													else
													{
														return base.dv(property);
													}
												}
											}
										}
									}
								}
							}
						}
					}
				}
			}
			// Reached after any stored value and after a read-only name whose property.b() is
			// false.
			return telronex40i0.io;
		}
	}
}
