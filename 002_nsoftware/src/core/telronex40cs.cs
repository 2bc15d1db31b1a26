/*
 * Builds a version 9 RateRequest XML document from the shipper, the recipient, the package list
 * and the special-service bit flags, and turns the reply into rate entries held in aii. q drives
 * the whole flow: it requires at least one package, runs ValidateShipment (which can change
 * serviceType or packaging and reports each change through di), writes the request with the Write*
 * helpers, passes the text to ab, then checks the reply and calls ParseRateReply. dh resets every
 * field to its default and runs from the constructor. dv reads and writes several settings by
 * name, including per-rate currency values taken from aii after q has run.
 */
using System;

namespace nsoftware.core {
	internal class telronex40cs : telronex40gk {
		/// <summary>
		/// Integer option codes. They default to 0 in dh; a serviceType of 0 makes ParseRateReply
		/// produce one entry per reply detail instead of a single entry.
		/// </summary>
		private int codType;
		private int dropoffType;
		private int homeDeliveryType;
		private int rateRequestType;
		private int serviceType;
		/// <summary>
		/// Set only when the owner passed to the constructor is a telronex40gi; di forwards
		/// messages to it and skips forwarding while it is null.
		/// </summary>
		internal telronex40gi aix;
		private telronex40at shipper = new telronex40at();
		private telronex40at recipient = new telronex40at();
		protected internal nsoftware.core.j2cs.telronex40j aii = new nsoftware.core.j2cs.telronex40j();
		private telronex40be codAmount = new telronex40be();
		private telronex40be currencyCode = new telronex40be();
		private telronex40be homeDeliveryDate = new telronex40be();
		private telronex40be homeDeliveryPhone = new telronex40be();
		private telronex40be amountValue = new telronex40be();
		private telronex40be customerTransactionId = new telronex40be();
		private telronex40be freightGuaranteeType = new telronex40be();
		private telronex40be freightGuaranteeDate = new telronex40be();
		private telronex40be freightGuaranteeTime = new telronex40be();

		/// <summary>
		/// dh runs here to apply defaults. Any telronex40eh it throws is caught, so construction
		/// still completes.
		/// </summary>
		public telronex40cs(object owner, object settings) : base(owner, settings) {
			if (owner is telronex40gi) {
				aix = (telronex40gi)owner;
			}
			try {
				dh();
			} catch (telronex40eh) {
			}
		}

		public nsoftware.core.j2cs.telronex40j v() {
			return aii;
		}

		public telronex40at s() {
			return recipient;
		}

		public telronex40at e() {
			return shipper;
		}

		/// <summary>
		/// The setters replace the held shipper or recipient object. dh later calls a() on
		/// whichever object is held at that moment.
		/// </summary>
		public void a(telronex40at value) {
			recipient = value;
		}

		public void b(telronex40at value) {
			shipper = value;
		}

		public string m() {
			return codAmount.a();
		}

		public int j() {
			return codType;
		}

		public string i() {
			return currencyCode.a();
		}

		public int p() {
			return dropoffType;
		}

		public string k() {
			return homeDeliveryDate.a();
		}

		public string o() {
			return homeDeliveryPhone.a();
		}

		public int r() {
			return homeDeliveryType;
		}

		public string h() {
			return amountValue.a();
		}

		public int g() {
			return rateRequestType;
		}

		public int f() {
			return serviceType;
		}

		public string u() {
			return customerTransactionId.a();
		}

		public string t() {
			return freightGuaranteeType.a();
		}

		public string n() {
			return freightGuaranteeDate.a();
		}

		public string l() {
			return freightGuaranteeTime.a();
		}

		/// <summary>
		/// String setters pass the value to the matching holder object; int setters assign the
		/// field directly. The overloads share names, so d(int) sets dropoffType while d(string)
		/// sets currencyCode.
		/// </summary>
		public void e(string value) {
			codAmount.m(value);
		}

		public void b(int value) {
			codType = value;
		}

		public void d(int value) {
			dropoffType = value;
		}

		public void d(string value) {
			currencyCode.m(value);
		}

		public void h(string value) {
			homeDeliveryDate.m(value);
		}

		public void b(string value) {
			homeDeliveryPhone.m(value);
		}

		public void e(int value) {
			homeDeliveryType = value;
		}

		public void f(string value) {
			amountValue.m(value);
		}

		public void a(int value) {
			rateRequestType = value;
		}

		public void c(int value) {
			serviceType = value;
		}

		public void c(string value) {
			customerTransactionId.m(value);
		}

		public void a(string value) {
			freightGuaranteeType.m(value);
		}

		public void i(string value) {
			freightGuaranteeDate.m(value);
		}

		public void g(string value) {
			freightGuaranteeTime.m(value);
		}

		/// <summary>
		/// rateIndex is zero-based: c receives rateIndex + 1 and its result is reduced by 1 before
		/// it is passed to a. With accountIndex -1 (no match found), c receives 0.
		/// </summary>
		private string GetRateValue(string path, int unused, int rateIndex) {
			return a("/RateReply/RateReplyDetails/", c("/RateReply/RateReplyDetails/", "RatedShipmentDetails", rateIndex + 1) - 1, path);
		}

