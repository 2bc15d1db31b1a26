/*
 * Builds XML request text for tracking, notification and signature-proof-of-delivery queries,
 * hands it to ab, and then reads the reply through path lookups into addresses, per-package lists
 * and events. Each request method first records its kind in requestType, writes shared header
 * parts through n, and after ab checks for a fault path (handled by an) or the expected reply root
 * (handled by aa). It then calls cv, which uses requestType to pick the reply root for carrier
 * code and ship date. Per-package values sit in parallel lists filled by loadTrackDetails and are
 * read at packageIndex; events are loaded only for that package. dh resets request state and runs
 * once from the constructor.
 */
using System;

using nsoftware.core.j2cs;

namespace nsoftware.core
{
	internal class telronex40dp : telronex40gk
	{
		/// <summary>
		/// Kept in the range 0 to 16 by a(int); g turns it into the request's Type element through
		/// r, and any nonzero value also adds the account number and possibly the destination.
		/// </summary>
		private int identifierType = 0;
		private int packageCount = 0;
		/// <summary>
		/// Not range-checked when set; it selects the slot read by the per-package getters and the
		/// package whose events loadEvents collects.
		/// </summary>
		private int packageIndex = 0;
		private telronex40hp senderContact = new telronex40hp();
		private telronex40at originAddress = new telronex40at();
		private telronex40at destinationAddress = new telronex40at();
		/// <summary>
		/// Receives one telronex40d5 per Events entry of the selected package during g; emptied at
		/// the start of reply handling in g and by dh.
		/// </summary>
		protected internal telronex40j akh = new telronex40j();
		/// <summary>
		/// Holds telronex40dk entries: the notification request writes one Recipients block for
		/// each, and the fax proof request reads entry 0 as the fax recipient.
		/// </summary>
		protected internal telronex40j aki = new telronex40j();
		private telronex40be carrierName = new telronex40be();
		private telronex40be estimatedPickup = new telronex40be();
		/// <summary>
		/// Set to "TRACK", "NOTIFICATION" or "SPOD" by the request builders before sending, so that
		/// cv can tell which reply root to read.
		/// </summary>
		private telronex40be requestType = new telronex40be();
		private telronex40be shipDateEnd = new telronex40be();
		private telronex40be shipDateBegin = new telronex40be();
		private telronex40be accountNumber = new telronex40be();
		private telronex40be reservedFirst = new telronex40be();
		private telronex40be reservedSecond = new telronex40be();
		/// <summary>
		/// These lists are sized to the TrackDetails count by loadTrackDetails and hold one slot
		/// per package, in reply order.
		/// </summary>
		private telronex40jm estimatedDeliveryDates = new telronex40jm();
		private telronex40jm actualDeliveryDates = new telronex40jm();
		private telronex40jm deliveryLocations = new telronex40jm();
		private telronex40jm statusDescriptions = new telronex40jm();
		private telronex40jm notifications = new telronex40jm();
		private telronex40jm packagings = new telronex40jm();
		private telronex40jm otherIdentifiers = new telronex40jm();
		private telronex40jm serviceInfos = new telronex40jm();
		private telronex40jm signatureNames = new telronex40jm();
		private telronex40jm trackingNumbers = new telronex40jm();
		private telronex40jm packageWeights = new telronex40jm();

		/// <summary>
		/// Set only when the owner is a telronex40hk; di forwards messages to it.
		/// </summary>
		private telronex40hk logTarget = null;

		public telronex40dp(object owner, object context) : base(owner, context)
		{
			// Any other owner type leaves logTarget null, so di drops every message.
			if (owner is telronex40hk)
			{
				logTarget = (telronex40hk)owner;
			}
			try
			{
				// A telronex40eh raised by the reset is caught and ignored, so construction still
				// completes.
				dh();
			}
			catch (telronex40eh)
			{
			}
		}

		public telronex40j q()
		{
			return aki;
		}

		public telronex40j s()
		{
			return akh;
		}

		public telronex40at w()
		{
			return destinationAddress;
		}

		public telronex40at d()
		{
			return originAddress;
		}

		public telronex40hp o()
		{
			return senderContact;
		}

		public void a(telronex40at address)
		{
			destinationAddress = address;
		}

		public void a(telronex40hp contact)
		{
			senderContact = contact;
		}

		public string f()
		{
			return carrierName.a();
		}

		public string y()
		{
			return estimatedPickup.a();
		}

		public int k()
		{
			return identifierType;
		}

		public int u()
		{
			return packageCount;
		}

		public int t()
		{
			return packageIndex;
		}

		public string g()
		{
			return shipDateEnd.a();
		}

		public string h()
		{
			return shipDateBegin.a();
		}

		public string j()
		{
			return accountNumber.a();
		}

		public void a(int value)
		{
			// Example: 16 is stored, while 17 or -1 throws error 528 and leaves the previous value
			// in place.
			if (value < 0 || value >= 17)
			{
				throw new telronex40eh(528, "Identifier Type is invalid.");
			}
			identifierType = value;
		}

		public void b(int value)
		{
			// No bounds check here; a bad index shows up only when a per-package getter or
			// loadEvents uses it.
			packageIndex = value;
		}

		public void e(string value)
		{
			shipDateBegin.m(value);
		}

		public void c(string value)
		{
			shipDateEnd.m(value);
		}

		public void f(string value)
		{
			accountNumber.m(value);
		}

		private string trackValue(string path)
		{
			// Every lookup is rooted at the TrackDetails element of the track reply; cv uses this
			// even for notification replies when reading pickup, weight and package count.
			return b("/TrackReply/TrackDetails", path);
		}

		private string notificationValue(string path)
		{
			return b("/TrackNotificationReply/Packages", path);
		}

		/// <summary>
		/// The package's TrackDetails position is found with the one-based package index plus one,
		/// and the added one is taken back off before counting OtherIdentifiers under that detail.
		/// </summary>
		private int otherIdentifierCount(int package)
		{
			int detailPosition = c("/TrackReply/", "TrackDetails", package + 1) + 1;
			return b("/TrackReply/", "OtherIdentifiers", detailPosition - 1);
		}

		private string otherIdentifierValue(string path, int package, int index)
		{
			// Same one-based detail position as in otherIdentifierCount; ap.o is called on
			// "/TrackReply" before q, in the same order loadEvents uses.
			int detailPosition = c("/TrackReply/", "TrackDetails", package + 1);
			((telronex40h)this).ap.o("/TrackReply");
			// Both positions are turned zero-based for a: identifier 0 asks q for occurrence 1 and
			// passes that position minus one.
			return a("/TrackReply/", detailPosition - 1, q(detailPosition, "OtherIdentifiers", index + 1) - 1, path);
		}