		/// <summary>
		/// Checks at most 4 consecutive RatedShipmentDetails entries, beginning at the one that c
		/// locates for start + 1. It returns the 1-based position of the first entry whose value at
		/// path gives f(..., rateType) == 0, or 0 if none of the four does. Example: a match on the
		/// third entry returns 3; the caller subtracts 1, and GetRateValue then passes 3 to c.
		/// </summary>
		private int FindRateTypeIndex(string rateType, string path, int start) {
			telronex40be prefix = new telronex40be();
			prefix.k("/RateReply/RateReplyDetails/");
			int position = 1;
			telronex40be value = new telronex40be();
			int index = c(prefix.a(), "RatedShipmentDetails", start + 1);
			((telronex40h)this).ap.o(prefix.a());
			for (position = 1; position <= 4; position++) {
				value.m(a(prefix.a(), index - 1, path));
				bool skip = !(f(value.a(), rateType) == 0);
				if(!skip) {
					return position;
				}
				index++;
			}
			return 0;
		}

		/// <summary>
		/// The package-level account rate wins. The shipment-level one is used only when no package
		/// match exists, and the result is 0 when neither matches.
		/// </summary>
		private int GetAccountRateIndex() {
			int packageIndex = FindRateTypeIndex("PAYOR_ACCOUNT_PACKAGE", "/ShipmentRateDetail/RateType", 0);
			int shipmentIndex = FindRateTypeIndex("PAYOR_ACCOUNT_SHIPMENT", "/ShipmentRateDetail/RateType", 0);
			return packageIndex == 0 ? shipmentIndex : packageIndex;
		}

		/// <summary>
		/// Same preference as GetAccountRateIndex, applied to list rates.
		/// </summary>
		private int GetListRateIndex() {
			int packageIndex = FindRateTypeIndex("PAYOR_LIST_PACKAGE", "/ShipmentRateDetail/RateType", 0);
			int shipmentIndex = FindRateTypeIndex("PAYOR_LIST_SHIPMENT", "/ShipmentRateDetail/RateType", 0);
			return packageIndex == 0 ? shipmentIndex : packageIndex;
		}

		/// <summary>
		/// Fills aii from the reply. With serviceType 0 it makes one entry per RateReplyDetails
		/// element. Otherwise it makes a single entry from the first detail, using fixed paths and
		/// the configured serviceType.
		/// </summary>
		private void ParseRateReply() {
			telronex40be deliveryTimestamp = new telronex40be();
			telronex40be deliveryDay = new telronex40be();
			telronex40be transitTime = new telronex40be();
			aii.Clear();
			int detailCount;
			int detailIndex;
			telronex40c7 rate;
			telronex40be rateType;
			int shipmentIndex;
			int accountPackage;
			int accountShipment;
			int listPackage;
			int listShipment;
			int accountIndex;
			int listIndex;
			telronex40be aggregate;
			bool skip = !(serviceType == 0);
			if(!skip) {
				detailCount = c("/RateReply", "RateReplyDetails");
				detailIndex = 0;
				for (int i = 0; i < detailCount; i++) {
					rate = new telronex40c7();
					// c returns a 1-based position for the (i + 1)th detail, and a expects it
					// 0-based, hence the - 1.
					detailIndex = c("/RateReply/", "RateReplyDetails", i + 1) - 1;
					rate.g(a("/RateReply/", detailIndex, "/ServiceType"));
					// The numeric service type is derived from the text just read back from the
					// reply, not from the serviceType field.
					rate.e(ad(rate.aa()));
					rate.s(a("/RateReply/", detailIndex, "/RatedShipmentDetails/ShipmentRateDetail/RateScale"));
					rate.p(a("/RateReply/", detailIndex, "/RatedShipmentDetails/ShipmentRateDetail/RateZone"));
					transitTime.m(a("/RateReply/", detailIndex, "/TransitTime"));
					deliveryDay.m(a("/RateReply/", detailIndex, "/DeliveryDayOfWeek"));
					deliveryTimestamp.m(a("/RateReply/", detailIndex, "/DeliveryTimestamp"));
					rate.o(a("/RateReply/", detailIndex, "/SignatureOption"));
					rateType = new telronex40be();
					((telronex40h)this).ap.o("/RateReply");
					shipmentIndex = 0;
					accountPackage = -1;
					accountShipment = -1;
					listPackage = -1;
					listShipment = -1;
					accountIndex = -1;
					listIndex = -1;
					// Classifies five rated-shipment entries (j = 0..4) by RateType. If the same
					// type appears twice, the later index overwrites the earlier one. Indexes stay
					// -1 for types that are absent.
					for (int j = 0; j <= 4; j++) {
						((telronex40h)this).ap.o("/RateReply");
						shipmentIndex = q(detailIndex + 1, "RatedShipmentDetails", j + 1) - 1;
						rateType.m(a("/RateReply/", detailIndex, shipmentIndex, "/ShipmentRateDetail/RateType"));
						skip = !(f(rateType.a(), "PAYOR_ACCOUNT_PACKAGE") == 0);
						if(!skip) {
							accountPackage = shipmentIndex;
						} else {
							skip = !(f(rateType.a(), "PAYOR_ACCOUNT_SHIPMENT") == 0);
							if(!skip) {
								accountShipment = shipmentIndex;
							} else {
								skip = !(f(rateType.a(), "PAYOR_LIST_PACKAGE") == 0);
								if(!skip) {
									listPackage = shipmentIndex;
								} else {
									skip = !(f(rateType.a(), "PAYOR_LIST_SHIPMENT") == 0);
									if(!skip) {
										listShipment = shipmentIndex;
									}
								}
							}
						}
					}
					// Package-level rates are preferred over shipment-level ones, mirroring
					// GetAccountRateIndex and GetListRateIndex.
					accountIndex = accountPackage == -1 ? accountShipment : accountPackage;
					listIndex = listPackage == -1 ? listShipment : listPackage;
					((telronex40h)this).ap.o("/RateReply");
					// When no account rate exists (index -1), the account amount and currency
					// fields of the entry are left unset. The list block below follows the same
					// rule.
					skip = accountIndex == -1;
					if(!skip) {
						rate.ah(a("/RateReply/", detailIndex, accountIndex, "/EffectiveNetDiscount/Amount"));
						rate.b(a("/RateReply/", detailIndex, accountIndex, "/ShipmentRateDetail/TotalBaseCharge/Amount"));
						rate.ai(a("/RateReply/", detailIndex, accountIndex, "/ShipmentRateDetail/TotalNetCharge/Amount"));
						rate.a(a("/RateReply/", detailIndex, accountIndex, "/ShipmentRateDetail/TotalFreightDiscounts/Amount"));
						rate.ag(a("/RateReply/", detailIndex, accountIndex, "/ShipmentRateDetail/TotalSurcharges/Amount"));
						rate.i(a("/RateReply/", detailIndex, accountIndex, "/ShipmentRateDetail/CurrencyExchangeRate/FromCurrency"));
						rate.af(a("/RateReply/", detailIndex, accountIndex, "/ShipmentRateDetail/CurrencyExchangeRate/IntoCurrency"));
						rate.aj(a("/RateReply/", detailIndex, accountIndex, "/ShipmentRateDetail/CurrencyExchangeRate/Rate"));
					}
					skip = listIndex == -1;
					if(!skip) {
						rate.q(a("/RateReply/", detailIndex, listIndex, "/ShipmentRateDetail/TotalBaseCharge/Amount"));
						rate.z(a("/RateReply/", detailIndex, listIndex, "/ShipmentRateDetail/TotalNetCharge/Amount"));
						rate.f(a("/RateReply/", detailIndex, listIndex, "/ShipmentRateDetail/TotalFreightDiscounts/Amount"));
						rate.w(a("/RateReply/", detailIndex, listIndex, "/ShipmentRateDetail/TotalSurcharges/Amount"));
						rate.r(a("/RateReply/", detailIndex, listIndex, "/ShipmentRateDetail/CurrencyExchangeRate/FromCurrency"));
						rate.k(a("/RateReply/", detailIndex, listIndex, "/ShipmentRateDetail/CurrencyExchangeRate/IntoCurrency"));
						rate.ae(a("/RateReply/", detailIndex, listIndex, "/ShipmentRateDetail/CurrencyExchangeRate/Rate"));
					}
					// These three steps run in a fixed order. If transitTime.e() is 0 and the
					// timestamp is non-empty, the first step runs, which can make transitTime.e()
					// positive. That lets the third step, which needs deliveryDay.e() == 0 and
					// transitTime.e() > 0, run in the same pass. The second step needs an empty
					// timestamp, so it runs only when the first did not.
					skip = transitTime.e() != 0 || !(deliveryTimestamp.e() > 0);
					if(!skip) {
						c(transitTime, afs, deliveryTimestamp);
					}
					skip = deliveryTimestamp.e() != 0 || !(transitTime.e() > 0);
					if(!skip) {
						b(deliveryTimestamp, afs, transitTime);
					}
					skip = deliveryDay.e() != 0 || !(transitTime.e() > 0);
					if(!skip) {
						a(deliveryDay, afs, transitTime);
					}
					rate.c(deliveryTimestamp.a());
					rate.ad(deliveryDay.a());
					rate.j(transitTime.a());
					aggregate = new telronex40be();
					// Passes this detail's 1-based position to a together with a fresh holder;
					// whatever that call leaves in the holder is stored on the entry through m.
					a("/RateReply/", aggregate, c("/RateReply/", "RateReplyDetails", i + 1));
					rate.m(aggregate.a());
					aii.Add((object)rate);
				}
			} else {
				// Single-service branch. It reads directly from the first RateReplyDetails,
				// through aq and fixed paths.
				rate = new telronex40c7();
				rate.o(aq("/RateReply/RateReplyDetails/SignatureOption"));
				transitTime.m(aq("/RateReply/RateReplyDetails/TransitTime"));
				deliveryTimestamp.m(aq("/RateReply/RateReplyDetails/DeliveryTimestamp"));
				deliveryDay.m(aq("/RateReply/RateReplyDetails/DeliveryDayOfWeek"));
				// Same derivation order as in the per-detail loop.
				skip = transitTime.e() != 0 || !(deliveryTimestamp.e() > 0);
				if(!skip) {
					c(transitTime, afs, deliveryTimestamp);
				}
				skip = deliveryTimestamp.e() != 0 || !(transitTime.e() > 0);
				if(!skip) {
					b(deliveryTimestamp, afs, transitTime);
				}
				skip = deliveryDay.e() != 0 || !(transitTime.e() > 0);
				if(!skip) {
					a(deliveryDay, afs, transitTime);
				}
				// The index helpers return 1-based positions, or 0 when nothing matched.
				// Subtracting 1 gives the zero-based rateIndex GetRateValue expects, so an absent
				// rate becomes -1.
				accountIndex = GetAccountRateIndex() - 1;
				listIndex = GetListRateIndex() - 1;
				rate.c(deliveryTimestamp.a());
				rate.ad(deliveryDay.a());
				rate.j(transitTime.a());
				rate.g(ah(serviceType));
				rate.e(serviceType);
				rate.s(GetRateValue("/ShipmentRateDetail/RateScale", 0, accountIndex));
				rate.p(GetRateValue("/ShipmentRateDetail/RateZone", 0, accountIndex));
				rate.o(c("/RateReply/RateReplyDetails/SignatureOption", 0));
				rate.p(GetRateValue("/ShipmentRateDetail/RateZone", 0, accountIndex));
				rate.s(GetRateValue("/ShipmentRateDetail/RateScale", 0, accountIndex));
				rate.ah(GetRateValue("/EffectiveNetDiscount/Amount", 0, accountIndex));
				rate.ai(GetRateValue("/ShipmentRateDetail/TotalNetCharge/Amount", 0, accountIndex));
				rate.a(GetRateValue("/ShipmentRateDetail/TotalFreightDiscounts/Amount", 0, accountIndex));
				rate.b(GetRateValue("/ShipmentRateDetail/TotalBaseCharge/Amount", 0, accountIndex));
				rate.ag(GetRateValue("/ShipmentRateDetail/TotalSurcharges/Amount", 0, accountIndex));
				rate.z(GetRateValue("/ShipmentRateDetail/TotalNetCharge/Amount", 0, listIndex));
				rate.f(GetRateValue("/ShipmentRateDetail/TotalFreightDiscounts/Amount", 0, listIndex));
				rate.q(GetRateValue("/ShipmentRateDetail/TotalBaseCharge/Amount", 0, listIndex));
				rate.w(GetRateValue("/ShipmentRateDetail/TotalSurcharges/Amount", 0, listIndex));
				rate.i(GetRateValue("/ShipmentRateDetail/CurrencyExchangeRate/FromCurrency", 0, accountIndex));
				rate.af(GetRateValue("/ShipmentRateDetail/CurrencyExchangeRate/IntoCurrency", 0, accountIndex));
				rate.aj(GetRateValue("/ShipmentRateDetail/CurrencyExchangeRate/Rate", 0, accountIndex));
				rate.r(GetRateValue("/ShipmentRateDetail/CurrencyExchangeRate/FromCurrency", 0, listIndex));
				rate.k(GetRateValue("/ShipmentRateDetail/CurrencyExchangeRate/IntoCurrency", 0, listIndex));
				rate.ae(GetRateValue("/ShipmentRateDetail/CurrencyExchangeRate/Rate", 0, listIndex));
				aii.Add((object)rate);
			}
		}