		private void loadTrackDetails()
		{
			// Each list is sized to this count before the loop, so the a(package, ...) calls fill
			// slots 0 to detailCount - 1.
			int detailCount = c("/TrackReply/", "TrackDetails");
			int detailIndex = 0;
			serviceInfos.b(detailCount);
			packagings.b(detailCount);
			notifications.b(detailCount);
			trackingNumbers.b(detailCount);
			estimatedDeliveryDates.b(detailCount);
			actualDeliveryDates.b(detailCount);
			deliveryLocations.b(detailCount);
			signatureNames.b(detailCount);
			statusDescriptions.b(detailCount);
			packageWeights.b(detailCount);
			otherIdentifiers.b(detailCount);
			for (int package = 0; package < detailCount; package++)
			{
				// A fresh buffer per package is shared by the estimated and actual delivery
				// timestamp conversions below.
				telronex40be timestampBuffer = new telronex40be();
				// c gives the one-based position of the (package + 1)th TrackDetails; subtracting
				// one yields the zero-based index the reads expect, so package 0 requests
				// occurrence 1.
				detailIndex = c("/TrackReply/", "TrackDetails", package + 1) - 1;
				serviceInfos.a(package, a("/TrackReply/", detailIndex, "/ServiceInfo"));
				packagings.a(package, a("/TrackReply/", detailIndex, "/Packaging"));
				notifications.a(package, a("/TrackReply/", detailIndex, "/Notification"));
				trackingNumbers.a(package, a("/TrackReply/", detailIndex, "/TrackingNumber"));
				estimatedDeliveryDates.a(package, telronex40gk.b(a("/TrackReply/", detailIndex, "/EstimatedDeliveryTimestamp"), timestampBuffer));
				actualDeliveryDates.a(package, telronex40gk.b(a("/TrackReply/", detailIndex, "/ActualDeliveryTimestamp"), timestampBuffer));
				deliveryLocations.a(package, a("/TrackReply/", detailIndex, "/DeliveryLocationDescription"));
				signatureNames.a(package, a("/TrackReply/", detailIndex, "/DeliverySignatureName"));
				statusDescriptions.a(package, a("/TrackReply/", detailIndex, "/StatusDescription"));
				packageWeights.a(package, a("/TrackReply/", detailIndex, "/PackageWeight/Value"));
				// Created per package so each package's identifier string starts with nothing
				// appended.
				telronex40be identifiers = new telronex40be();
				// The count is taken from the loop's package. For example, two identifiers give
				// "Type: Value; Type: Value", with no separator after the last.
				for (int identifier = 0; identifier < otherIdentifierCount(package); identifier++)
				{
					identifiers.k(otherIdentifierValue("/Type", package, identifier));
					identifiers.k(": ");
					identifiers.k(otherIdentifierValue("/Value", package, identifier));
					bool isLast = identifier >= otherIdentifierCount(package) - 1;
					if (!isLast)
					{
						identifiers.k("; ");
					}
				}
				otherIdentifiers.a(package, identifiers.a());
			}
		}

		public string m()
		{
			// Each per-package getter reads the slot at t() from lists filled by the last
			// loadTrackDetails.
			return actualDeliveryDates.a(t());
		}

		public string l()
		{
			return estimatedDeliveryDates.a(t());
		}

		public string z()
		{
			return deliveryLocations.a(t());
		}

		public string v()
		{
			return statusDescriptions.a(t());
		}

		public string e()
		{
			return packagings.a(t());
		}

		public string n()
		{
			return otherIdentifiers.a(t());
		}

		public string p()
		{
			return serviceInfos.a(t());
		}

		public string x()
		{
			return signatureNames.a(t());
		}

		public string r()
		{
			return trackingNumbers.a(t());
		}

		public string i()
		{
			return packageWeights.a(t());
		}

		private void loadEvents()
		{
			int detailPosition = 0;
			int eventIndex = 0;
			int detailIndex = 0;
			// The count of Events is taken under the TrackDetails entry for packageIndex, using
			// the same plus-one then minus-one positioning as otherIdentifierCount.
			int selectedPosition = c("/TrackReply/", "TrackDetails", t() + 1) + 1;
			for (int eventCount = b("/TrackReply/", "Events", selectedPosition - 1), index = 0; index < eventCount; index++)
			{
				telronex40d5 trackEvent = new telronex40d5();
				// Recomputed on every pass, and ap.o is called before q, as in
				// otherIdentifierValue, so each event resolves against the same detail.
				detailPosition = c("/TrackReply/", "TrackDetails", t() + 1);
				detailIndex = detailPosition - 1;
				((telronex40h)this).ap.o("/TrackReply");
				eventIndex = q(detailPosition, "Events", index + 1) - 1;
				telronex40be timestampBuffer = new telronex40be();
				// The same Timestamp text goes through telronex40gk.b and then telronex40gk.a with
				// one shared buffer, filling two separate event fields.
				trackEvent.m(telronex40gk.b(a("/TrackReply/", detailIndex, eventIndex, "/Timestamp"), timestampBuffer));
				trackEvent.i(telronex40gk.a(a("/TrackReply/", detailIndex, eventIndex, "/Timestamp"), timestampBuffer));
				trackEvent.d(a("/TrackReply/", detailIndex, eventIndex, "/StatusExceptionDescription"));
				trackEvent.b(a("/TrackReply/", detailIndex, eventIndex, "/EventDescription"));
				trackEvent.c(a("/TrackReply/", detailIndex, eventIndex, "/Address/StreetLines"));
				trackEvent.f(a("/TrackReply/", detailIndex, eventIndex, "/Address/StreetLines"));
				trackEvent.a(a("/TrackReply/", detailIndex, eventIndex, "/Address/City"));
				trackEvent.h(a("/TrackReply/", detailIndex, eventIndex, "/Address/StateOrProvinceCode"));
				trackEvent.l(a("/TrackReply/", detailIndex, eventIndex, "/Address/CountryCode"));
				trackEvent.k(a("/TrackReply/", detailIndex, eventIndex, "/Address/PostalCode"));
				// Events are appended to akh, which g clears beforehand; changing packageIndex
				// after a track call does not reload them.
				akh.Add(trackEvent);
			}
		}

		public override void cv()
		{
			// The carrier code starts as telronex40i0.io and is replaced only for TRACK or
			// NOTIFICATION, so after a SPOD request it stays unchanged and the else branch below
			// runs.
			telronex40be carrierCode = new telronex40be();
			telronex40be dateBuffer = new telronex40be();
			carrierCode.m(telronex40i0.io);
			if (f(requestType.a(), "TRACK") == 0)
			{
				carrierCode.m(trackValue("/CarrierCode"));
				// afs gets the ship timestamp for track replies, or the ship date for notification
				// replies, both converted through telronex40gk.b.
				afs.m(telronex40gk.b(trackValue("/ShipTimestamp"), dateBuffer));
			}
			if (f(requestType.a(), "NOTIFICATION") == 0)
			{
				carrierCode.m(notificationValue("/CarrierCode"));
				afs.m(telronex40gk.b(notificationValue("/ShipDate"), dateBuffer));
			}
			// Five fixed codes are compared with n to choose a display name; any other code calls
			// g on carrierName instead.
			if (carrierCode.n("FDXG"))
			{
				carrierName.m("FedEx Ground");
			}
			else if (carrierCode.n("FDXE"))
			{
				carrierName.m("FedEx Express");
			}
			else if (carrierCode.n("FDXC"))
			{
				carrierName.m("FedEx Cargo");
			}
			else if (carrierCode.n("FXCC"))
			{
				carrierName.m("FedEx Custom Critical®");
			}
			else if (carrierCode.n("FXFR"))
			{
				carrierName.m("FedEx Freight®");
			}
			else
			{
				carrierName.g();
			}
			// These three values are read from the track reply root whatever requestType is.
			estimatedPickup.m(telronex40gk.b(trackValue("/EstimatedPickupTimestamp"), dateBuffer));
			afy.m(trackValue("/ShipmentWeight/Value"));
			// int.Parse runs only when bd of the text is above zero, otherwise the count becomes
			// 0; int.Parse still throws FormatException on non-numeric text.
			if (bd(trackValue("/PackageCount")) > 0)
			{
				packageCount = int.Parse(trackValue("/PackageCount"));
			}
			else
			{
				packageCount = 0;
			}
		}

		public override void dh()
		{
			// The base reset runs first, then this class's request fields, addresses and both
			// collections.
			base.dh();
			requestType.g();
			// The chained assignment sets all three counters to zero.
			packageCount = (packageIndex = (identifierType = 0));
			shipDateBegin.g();
			shipDateEnd.g();
			accountNumber.g();
			reservedFirst.g();
			reservedSecond.g();
			aki.Clear();
			// The address and contact objects are reset in place, so references handed out earlier
			// stay the same objects.
			destinationAddress.a();
			originAddress.a();
			senderContact.h();
			afs.g();
			akh.Clear();
		}