		/// <summary>
		/// Restores defaults: currency "USD", amount "0.00", serviceType 0 (all services), and
		/// empty optional texts. It also clears aii, so results from an earlier q call are dropped.
		/// </summary>
		public override void dh() {
			base.dh();
			codAmount.g();
			codType = 0;
			serviceType = 0;
			dropoffType = rateRequestType = 0;
			currencyCode.m("USD");
			homeDeliveryDate.g();
			homeDeliveryPhone.g();
			homeDeliveryType = 0;
			shipper.a();
			recipient.a();
			afs.g();
			amountValue.m("0.00");
			aii.Clear();
			customerTransactionId.g();
			freightGuaranteeType.g();
			freightGuaranteeDate.g();
			freightGuaranteeTime.g();
			s(0);
		}

		/// <summary>
		/// Builds and processes one rate request. The order is: check packages, validate, write the
		/// XML, call ab, check reply paths, parse. Failures surface as telronex40eh with code 530,
		/// 528 or 527.
		/// </summary>
		public void q() {
			telronex40eu request = new telronex40eu();
			telronex40de firstPackage;
			int index;
			telronex40de package;
			// With no packages, error 530 is thrown before anything is written.
			bool skip = !(agc.a() == 0);
			if(!skip) {
				throw new telronex40eh(530, "Please add and specify at least one package before calling GetRates method.");
			}
			// Validation runs before any element is written, so the ServiceType and PackagingType
			// values written below reflect its adjustments.
			ValidateShipment();
			// When afw.e() is positive, serviceType becomes 26 after validation, overriding any
			// value ValidateShipment set. The same test later adds l's output and the
			// INDIVIDUAL_PACKAGES element.
			skip = afw.e() <= 0;
			if(!skip) {
				serviceType = 26;
			}
			firstPackage = (telronex40de)agc.d(0);
			request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
			request.k("<RateRequest xmlns=\"http://fedex.com/ws/rate/v9\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
			n(request);
			request.k("<TransactionDetail>");
			// An empty customerTransactionId is replaced by the literal "test rates".
			request.a("CustomerTransactionId", customerTransactionId.e() > 0 ? u() : "test rates");
			request.k("</TransactionDetail>\r\n<Version>\r\n<ServiceId>crs</ServiceId>\r\n<Major>9</Major>\r\n");
			request.k("<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
			request.k("<ReturnTransitAndCommit>true</ReturnTransitAndCommit>\r\n");
			request.k("<RequestedShipment>\r\n");
			request.k("<ShipTimestamp>");
			WriteShipTimestamp(request);
			request.k("</ShipTimestamp>");
			request.a("DropoffType", w(p()));
			request.a("ServiceType", ah(serviceType));
			// PackagingType comes from the first package only.
			request.a("PackagingType", t(firstPackage.n()));
			request.k("<TotalWeight>\r\n");
			request.a("Units", bm(), true);
			request.a("Value", be(), true);
			request.k("</TotalWeight>\r\n");
			request.k("<Shipper>");
			a(request, shipper, "Address");
			request.k("</Shipper><Recipient>");
			a(request, recipient, "Address");
			request.k("</Recipient>");
			request.k("<SpecialServicesRequested>\r\n");
			WriteSpecialServiceTypes(request);
			WriteCodDetail(request);
			// When the ab bit is set in base.i, a return-label detail with a fixed RMA number 0
			// and reason "Return" is added.
			skip = (base.i & telronex40h.ab) == 0L;
			if(!skip) {
				request.k("<ReturnShipmentDetail>\r\n");
				request.k("<ReturnType>PRINT_RETURN_LABEL</ReturnType>\r\n");
				request.k("<Rma>\r\n<Number>0</Number>\r\n<Reason>Return</Reason>\r\n</Rma>\r\n");
				request.k("</ReturnShipmentDetail>\r\n");
			}
			m(request);
			WriteHomeDeliveryPremiumDetail(request);
			WriteFreightGuaranteeDetail(request);
			request.k("</SpecialServicesRequested>\r\n");
			skip = afw.e() <= 0;
			if(!skip) {
				l(request);
			}
			request.a("RateRequestTypes", aj(g()));
			// PackageCount equals the package list size, and one RequestedPackageLineItems element
			// follows for each package, numbered from 1.
			request.a("PackageCount", agc.a(), true);
			skip = afw.e() <= 0;
			if(!skip) {
				request.a("PackageDetail", "INDIVIDUAL_PACKAGES");
			}
			for (index = 0; index < agc.a(); index++) {
				WritePackageLineItem(request, index);
			}
			request.k("</RequestedShipment>");
			request.k("</RateRequest>");
			ab(request.a());
			skip = !(agc.a() == 0);
			if(!skip) {
				throw new telronex40eh(530, "Please add and specify at least one package before calling GetRates method.");
			}
			skip = serviceType == 0;
			if(!skip) {
				// Applies only when serviceType is nonzero. Packages from the second onward must
				// give a nonzero bd weight check, or error 528 is thrown; the first package is not
				// checked here.
				for (index = 1; index < agc.a(); index++) {
					package = (telronex40de)agc.d(index);
					skip = !(bd(package.p()) == 0);
					if(!skip) {
						throw new telronex40eh(528, "In a MPS request, package weight is required to be provided for each package contained in the shipment being rated.");
					}
				}
			}
			// Checks for a SOAP fault path first. Only when none is found is the RateReply path
			// checked and passed to aa. ParseRateReply runs in either case.
			skip = !((telronex40h)this).ap.h("/soapenv:Fault/");
			if(!skip) {
				an("/soapenv:Fault/");
			} else {
				skip = !((telronex40h)this).ap.h("/RateReply/");
				if(!skip) {
					aa("/RateReply/");
				}
			}
			ParseRateReply();
			// When parsing produced no entries and agd holds text, that text becomes error 527.
			skip = aii.a() != 0 || !(agd.e() > 0);
			if(!skip) {
				throw new telronex40eh(527, agd.a());
			}
		}

		/// <summary>
		/// Checks the service against the route and adjusts the first package and serviceType in
		/// place. Each adjustment appends a notice to afx and sends it through di; only the route
		/// check and the residential check throw.
		/// </summary>
		private void ValidateShipment() {
			telronex40de package;
			// Error 528 occurs only when both the shipper and the recipient country compare to
			// "US" with f returning 0, and serviceType is 20 through 25 or 29. Example:
			// serviceType 22 with both countries "US" throws; the same service with a recipient
			// that does not compare to "US" passes.
			bool valid = !(f(shipper.e(), "US") == 0 && f(recipient.e(), "US") == 0) || serviceType != 21 && serviceType != 24 && serviceType != 22 && serviceType != 20 && serviceType != 23 && serviceType != 25 && !(serviceType == 29);
			if(!valid) {
				throw new telronex40eh(528, "The selected service type is not valid for U.S. domestic shipments.");
			}
			package = (telronex40de)agc.d(0);
			// Service 15 needs packaging code 31. Any other code is replaced with 31, and a notice
			// is raised instead of an error.
			valid = serviceType != 15 || package.n() == 31;
			if(!valid) {
				package.c(31);
				afx.k("Packaging type was automatically changed to 'Your Packaging' type as the only option for FedEx Ground. \r\n");
				di(afx.a());
			}
			// When the h bit is set in base.i, packaging is also forced to 31.
			valid = (base.i & telronex40h.h) == 0L || package.n() == 31;
			if(!valid) {
				package.c(31);
				afx.k("Packaging type was automatically changed to 'Your Packaging' type as the only option for Dry Ice shipment(s). \r\n");
				di(afx.a());
			}
			// When the r bit is set: serviceType is forced to 16 if it was anything else,
			// recipient.l() must be true or error 528 is thrown, and packaging is forced to 31.
			valid = (base.i & telronex40h.r) == 0L;
			if(!valid) {
				valid = serviceType == 16;
				if(!valid) {
					serviceType = 16;
					afx.m("HD special service you selected is available for Ground Home Delivery Premium service type only. Service type was automatically changed to Ground Home Delivery type. \r\n");
					di(afx.a());
				}
				valid = recipient.l();
				if(!valid) {
					throw new telronex40eh(528, "Ground Home Delivery must be designated as residential delivery.");
				}
				valid = package.n() == 31;
				if(!valid) {
					package.c(31);
					afx.k("Packaging type was automatically changed to 'Your Packaging' type as the only option for Ground Home Delivery. ");
					di(afx.a());
				}
			}
		}

		/// <summary>
		/// When bd(a9()) is 0, today's local date in yyyy-MM-dd form is stored through am first, so
		/// the value written next is never blank.
		/// </summary>
		private void WriteShipTimestamp(telronex40eu request) {
			telronex40be timestamp;
			bool hasTimestamp = !(bd(a9()) == 0);
			if(!hasTimestamp) {
				am(System.DateTime.Now.ToString("yyyy-MM-dd"));
			}
			timestamp = new telronex40be();
			timestamp.m(a9());
			request.k(timestamp.a());
			// The current local time, formatted HH:mm:ss after a "T", is appended when b('T') or
			// b(':') is not positive.
			bool missingTime = timestamp.b('T') <= 0 || !(timestamp.b(':') > 0);
			if(missingTime) {
				request.k("T" + System.DateTime.Now.ToString("HH:mm:ss"));
			}
		}

		/// <summary>
		/// Writes one SpecialServiceTypes element for each shipment-level bit set in base.i.
		/// </summary>
		private void WriteSpecialServiceTypes(telronex40eu request) {
			bool skip = (base.i & telronex40h.afh) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>BROKER_SELECT_OPTION</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.afj) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>COD</SpecialServiceTypes>\r\n");
			}
			// EMAIL_NOTIFICATION requires three things: the h bit, the k bit, and serviceType 0,
			// since f() returns serviceType.
			skip = (base.i & telronex40h.h) == 0L || f() != 0;
			if(!skip) {
				skip = (base.i & telronex40h.k) == 0L;
				if(!skip) {
					request.k("<SpecialServiceTypes>EMAIL_NOTIFICATION</SpecialServiceTypes>\r\n");
				}
			}
			skip = (base.i & telronex40h.i) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>EAST_COAST_SPECIAL</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.o) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>FUTURE_DAY_SHIPMENT</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.p) == 0L;
			if(!skip) {
				// Changes the recipient through a(false). This runs after the Recipient element is
				// already written but before WriteCodDetail writes CodRecipient, so only the
				// latter can reflect the change.
				recipient.a(false);
				request.k("<SpecialServiceTypes>HOLD_AT_LOCATION</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.r) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>HOME_DELIVERY_PREMIUM</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.s) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>INSIDE_DELIVERY</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.t) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>INSIDE_PICKUP</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.ab) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>RETURN_SHIPMENT</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.ac) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>SATURDAY_DELIVERY</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.ad) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>SATURDAY_PICKUP</SpecialServiceTypes>\r\n");
			}
			skip = (base.i & telronex40h.n) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>FREIGHT_GUARANTEE</SpecialServiceTypes>\r\n");
			}
		}

		private void WriteCodDetail(telronex40eu request) {
			bool skip = (base.i & telronex40h.afj) == 0L;
			if(!skip) {
				request.k("<CodDetail>\r\n");
				// The collection amount is written only when codAmount is non-empty and
				// serviceType is neither 15 nor 16. Example: serviceType 16 with an amount set
				// still omits it, while CollectionType and CodRecipient are written.
				skip = !(codAmount.e() > 0 && serviceType != 15) || serviceType == 16;
				if(!skip) {
					request.k("<CodCollectionAmount>\r\n");
					request.a("Currency", i());
					request.a("Amount", codAmount.a());
					request.k("</CodCollectionAmount>\r\n");
				}
				request.a("CollectionType", aa(codType));
				request.k("<CodRecipient>");
				a(request, recipient, "Address");
				request.k("</CodRecipient>");
				request.a("ReferenceIndicator", am(base.h));
				request.k("</CodDetail>\r\n");
			}
		}

		private void WriteHomeDeliveryPremiumDetail(telronex40eu request) {
			bool skip = (base.i & telronex40h.r) == 0L;
			if(!skip) {
				request.k("<HomeDeliveryPremiumDetail>\r\n");
				// Type 1 writes both Date and PhoneNumber, type 0 writes only PhoneNumber, and any
				// other type writes neither.
				request.a("HomeDeliveryPremiumType", n(homeDeliveryType));
				skip = !(homeDeliveryType == 1);
				if(!skip) {
					request.a("Date", homeDeliveryDate.a());
				}
				skip = homeDeliveryType != 1 && homeDeliveryType != 0;
				if(!skip) {
					request.a("PhoneNumber", homeDeliveryPhone.a());
				}
				request.k("</HomeDeliveryPremiumDetail>\r\n");
			}
		}

		private void WriteFreightGuaranteeDetail(telronex40eu request) {
			bool skip = (base.i & telronex40h.n) == 0L;
			if(!skip) {
				request.k("<FreightGuaranteeDetail>\r\n");
				request.a("Type", freightGuaranteeType.a());
				request.a("Date", freightGuaranteeDate.a());
				// Time is added only when the type compares to "GUARANTEED_TIME" with f returning
				// 0.
				skip = !(f(freightGuaranteeType.a(), "GUARANTEED_TIME") == 0);
				if(!skip) {
					request.a("Time", freightGuaranteeTime.a());
				}
				request.k("</FreightGuaranteeDetail>\r\n");
			}
		}

		/// <summary>
		/// Writes one package line item. It can change package data (weight and service bits) as a
		/// side effect before writing it.
		/// </summary>
		private void WritePackageLineItem(telronex40eu request, int index) {
			request.k("<RequestedPackageLineItems>\r\n");
			request.a("SequenceNumber", index + 1);
			request.a("GroupPackageCount", "1");
			telronex40de package = (telronex40de)agc.d(index);
			telronex40de firstPackage;
			long services;
			// Insured value is omitted when the package value fails the bd check or compares equal
			// to "0.00".
			bool skip = bd(package.j()) == 0 || f(package.j(), "0.00") == 0;
			if(!skip) {
				request.k("<InsuredValue>\r\n");
				request.a("Currency", i());
				request.a("Amount", package.j());
				request.k("</InsuredValue>\r\n");
			}
			request.k("<Weight>\r\n");
			request.a("Units", bm());
			// With exactly one package and a non-blank be() value other than "0.0", the first
			// package's weight is set to be(). This happens when that package's weight is "0.0" or
			// serviceType is 0. It runs before the Value element, so the written weight for that
			// single package already includes the change.
			skip = !(agc.a() == 1 && bd(be()) != 0) || f(be(), "0.0") == 0;
			if(!skip) {
				firstPackage = (telronex40de)agc.d(0);
				skip = f(firstPackage.p(), "0.0") != 0 && f() != 0;
				if(!skip) firstPackage.t(be());
			}
			request.a("Value", package.p(), true);
			request.k("</Weight>\r\n");
			// Dimensions are written only for packaging code 31.
			skip = !(package.n() == 31);
			if(!skip) {
				request.k("<Dimensions>\r\n");
				request.a("Length", package.x());
				request.a("Width", package.l());
				request.a("Height", package.ae());
				request.a("Units", bc());
				request.k("</Dimensions>\r\n");
			}
			request.k("<SpecialServicesRequested>\r\n");
			services = package.h();
			// Adds bit 4 to the package services and stores it back on the package. This requires
			// the h bit in base.i and either a single package or serviceType 0. The bit-4 test
			// further down therefore also sees the added bit.
			skip = (base.i & telronex40h.h) == 0L || agc.a() != 1 && f() != 0;
			if(!skip) {
				services |= 4L;
				package.a(services);
			}
			// Package bits 1, 2, 4, 8 and 16 map to the five service names written below. Bit 32
			// is read from the package itself rather than from the updated services value.
			skip = (services & 1L) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>APPOINTMENT_DELIVERY</SpecialServiceTypes>\r\n");
			}
			skip = (services & 2L) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>DANGEROUS_GOODS</SpecialServiceTypes>\r\n");
			}
			skip = (services & 4L) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>DRY_ICE</SpecialServiceTypes>\r\n");
			}
			skip = (services & 8L) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>PRIORITY_ALERT</SpecialServiceTypes>\r\n");
			}
			skip = (services & 16L) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>NON_STANDARD_CONTAINER</SpecialServiceTypes>\r\n");
			}
			skip = (package.h() & 32L) == 0L;
			if(!skip) {
				request.k("<SpecialServiceTypes>COD</SpecialServiceTypes>\r\n");
				request.k("<CodDetail><CodCollectionAmount>\r\n");
				request.a("Currency", i());
				request.a("Amount", package.z(), true);
				request.k("</CodCollectionAmount>\r\n");
				request.a("CollectionType", aa(package.q()));
				// A COD package with an amount that fails the bd check throws error 530 after part
				// of the element is written. The exception ends q before ab is reached.
				skip = !(bd(package.z()) == 0);
				if(!skip) {
					throw new telronex40eh(530, "Package COD Amount is required to be provided for a COD package");
				}
				request.k("</CodDetail>\r\n");
			}
			skip = (package.h() & 4L) == 0L;
			if(!skip) {
				g(request, index);
			}
			request.k("</SpecialServicesRequested>\r\n");
			request.k("</RequestedPackageLineItems>\r\n");
		}

		/// <summary>
		/// Handles named settings one by one, and anything unmatched goes to base.dv. When
		/// setting.b() is true, the current value is returned. Otherwise the value from setting.c()
		/// or setting.f() is applied and telronex40i0.io is returned.
		/// </summary>
		protected internal override string dv(telronex40aa setting) {
			bool skip = !setting.a("WeightUnit");
			if(!skip) {
				skip = !setting.b();
				if(!skip) {
					return bm();
				}
				ae(setting.c());
			} else {
				skip = !setting.a("SizeUnit");
				if(!skip) {
					skip = !setting.b();
					if(!skip) {
						return bc();
					}
					ac(setting.c());
				} else {
					skip = !setting.a("DryIceCount");
					if(!skip) {
						skip = !setting.b();
						if(!skip) {
							return "" + aga.b();
						}
						aga.m(setting.c());
					} else {
						skip = !setting.a("DryIceWeight");
						if(!skip) {
							skip = !setting.b();
							if(!skip) {
								return bf();
							}
							al(setting.c());
						} else {
							skip = !setting.a("CurrencyCode");
							if(!skip) {
								skip = !setting.b();
								if(!skip) {
									return i();
								}
								d(setting.c());
							} else {
								skip = !setting.a("CustomerTransactionId");
								if(!skip) {
									skip = !setting.b();
									if(!skip) {
										return u();
									}
									c(setting.f());
								} else {
									skip = !setting.a("FreightGuaranteeType");
									if(!skip) {
										skip = !setting.b();
										if(!skip) {
											return t();
										}
										this.a(setting.f());
									} else {
										skip = !setting.a("FreightGuaranteeDate");
										if(!skip) {
											skip = !setting.b();
											if(!skip) {
												return n();
											}
											i(setting.f());
										} else {
											skip = !setting.a("FreightGuaranteeTime");
											if(!skip) {
												skip = !setting.b();
												if(!skip) {
													return l();
												}
												g(setting.f());
											} else {
												// These six settings are read-only. They index aii
												// with setting.d(), so they depend on a prior q call
												// having filled enough entries. When setting.b() is
												// false, nothing is applied and telronex40i0.io is
												// returned.
												skip = !setting.a("AccountFromCurrency");
												if(!skip) {
													skip = !setting.b();
													if(!skip) {
														return ((telronex40c7)aii.d(setting.d())).u();
													}
												} else {
													skip = !setting.a("AccountIntoCurrency");
													if(!skip) {
														skip = !setting.b();
														if(!skip) {
															return ((telronex40c7)aii.d(setting.d())).r();
														}
													} else {
														skip = !setting.a("AccountExchangeRate");
														if(!skip) {
															skip = !setting.b();
															if(!skip) {
																return ((telronex40c7)aii.d(setting.d())).y();
															}
														} else {
															skip = !setting.a("ListFromCurrency");
															if(!skip) {
																skip = !setting.b();
																if(!skip) {
																	return ((telronex40c7)aii.d(setting.d())).a();
																}
															} else {
																skip = !setting.a("ListIntoCurrency");
																if(!skip) {
																	skip = !setting.b();
																	if(!skip) {
																		return ((telronex40c7)aii.d(setting.d())).m();
																	}
																} else {
																	skip = !setting.a("ListExchangeRate");
																	if(!skip) {
																		skip = !setting.b();
																		if(!skip) {
																			return ((telronex40c7)aii.d(setting.d())).ah();
																		}
																	} else {
																		return base.dv(setting);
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
						}
					}
				}
			}
			return telronex40i0.io;
		}

		public override void di(string message) {
			// Forwards the message to aix.j only when field t is null and aix is not null. With t
			// set, or without a telronex40gi owner, the message is dropped.
			if(!(((telronex40i0)this).t != null ? true : aix == null)) {
				aix.j(message);
			}
		}
	}
}