		private void writeRecipient(telronex40eu request, int index)
		{
			// The cast assumes aki holds telronex40dk entries; recipient type and format are
			// converted through al and ao, and the three flags become the literal text "true" or
			// "false".
			telronex40dk recipient = (telronex40dk) aki.d(index);
			request.k("<Recipients>\r\n");
			request.a("EMailNotificationRecipientType", al(recipient.b()));
			request.k("<EMailAddress>");
			request.k(recipient.k());
			request.k("</EMailAddress>\r\n");
			request.a("NotifyOnShipment", (recipient.g() ? "true" : "false"));
			request.a("NotifyOnException", (recipient.e() ? "true" : "false"));
			request.a("NotifyOnDelivery", (recipient.d() ? "true" : "false"));
			request.a("Format", ao(recipient.c()));
			request.k("</Recipients>\r\n");
		}

		public void i(string trackingNumber)
		{
			telronex40eu request = new telronex40eu();
			// Set before anything is sent so that cv, called at the end, reads the notification
			// reply root.
			requestType.m("NOTIFICATION");
			request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
			request.k("<TrackNotificationRequest xmlns=\"http://fedex.com/ws/track/v4\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
			n(request);
			request.k("<TransactionDetail>\r\n<CustomerTransactionId>test notification request</CustomerTransactionId>\r\n</TransactionDetail>\r\n");
			request.k("<Version>\r\n<ServiceId>trck</ServiceId>\r\n<Major>4</Major>\r\n<Intermediate>1</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
			request.a("TrackingNumber", trackingNumber);
			request.a("ShipDateRangeBegin", h());
			// When bd of the end date is 0 and bd of the begin date is above 0, the end is copied
			// from the begin; the copy stays in shipDateEnd for later requests.
			if (bd(g()) == 0 && bd(h()) > 0)
			{
				c(h());
			}
			request.a("ShipDateRangeEnd", g());
			request.a("SenderEMailAddress", senderContact.e());
			request.a("SenderContactName", senderContact.d());
			request.k("<NotificationDetail>\r\n");
			// Only the first recipient supplies PersonalMessage; every recipient, that one
			// included, then gets its own block.
			if (aki.a() > 0)
			{
				telronex40dk firstRecipient = (telronex40dk) aki.d(0);
				request.a("PersonalMessage", firstRecipient.a());
			}
			for (int index = 0; index < aki.a(); index++)
			{
				writeRecipient(request, index);
			}
			request.k("</NotificationDetail>\r\n</TrackNotificationRequest>");
			ab(request.a());
			// The fault path is checked first, so an runs instead of aa whenever both paths exist;
			// if neither exists, neither handler runs.
			if (((telronex40h)this).ap.h("/soapenv:Fault/"))
			{
				an("/soapenv:Fault/");
			}
			else if (((telronex40h)this).ap.h("/TrackNotificationReply/"))
			{
				aa("/TrackNotificationReply/");
			}
			// The destination is filled from the notification reply after either branch, including
			// after a fault.
			destinationAddress.d(notificationValue("/Destination/StreetLines"));
			destinationAddress.b(notificationValue("/Destination/City"));
			destinationAddress.c(notificationValue("/Destination/StateOrProvinceCode"));
			destinationAddress.a(notificationValue("/Destination/CountryCode"));
			destinationAddress.e(notificationValue("/Destination/PostalCode"));
			destinationAddress.a((f(notificationValue("/Destination/Residential"), "true") == 0));
			cv();
		}

		public string h(string trackingNumber)
		{
			string confirmationNumber = "";
			// Sends the fax form of the proof request (type 1) and then reads the confirmation
			// number from the fax reply.
			b(trackingNumber, 1);
			confirmationNumber = aq("/SignatureProofOfDeliveryFaxReply/FaxConfirmationNumber");
			return confirmationNumber;
		}

		public byte[] d(string trackingNumber)
		{
			byte[] letter;
			telronex40be letterBuffer = new telronex40be();
			// Sends the letter form (type 0); the reply's Letter text goes into a buffer, f is
			// applied to it, and c supplies the returned bytes.
			b(trackingNumber, 0);
			letterBuffer.m(aq("/SignatureProofOfDeliveryLetterReply/Letter"));
			letterBuffer.f();
			letter = letterBuffer.c();
			return letter;
		}

		public void a(string trackingNumber, string fileName)
		{
			telronex40be letterBuffer = new telronex40be();
			b(trackingNumber, 0);
			letterBuffer.m(aq("/SignatureProofOfDeliveryLetterReply/Letter"));
			letterBuffer.f();
			// Same steps as the byte-returning form, but the buffer is passed to d together with
			// the file name.
			d(fileName, letterBuffer);
		}

		public void b(string trackingNumber, int deliveryType)
		{
			telronex40eu request = new telronex40eu();
			requestType.m("SPOD");
			// aki.a(1) runs before the fax branch below reads entry 0 of aki.
			aki.a(1);
			request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
			// Type 0 selects the letter request and reply root and type 1 the fax ones; the same
			// split is repeated for the closing tag and replyPath.
			if (deliveryType == 0)
			{
				request.k("<SignatureProofOfDeliveryLetterRequest xmlns=\"http://fedex.com/ws/track/v4\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
			}
			else if (deliveryType == 1)
			{
				request.k("<SignatureProofOfDeliveryFaxRequest xmlns=\"http://fedex.com/ws/track/v4\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
			}
			n(request);
			request.k("<TransactionDetail>\r\n<CustomerTransactionId>test SPOD request</CustomerTransactionId>\r\n");
			request.k("</TransactionDetail>\r\n<Version>\r\n<ServiceId>trck</ServiceId>\r\n<Major>4</Major>\r\n");
			request.k("<Intermediate>1</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
			request.k("<QualifiedTrackingNumber>");
			request.a("TrackingNumber", trackingNumber);
			// ShipDate comes from a9 and AccountNumber from the value set through f(string).
			request.a("ShipDate", a9());
			request.a("AccountNumber", j());
			request.k("</QualifiedTrackingNumber>");
			if (deliveryType == 0)
			{
				request.k("<LetterFormat>PDF</LetterFormat>\r\n");
			}
			else if (deliveryType == 1)
			{
				// The fax sender comes from senderContact, and the recipient's name and fax number
				// come from the first aki entry.
				telronex40dk faxRecipient = (telronex40dk) aki.d(0);
				request.k("<FaxSender>\r\n");
				request.k("<Contact>\r\n");
				request.a("PersonName", senderContact.d());
				request.a("PhoneNumber", senderContact.a());
				request.k("</Contact>\r\n");
				request.k("</FaxSender>\r\n");
				request.k("<FaxRecipient>\r\n");
				request.k("<Contact>\r\n");
				request.a("PersonName", faxRecipient.j());
				request.a("FaxNumber", faxRecipient.i());
				request.k("</Contact>\r\n");
				request.k("</FaxRecipient>\r\n");
			}
			if (deliveryType == 0)
			{
				request.k("</SignatureProofOfDeliveryLetterRequest>\r\n");
			}
			else if (deliveryType == 1)
			{
				request.k("</SignatureProofOfDeliveryFaxRequest>\r\n");
			}
			ab(request.a());
			// Starts as telronex40i0.io and is replaced by the reply root that matches
			// deliveryType.
			string replyPath = telronex40i0.io;
			if (deliveryType == 0)
			{
				replyPath = "/SignatureProofOfDeliveryLetterReply/";
			}
			else if (deliveryType == 1)
			{
				replyPath = "/SignatureProofOfDeliveryFaxReply/";
			}
			if (((telronex40h)this).ap.h("/soapenv:Fault/"))
			{
				an("/soapenv:Fault/");
			}
			else if (((telronex40h)this).ap.h(replyPath))
			{
				aa(replyPath);
			}
			// With requestType "SPOD", cv matches neither request branch, so the carrier code
			// keeps its starting value.
			cv();
		}

		public void g(string identifier)
		{
			telronex40eu request = new telronex40eu();
			requestType.m("TRACK");
			request.m("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
			request.k("<TrackRequest xmlns=\"http://fedex.com/ws/track/v4\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
			n(request);
			request.k("<TransactionDetail>\r\n<CustomerTransactionId>test track</CustomerTransactionId>\r\n");
			request.k("</TransactionDetail>\r\n<Version>\r\n<ServiceId>trck</ServiceId>\r\n<Major>4</Major>\r\n");
			request.k("<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n<PackageIdentifier>\r\n");
			request.a("Value", identifier);
			// The identifier kind from k is passed through r to form the Type element.
			request.a("Type", r(k()));
			request.k("</PackageIdentifier>\r\n");
			request.a("ShipDateRangeBegin", h());
			if (bd(g()) == 0 && bd(h()) > 0)
			{
				c(h());
			}
			request.a("ShipDateRangeEnd", g());
			if (k() != 0)
			{
				request.a("ShipmentAccountNumber", j());
			}
			// The destination is sent only for a nonzero identifier type and when bd of both its
			// country code and postal code is nonzero.
			if (k() != 0 && bd(destinationAddress.e()) != 0 && bd(destinationAddress.d()) != 0)
			{
				request.k("<Destination>\r\n");
				request.a("PostalCode", destinationAddress.d());
				request.a("CountryCode", destinationAddress.e());
				request.k("</Destination>\r\n");
			}
			request.k("<IncludeDetailedScans>true</IncludeDetailedScans>\r\n</TrackRequest>");
			ab(request.a());
			if (((telronex40h)this).ap.h("/soapenv:Fault/"))
			{
				an("/soapenv:Fault/");
			}
			else if (((telronex40h)this).ap.h("/TrackReply/"))
			{
				aa("/TrackReply/");
			}
			else
			{
				// When neither a fault nor the reply root is found, aa is called with the
				// TrackDetails path.
				aa("/TrackReply/TrackDetails/");
			}
			// Old events are cleared first, because loadEvents appends. Error 527 is then raised
			// with the collected message only when messages were recorded during reply handling.
			akh.Clear();
			if (akh.a() == 0 && agd.e() > 0)
			{
				throw new telronex40eh(527, agd.a());
			}
			// Both addresses are overwritten from the reply, replacing any destination set before
			// the request.
			originAddress.d(trackValue("/OriginLocationAddress/StreetLines"));
			originAddress.b(trackValue("/OriginLocationAddress/City"));
			originAddress.c(trackValue("/OriginLocationAddress/StateOrProvinceCode"));
			originAddress.a(trackValue("/OriginLocationAddress/CountryCode"));
			originAddress.e(trackValue("/OriginLocationAddress/PostalCode"));
			originAddress.a((f(trackValue("/OriginLocationAddress/Residential"), "true") == 0));
			destinationAddress.d(trackValue("/DestinationAddress/StreetLines"));
			destinationAddress.b(trackValue("/DestinationAddress/City"));
			destinationAddress.c(trackValue("/DestinationAddress/StateOrProvinceCode"));
			destinationAddress.a(trackValue("/DestinationAddress/CountryCode"));
			destinationAddress.e(trackValue("/DestinationAddress/PostalCode"));
			destinationAddress.a((f(trackValue("/DestinationAddress/Residential"), "true") == 0));
			ae(trackValue("/ShipmentWeight/Units"));
			// The package lists must be loaded before cv reads the package count.
			loadTrackDetails();
			loadEvents();
			cv();
		}

		public override void di(string message)
		{
			// A message reaches logTarget only when t on the telronex40i0 base is null and an
			// owner of the right type was given; otherwise it is dropped.
			if (((telronex40i0)this).t == null && logTarget != null)
			{
				logTarget.k(message);
			}
		}

		protected internal override string dv(telronex40aa setting)
		{
			// For Overwrite, b() selects a read that returns "True" or "False" from ar; otherwise
			// ar takes h() and the method falls through to return telronex40i0.io.
			if (setting.a("Overwrite"))
			{
				if (setting.b())
				{
					return (ar ? "True" : "False");
				}
				ar = setting.h();
			}
			else if (setting.a("WeightUnit"))
			{
				// WeightUnit can only be read, through bm; a write stores nothing and returns
				// telronex40i0.io.
				if (setting.b())
				{
					return bm();
				}
			}
			else
			{
				// Any other setting name is passed to the base class.
				return base.dv(setting);
			}
			return telronex40i0.io;
		}
	}
}
