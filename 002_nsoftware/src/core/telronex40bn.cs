/*
 * Builds and sends the XML requests of a shipping web service and reads their replies. The class
 * holds shipment, label, payor, notification and close-report settings in fields that dh resets.
 * The request writers (contact, payor, e-mail notification, label, dimensions, customer
 * references) fill a shared telronex40eu writer. m reads a ProcessShipmentReply into one package
 * of agc. The delete, close-report reprint and version-capture calls each build a whole request,
 * pass its text to ab, and then check the reply held in ap for a fault or the expected root before
 * reading values. dv exposes many of the fields as named configuration settings.
 */
using System;
using nsoftware.core.j2cs;

namespace nsoftware.core
{
internal class telronex40bn : telronex40gk
{
	/// <summary>
	/// BlockVisibility setting, read and written through dv; dh sets it to false.
	/// </summary>
	protected internal bool agn;
	/// <summary>
	/// MaskAccountNumber setting; dh sets it to true, and while it is set j asks for the shipper
	/// account number to be masked on the label.
	/// </summary>
	protected internal bool ago;
	/// <summary>
	/// Dropoff type, kept in the range 0 to 4 by l(int).
	/// </summary>
	protected internal int agp;
	/// <summary>
	/// The four label settings below are plain codes set through dv or j(int), turned into XML text
	/// by j and all reset to 0 by dh.
	/// </summary>
	private int labelFormatType;
	private int labelImageType;
	private int labelOrientation;
	private int labelStockType;
	protected internal int ags;
	protected internal int agt;
	/// <summary>
	/// CustomerTransactionId setting.
	/// </summary>
	public telronex40be agu = new telronex40be();
	/// <summary>
	/// Scratch buffer for rating aggregates; m and a4 clear it before filling it, so it only ever
	/// holds the latest reply section.
	/// </summary>
	public telronex40be agv = new telronex40be();
	protected internal telronex40be agw = new telronex40be();
	/// <summary>
	/// Report file from a type 2 reprint. The three closeReport fields and manifestReport are
	/// filled from text by their setters and read back as bytes.
	/// </summary>
	private telronex40be closeReport2 = new telronex40be();
	protected internal telronex40be agy = new telronex40be();
	/// <summary>
	/// deliveryDay, deliveryDate and transitTime cache values re-read from the reply on each call
	/// to ak, ad or a2.
	/// </summary>
	private telronex40be deliveryDay = new telronex40be();
	/// <summary>
	/// Currency code, which dh sets to USD.
	/// </summary>
	private telronex40be deliveryDate = new telronex40be();
	protected internal telronex40be ahb = new telronex40be();
	private telronex40be closeReport3 = new telronex40be();
	protected internal telronex40be ahd = new telronex40be();
	protected internal telronex40be ahe = new telronex40be();
	protected internal telronex40be ahf = new telronex40be();
	/// <summary>
	/// Report file from a reprint of type 0 or 1.
	/// </summary>
	private telronex40be manifestReport = new telronex40be();
	private telronex40be masterFormId = new telronex40be();
	/// <summary>
	/// Master tracking number, set by m from the first multi-package reply or by b; a0 returns it.
	/// </summary>
	private telronex40be masterTrackingNumber = new telronex40be();
	private telronex40be closeReport4 = new telronex40be();
	protected internal telronex40be ahk = new telronex40be();
	protected internal telronex40be ahl = new telronex40be();
	/// <summary>
	/// SmartPost tracking list in the form type=number, comma separated; m appends to it and only
	/// dh clears it, so it grows across packages.
	/// </summary>
	protected internal telronex40be ahm = new telronex40be();
	/// <summary>
	/// Tracking number of the single package that a(String, int) deletes.
	/// </summary>
	private telronex40be packageTrackingNumber = new telronex40be();
	private telronex40be transitTime = new telronex40be();
	/// <summary>
	/// CSPOriginLocationId and CSPProductPlatform settings, written into the version capture
	/// request by at.
	/// </summary>
	protected internal telronex40be ahp = new telronex40be();
	protected internal telronex40be ahq = new telronex40be();
	/// <summary>
	/// Close report settings: a() holds the date, c() the tracking number, f() the report type and
	/// d() is the output target used by t.
	/// </summary>
	protected internal telronex40bx ahr = new telronex40bx();
	protected internal telronex40at ahs = new telronex40at();
	protected internal telronex40hp aht = new telronex40hp();
	protected internal telronex40hp ahu = new telronex40hp();
	/// <summary>
	/// Country source for the payor when the payor type is 0.
	/// </summary>
	protected internal telronex40at ahv = new telronex40at();
	/// <summary>
	/// Payor: g() gives the payor type, h() the account number and d() the country code.
	/// </summary>
	protected internal telronex40ax ahw = new telronex40ax();
	protected internal telronex40hp ahx = new telronex40hp();
	/// <summary>
	/// Country source for the payor when the payor type is 1.
	/// </summary>
	protected internal telronex40at ao = new telronex40at();
	/// <summary>
	/// E-mail notification recipients, written out by k(telronex40eu).
	/// </summary>
	protected internal telronex40j ahy = new telronex40j();

	// Constructors


	public telronex40bn(Object owner, Object context): base (owner, context) {}


	// Methods

	public String l(String referenceText)
	{
		// Maps a two-letter reference code to its reference type name, for example PO gives
		// P_O_NUMBER; any code not listed gives an empty string.
		telronex40be code=new telronex40be();
		code.m(referenceText);
		if (f(code.a(), "CR") == 0)
		{
			return "CUSTOMER_REFERENCE";
		} else
		if (f(code.a(), "BL") == 0)
		{
			return "BILL_OF_LADING";
		} else
		if (f(code.a(), "IN") == 0)
		{
			return "INVOICE_NUMBER";
		} else
		if (f(code.a(), "PO") == 0)
		{
			return "P_O_NUMBER";
		} else
		if (f(code.a(), "DN") == 0)
		{
			return "DEPARTMENT_NUMBER";
		} else
		if (f(code.a(), "SI") == 0)
		{
			return "SHIPMENT_INTEGRITY";
		} else
		if (f(code.a(), "SN") == 0)
		{
			return "STORE_NUMBER";
		}
		return "";
	}












	/// <summary>
	/// Maps 0, 1 and 2 to tracking ID type names; any other value gets the same name as 0.
	/// </summary>
	private String trackingIdTypeName(int type)
	{
		switch (type)
		{
		case 0:
			return "EXPRESS";
		
		case 1:
			return "GROUND";
		
		case 2:
			return "USPS";
		
		default:
			return "EXPRESS";
		
		}
	}

	/// <summary>
	/// Returns the package list held by the base class.
	/// </summary>
	public telronex40j aa()
	{
		return agc;
	}


	public telronex40j am()
	{
		return ahy;
	}


	public telronex40hp ay()
	{
		return ahu;
	}


	public virtual void c(telronex40hp value)
	{
		ahu=value;
	}


	public telronex40hp z()
	{
		return ahx;
	}


	public virtual void d(telronex40hp value)
	{
		ahx=value;
	}


	public telronex40at x()
	{
		return ahv;
	}


	public virtual void d(telronex40at value)
	{
		ahv=value;
	}


	public telronex40at ai()
	{
		return ao;
	}


	public virtual void b(telronex40at value)
	{
		ao=value;
	}


	public telronex40ax ac()
	{
		return ahw;
	}


	public virtual void b(telronex40ax value)
	{
		ahw=value;
	}


	public telronex40at az()
	{
		return ahs;
	}


	public virtual void c(telronex40at value)
	{
		ahs=value;
	}


	public telronex40hp av()
	{
		return aht;
	}


	public virtual void b(telronex40hp value)
	{
		aht=value;
	}


	public telronex40bx ag()
	{
		return ahr;
	}


	public virtual void a(telronex40bx value)
	{
		ahr=value;
	}


	public String ar()
	{
		return agu.a();
	}


	public bool au()
	{
		return agn;
	}


	public String a3()
	{
		return agw.a();
	}


	public String af()
	{
		return agy.a();
	}


	public String ap()
	{
		return ahb.a();
	}


	public int u()
	{
		return agp;
	}


	public String ax()
	{
		return ahd.a();
	}


	public byte [] w()
	{
		return closeReport3.c();
	}


	public String @as()
	{
		return ahe.a();
	}


	public int al()
	{
		return labelImageType;
	}


	public int a1()
	{
		return ahf.b();
	}


	public byte [] ab()
	{
		return manifestReport.c();
	}


	public byte [] y()
	{
		return closeReport4.c();
	}


	public int ae()
	{
		return ags;
	}


	public int aq()
	{
		return agt;
	}


	public String aw()
	{
		return ahp.a();
	}


	public String aj()
	{
		return ahq.a();
	}


	public void r(String value)
	{
		agu.m(value);
	}


	public void p(String value)
	{
		// Booking number, written and read through the BookingNumber setting.
		agw.m(value);
	}


	public void s(String value)
	{
		closeReport2.m(value);
		closeReport2.f();
	}


	public void v(String value)
	{
		agy.m(value);
	}


	public void m(String value)
	{
		ahb.m(value);
	}


	/// <summary>
	/// A value such as 5 or -1 is rejected with error 528 and the old value is kept.
	/// </summary>
	public void l(int value)
	{
		if ((value < 0 || value >= 5) == true)
		{
			throw new telronex40eh(528, "Dropoff type is invalid.");
		}
		agp=value;
	}


	public void n(String value)
	{
		ahd.m(value);
	}


	public void u(String value)
	{
		closeReport3.m(value);
		closeReport3.f();
	}


	public void z(String value)
	{
		ahe.m(value);
	}


	public void j(int value)
	{
		labelImageType=value;
	}


	public void k(int value)
	{
		// Clears the holder before storing the new number, so only the latest value remains.
		ahf.g();
		ahf.f(value);
	}


	public void w(String value)
	{
		manifestReport.m(value);
		manifestReport.f();
	}


	public void o(String value)
	{
		masterFormId.m(value);
	}


	public void x(String value)
	{
		masterTrackingNumber.m(value);
	}


	public void q(String value)
	{
		closeReport4.m(value);
		closeReport4.f();
	}


	public void t(String value)
	{
		packageTrackingNumber.m(value);
	}


	public void y(String value)
	{
		ahp.m(value);
	}


	public void k(String value)
	{
		ahq.m(value);
	}

	protected internal void a(telronex40eu writer, telronex40hp contact)
	{
		// Writes a Contact element with name, company, phone and e-mail taken from the given
		// contact; the b and c calls open and close the element.
		writer.b("Contact");
		writer.a("PersonName", contact.d());
		writer.a("CompanyName", contact.i());
		writer.a("PhoneNumber", contact.a());
		writer.a("EMailAddress", contact.e());
		writer.c("Contact");
	}

	protected internal void i(telronex40eu writer)
	{
		// Payor type 3 writes a Payor block only when an account number is set. The other types
		// always write one: type 0 uses the base account and ahv's country, type 1 uses ahw's
		// account with ao's country, and any other type uses both values from ahw.
		if ((ahw.g() == 3) == true)
		{
			if ((bd(ahw.h()) > 0) == true)
			{
				writer.k("<Payor>\r\n");
				writer.a("AccountNumber", ahw.h());
				writer.a("CountryCode", ahw.d());
				writer.k("</Payor>\r\n");
			}
		} else
		{
			writer.k("<Payor>\r\n");
			if ((ahw.g() == 0) == true)
			{
				writer.a("AccountNumber", base.v.d());
				writer.a("CountryCode", ahv.e());
			} else
			{
				writer.a("AccountNumber", ahw.h(), true);
				if ((ahw.g() == 1) == true)
				{
					writer.a("CountryCode", ao.e());
				} else
				{
					writer.a("CountryCode", ahw.d());
				}
			}
			writer.k("</Payor>\r\n");
		}
	}

	protected internal void k(telronex40eu writer)
	{
		writer.k("<EMailNotificationDetail>\r\n");
		// A recipient whose h() is empty gets a Recipients block built field by field. One whose
		// h() is not empty is appended as raw text. PersonalMessage comes from recipient 0 and is
		// written only when that recipient is built field by field.
		for (int i = 0; i < ahy.a(); i++)
		{
			telronex40dk recipient=(telronex40dk )(ahy.d(i));
			if ((bd(recipient.h()) == 0) == true)
			{
				if ((i == 0) == true)
				{
					telronex40dk firstRecipient=(telronex40dk )(ahy.d(0));
					writer.a("PersonalMessage", firstRecipient.a());
				}
				writer.k("<Recipients>\r\n");
				writer.a("EMailNotificationRecipientType", al(recipient.b()));
				writer.a("EMailAddress", recipient.k(), true);
				writer.a("NotifyOnShipment", recipient.g() ? "true" : "false");
				writer.a("NotifyOnException", recipient.e() ? "true" : "false");
				writer.a("NotifyOnDelivery", recipient.d() ? "true" : "false");
				// Bit 0x10 of the format flags selects HTML; for example 0x12 gives HTML and 0x02
				// gives TEXT.
				writer.a("Format", (recipient.f() & 0x10) != 0x0 ? "HTML" : "TEXT");
				writer.k("<Localization>\r\n<LanguageCode>EN</LanguageCode>\r\n</Localization>\r\n");
				writer.k("</Recipients>\r\n");
			} else
			{
				writer.k(recipient.h());
			}
		}
		writer.k("</EMailNotificationDetail>\r\n");
	}

	protected internal void j(telronex40eu writer)
	{
		writer.k("<LabelSpecification>\r\n");
		writer.a("LabelFormatType", ak(labelFormatType));
		writer.a("ImageType", z(labelImageType));
		// An explicit stock type is sent only for image types 2, 3 and 4. For any other image
		// type, PAPER_4X6 is sent only while afw holds content; otherwise the element is omitted.
		if ((labelImageType == 2 || labelImageType == 3 || labelImageType == 4) == true)
		{
			writer.a("LabelStockType", o(labelStockType));
		} else
		if ((afw.e() > 0) == true)
		{
			writer.a("LabelStockType", "PAPER_4X6");
		}
		writer.a("LabelPrintingOrientation", y(labelOrientation));
		writer.k("<CustomerSpecifiedDetail>\r\n");
		if (ago)
		{
			writer.k("<MaskedData>SHIPPER_ACCOUNT_NUMBER</MaskedData>\r\n");
		}
		writer.k("</CustomerSpecifiedDetail>\r\n");
		writer.k("</LabelSpecification>\r\n");
	}

	private void writeCloseReportDetails(telronex40eu writer)
	{
		writer.k("<ReportDate>");
		// An empty report date is replaced with today's date as yyyy-MM-dd and stored back in ahr,
		// so later reprints reuse that date.
		if ((bd(ahr.a()) == 0) == true)
		{
			ahr.a(DateTime.Now.ToString("yyyy-MM-dd"));
		}
		writer.k(ahr.a());
		writer.k("</ReportDate>\r\n");
		writer.a("TrackingNumber", ahr.c());
		// A nonzero report type is always sent, mapped by ad. With no tracking number and type 0
		// the type is MANIFEST. With a tracking number and type 0 the element is left out.
		if ((bd(ahr.c()) != 0 || ahr.f() != 0) == true)
		{
			if ((ahr.f() != 0) == true)
			{
				writer.a("CloseReportType", ad(ahr.f()));
			}
		} else
		{
			writer.a("CloseReportType", "MANIFEST");
		}
	}

	protected internal void e(telronex40eu writer, int index)
	{
		telronex40de packageItem=(telronex40de )(agc.d(index));
		// Dimensions are written when any one of length, width or height is positive; for example
		// 0, 0 and 5 still writes all three values.
		if ((!(packageItem.x() <= 0 && packageItem.l() <= 0 && packageItem.ae() <= 0)) == true)
		{
			writer.k("<Dimensions>\r\n");
			writer.a("Length", packageItem.x());
			writer.a("Width", packageItem.l());
			writer.a("Height", packageItem.ae());
			writer.a("Units", bc());
			writer.k("</Dimensions>\r\n");
		}
	}

	/// <summary>
	/// Reads up to three customer references from the package's reference text. Each type code is
	/// read from fixed offsets after normalization, so with CR:ABC; PO:123 the first pair is CR and
	/// ABC (firstEnd 6) and the second reads its code from offsets 8 to 10 and its value from 11.
	/// </summary>
	protected internal void f(telronex40eu writer, int index)
	{
		telronex40be normalized=new telronex40be();
		telronex40be work=new telronex40be();
		telronex40be referenceType=new telronex40be();
		telronex40be referenceValue=new telronex40be();
		int firstEnd=0;
		int secondEnd=0;
		int thirdEnd=0;
		telronex40de packageItem=(telronex40de )(agc.d(index));
		String references=packageItem.d();
		normalized.m(references);
		normalizeReferences(normalized);
		references=normalized.a();
		work.m(references);
		work.a(firstEnd, firstEnd+2);
		referenceType.m(work.a());
		work.m(references);
		firstEnd=work.c(";", firstEnd+3);
		// With no ';' after offset 3, one is appended to the working copy so the value runs to the
		// end. firstEnd then equals the text length, which keeps the second reference from being
		// read; for example CR:ABC gives firstEnd 6.
		if ((firstEnd <= 0) == true)
		{
			work.k(";");
			firstEnd=0;
			firstEnd=work.c(";", firstEnd+3);
		}
		work.a(3, firstEnd);
		referenceValue.m(work.a());
		writer.k("<CustomerReferences>\r\n");
		writer.a("CustomerReferenceType", l(referenceType.a()));
		writer.a("Value", referenceValue.a());
		writer.k("</CustomerReferences>\r\n");
		// A later reference is read only when the previous ';' was found and is not the last
		// character of the text.
		if ((firstEnd > 0 && firstEnd < bd(references)-1) == true)
		{
			work.m(references);
			work.a(firstEnd+2, firstEnd+4);
			referenceType.m(work.a());
			work.m(references);
			// A ';' is appended before searching so that the last value still ends at a separator;
			// the third read resets work first, so that ';' does not carry into its value.
			work.k(";");
			secondEnd=work.c(";", firstEnd+4);
			work.a(firstEnd+5, secondEnd);
			referenceValue.m(work.a());
			writer.k("<CustomerReferences>\r\n");
			writer.a("CustomerReferenceType", l(referenceType.a()));
			writer.a("Value", referenceValue.a());
			writer.k("</CustomerReferences>\r\n");
		}
		if ((secondEnd > 0 && secondEnd < bd(references)-1) == true)
		{
			work.m(references);
			work.a(secondEnd+2, secondEnd+4);
			referenceType.m(work.a());
			work.m(references);
			work.k(";");
			thirdEnd=work.c(";", secondEnd+4);
			work.m(references);
			work.a(secondEnd+5, thirdEnd);
			referenceValue.m(work.a());
			writer.k("<CustomerReferences>\r\n");
			writer.a("CustomerReferenceType", l(referenceType.a()));
			writer.a("Value", referenceValue.a());
			writer.k("</CustomerReferences>\r\n");
		}
	}


	/// <summary>
	/// Rebuilds the text around each ':' and each ';' from cleaned head and tail pieces, joining
	/// with ':' and '; ' respectively, so that f can rely on fixed offsets. Each search resumes
	/// just past the separator it inserted, which stops the same separator being handled twice.
	/// </summary>
	private void normalizeReferences(telronex40be text)
	{
		telronex40be head=new telronex40be();
		telronex40be tail=new telronex40be();
		text.d();
		text.a('\t');
		int start=0;
		int index=text.a(':', start);
		while (index >= 0)
		{
			head.m(text.a());
			tail.m(text.a());
			head.a(0, index);
			tail.b(index+1);
			head.d();
			head.a('\t');
			tail.d();
			tail.a('\t');
			text.m(head.a());
			text.k(":");
			text.k(tail.a());
			index=text.a(':', head.e()+1);
		}
		start=0;
		index=text.a(';', start);
		while (index >= 0)
		{
			head.m(text.a());
			tail.m(text.a());
			head.a(0, index);
			tail.b(index+1);
			head.d();
			head.a('\t');
			tail.d();
			tail.a('\t');
			text.m(head.a());
			text.k("; ");
			text.k(tail.a());
			index=text.a(';', head.e()+2);
		}
	}

	protected internal void m(int index)
	{
		telronex40de packageItem=(telronex40de )(agc.d(index));
		// In a shipment with more than one package, each package needs a weight that is neither
		// empty nor 0.0; for example two packages with weight 0.0 fail with error 528.
		if ((!(agc.a() <= 1 || (bd(packageItem.p()) != 0 && f(packageItem.p(), "0.0") != 0))) == true)
		{
			throw new telronex40eh(528, "Package weight missing. In a MPS request, package weight is required to be provided for each package contained in this shipment.");
		}
		if ((((telronex40h)this).ap.h("/soapenv:Fault/")) == true)
		{
			an("/soapenv:Fault/");
		} else
		if ((((telronex40h)this).ap.h("/ProcessShipmentReply/")) == true)
		{
			aa("/ProcessShipmentReply/");
		}
		packageItem.u(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/TrackingIds/TrackingNumber"));
		packageItem.f(aj(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/SignatureOption")));
		agv.g();
		// A missing rating section is ignored, leaving the package's rating aggregate empty.
		try
		{
			c("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/PackageRating", agv);
		} catch(telronex40eh)
		{}
		packageItem.i(agv.a());
		// Each charge is taken from the package rating first, then from the shipment total, and
		// becomes N/A when both are empty.
		packageItem.g(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/PackageRating/PackageRateDetails/BaseCharge/Amount"));
		if ((bd(packageItem.y()) == 0) == true)
		{
			packageItem.g(aq("/ProcessShipmentReply/CompletedShipmentDetail/ShipmentRating/ShipmentRateDetails/TotalBaseCharge/Amount"));
			if ((bd(packageItem.y()) == 0) == true)
			{
				packageItem.g("N/A");
			}
		}
		packageItem.o(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/PackageRating/PackageRateDetails/NetCharge/Amount"));
		if ((bd(packageItem.e()) == 0) == true)
		{
			packageItem.o(aq("/ProcessShipmentReply/CompletedShipmentDetail/ShipmentRating/ShipmentRateDetails/TotalNetCharge/Amount"));
			if ((bd(packageItem.e()) == 0) == true)
			{
				packageItem.o("N/A");
			}
		}
		packageItem.m(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/PackageRating/PackageRateDetails/TotalSurcharges/Amount"));
		if ((bd(packageItem.ad()) == 0) == true)
		{
			packageItem.m(aq("/ProcessShipmentReply/CompletedShipmentDetail/ShipmentRating/ShipmentRateDetails/TotalSurcharges/Amount"));
			if ((bd(packageItem.ad()) == 0) == true)
			{
				packageItem.m("N/A");
			}
		}
		packageItem.j(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/PackageRating/PackageRateDetails/TotalFreightDiscounts/Amount"));
		if ((bd(packageItem.ab()) == 0) == true)
		{
			packageItem.j(aq("/ProcessShipmentReply/CompletedShipmentDetail/ShipmentRating/ShipmentRateDetails/TotalFreightDiscounts/Amount"));
			if ((bd(packageItem.ab()) == 0) == true)
			{
				packageItem.j("N/A");
			}
		}
		// The master tracking ID is captured only for multi-package shipments and only while none
		// is stored, so the first package's reply sets it.
		if ((agc.a() > 1 && bd(a0()) == 0) == true)
		{
			x(aq("/ProcessShipmentReply/CompletedShipmentDetail/MasterTrackingId/TrackingNumber"));
			o(aq("/ProcessShipmentReply/CompletedShipmentDetail/MasterTrackingId/FormId"));
		}
		if ((afw.e() > 0) == true)
		{
			int trackingIdCount=c("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/", "TrackingIds");
			for (int i = 0; i < trackingIdCount; i++)
			{
				if ((ahm.e() > 0) == true)
				{
					ahm.k(",");
				}
				ahm.k(c("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/TrackingIds[%i]/TrackingIdType", i));
				ahm.k("=");
				ahm.k(c("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/TrackingIds[%i]/TrackingNumber", i));
			}
		}
		packageItem.e(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/Label/Parts/Image"));
		// An empty label image with error text in agd is reported as error 527 using that text.
		if ((packageItem.anf.e() == 0 && agd.e() > 0) == true)
		{
			throw new telronex40eh(527, agd.a());
		}
		d(packageItem.g(), packageItem.anf);
	}

	public override void dh()
	{
		// Restores the defaults; the report setters are called with empty text so that their byte
		// buffers are emptied along with the text.
		base.dh();
		agu.g();
		ago=true;
		agy.m("USD");
		afs.g();
		aft.g();
		agp=0;
		ags=0;
		ahe.m("0.00");
		ahp.g();
		ahq.g();
		ahv.a();
		ao.a();
		ahu.h();
		ahx.h();
		ahw.a();
		// Sets the numeric default of ahf to 1.
		k(1);
		agw.g();
		ahb.g();
		agn=false;
		ahs.a();
		ahd.g();
		aht.h();
		labelImageType=(labelFormatType=(labelStockType=(labelOrientation=0)));
		ahy.Clear();
		packageTrackingNumber.g();
		masterTrackingNumber.g();
		masterFormId.g();
		ahm.g();
		ahr.e();
		w("");
		q("");
		s("");
		u("");
	}

	public String ak()
	{
		deliveryDay.m(aq("/ProcessShipmentReply/CompletedShipmentDetail/RoutingDetail/DeliveryDay"));
		transitTime.m(aq("/ProcessShipmentReply/CompletedShipmentDetail/RoutingDetail/TransitTime"));
		// When the reply has no delivery day but has a transit time, the day is derived from afs
		// and the transit time.
		if ((deliveryDay.e() == 0 && transitTime.e() > 0) == true)
		{
			a(deliveryDay, afs, transitTime);
		}
		return deliveryDay.a();
	}

	public String ad()
	{
		deliveryDate.m(aq("/ProcessShipmentReply/CompletedShipmentDetail/RoutingDetail/DeliveryDate"));
		transitTime.m(aq("/ProcessShipmentReply/CompletedShipmentDetail/RoutingDetail/TransitTime"));
		// The same fallback as ak, applied to the delivery date.
		if ((deliveryDate.e() == 0 && transitTime.e() > 0) == true)
		{
			b(deliveryDate, afs, transitTime);
		}
		return deliveryDate.a();
	}

	public String v()
	{
		// Read directly from the reply each time, unlike a0, which returns the stored master
		// tracking number.
		return aq("/ProcessShipmentReply/CompletedShipmentDetail/MasterTrackingId/FormId");
	}

	public String a0()
	{
		return masterTrackingNumber.a();
	}

	public String a4()
	{
		agv.g();
		// Rating errors are ignored, so a reply without ShipmentRating yields an empty string.
		try
		{
			c("/ProcessShipmentReply/CompletedShipmentDetail/ShipmentRating", agv);
		} catch(telronex40eh)
		{}
		return agv.a();
	}

	public String an()
	{
		return aq("/ProcessShipmentReply/CompletedShipmentDetail/ShipmentRating/ShipmentRateDetails/TotalNetCharge/Amount");
	}

	public String a2()
	{
		transitTime.m(aq("/ProcessShipmentReply/CompletedShipmentDetail/RoutingDetail/TransitTime"));
		deliveryDate.m(aq("/ProcessShipmentReply/CompletedShipmentDetail/RoutingDetail/DeliveryDate"));
		// Reverse fallback: the transit time is derived from afs and the delivery date when only
		// the date is present.
		if ((transitTime.e() == 0 && deliveryDate.e() > 0) == true)
		{
			c(transitTime, afs, deliveryDate);
		}
		return transitTime.a();
	}









	/// <summary>
	/// Loads the reply by its root element, with a fault taking priority and the document root used
	/// when no known root matches, then calls cv.
	/// </summary>
	public void ah()
	{
		if ((((telronex40h)this).ap.h("/soapenv:Fault/")) == true)
		{
			an("/soapenv:Fault/");
		} else
		if ((((telronex40h)this).ap.h("/ShipmentReply/")) == true)
		{
			aa("/ShipmentReply/");
		} else
		if ((((telronex40h)this).ap.h("/DeleteShipmentReply/")) == true)
		{
			aa("/DeleteShipmentReply/");
		} else
		{
			aa("/");
		}
		cv();
	}



	/// <summary>
	/// Deletes one package. The tracking number is stored first because the request reads it back
	/// from packageTrackingNumber.
	/// </summary>
	public void a(String trackingNumber, int trackingIdType)
	{
		telronex40eu request=new telronex40eu();
		t(trackingNumber);
		request.m("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>");
		request.k("<DeleteShipmentRequest xmlns=\"http://fedex.com/ws/ship/v9\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
		n(request);
		request.k("<TransactionDetail>\r\n");
		request.a("CustomerTransactionId", "test delete shipment");
		request.k("</TransactionDetail>\r\n");
		request.k("<Version><ServiceId>ship</ServiceId><Major>9</Major><Intermediate>0</Intermediate><Minor>0</Minor></Version>");
		a(request, "ShipTimestamp");
		request.k("<TrackingId>\r\n");
		request.a("TrackingIdType", trackingIdTypeName(trackingIdType));
		request.a("TrackingNumber", packageTrackingNumber.a());
		request.k("</TrackingId>\r\n");
		request.a("DeletionControl", "DELETE_ONE_PACKAGE");
		request.k("</DeleteShipmentRequest>");
		ab(request.a());
		ah();
	}

	public void b(String trackingNumber, int trackingIdType)
	{
		telronex40eu request=new telronex40eu();
		// Deletes all packages of a shipment; the given number replaces any master tracking number
		// that m stored.
		x(trackingNumber);
		request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>");
		request.k("<DeleteShipmentRequest xmlns=\"http://fedex.com/ws/ship/v9\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
		n(request);
		request.k("<TransactionDetail>\r\n");
		request.a("CustomerTransactionId", "test delete shipment");
		request.k("</TransactionDetail>\r\n");
		request.k("<Version><ServiceId>ship</ServiceId><Major>9</Major><Intermediate>0</Intermediate><Minor>0</Minor></Version>");
		a(request, "ShipTimestamp");
		request.k("<TrackingId>\r\n");
		request.a("TrackingIdType", trackingIdTypeName(trackingIdType));
		request.a("TrackingNumber", masterTrackingNumber.a());
		request.k("</TrackingId>\r\n");
		request.a("DeletionControl", "DELETE_ALL_PACKAGES");
		request.k("</DeleteShipmentRequest>");
		ab(request.a());
		ah();
	}

	public void t()
	{
		telronex40eu request=new telronex40eu();
		request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>");
		request.k("<GroundCloseReportsReprintRequest xmlns=\"http://fedex.com/ws/close/v2\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
		n(request);
		request.k("<TransactionDetail>\r\n");
		request.a("CustomerTransactionId", "test close operation");
		request.k("</TransactionDetail>\r\n");
		request.k("<Version><ServiceId>clos</ServiceId><Major>2</Major><Intermediate>1</Intermediate><Minor>0</Minor></Version>");
		writeCloseReportDetails(request);
		request.k("</GroundCloseReportsReprintRequest>");
		ab(request.a());
		if ((((telronex40h)this).ap.h("/soapenv:Fault/")) == true)
		{
			an("/soapenv:Fault/");
		} else
		if ((((telronex40h)this).ap.h("/GroundCloseReportsReprintReply/")) == true)
		{
			aa("/GroundCloseReportsReprintReply/");
		} else
		{
			aa("/");
		}
		cv();
		// The returned file goes to the buffer chosen by the report type: types 0 and 1 use
		// manifestReport and 2, 3 and 4 use their own buffers. Any other type stores nothing.
		if ((ahr.f() == 0 || ahr.f() == 1) == true)
		{
			w(aq("/GroundCloseReportsReprintReply/Manifests/File"));
			d(ahr.d(), manifestReport);
		} else
		if ((ahr.f() == 2) == true)
		{
			s(aq("/GroundCloseReportsReprintReply/Manifests/File"));
			d(ahr.d(), closeReport2);
		} else
		if ((ahr.f() == 3) == true)
		{
			u(aq("/GroundCloseReportsReprintReply/Manifests/File"));
			d(ahr.d(), closeReport3);
		} else
		if ((ahr.f() == 4) == true)
		{
			q(aq("/GroundCloseReportsReprintReply/Manifests/File"));
			d(ahr.d(), closeReport4);
		}
	}

	public void at()
	{
		telronex40eu request=new telronex40eu();
		request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
		request.k("<VersionCaptureRequest xmlns=\"http://fedex.com/ws/registration/v2\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
		n(request);
		request.k("<TransactionDetail>\r\n");
		request.a("CustomerTransactionId", "Version Capture Request");
		request.k("</TransactionDetail>\r\n");
		request.k("<Version>\r\n<ServiceId>fcas</ServiceId>\r\n<Major>2</Major>\r\n<Intermediate>1</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
		request.a("OriginLocationId", ahp.a(), true);
		request.a("VendorProductPlatform", ahq.a(), true);
		request.c("VersionCaptureRequest");
		ab(request.a());
		if ((((telronex40h)this).ap.h("/soapenv:Fault/")) == true)
		{
			an("/soapenv:Fault/");
		} else
		if ((((telronex40h)this).ap.h("/VersionCaptureReply/")) == true)
		{
			aa("/VersionCaptureReply/");
		}
		// Unlike the other requests, this one ends with no cv call and raises error 527 whenever
		// agd holds error text after parsing.
		if ((agd.e() > 0) == true)
		{
			throw new telronex40eh(527, agd.a());
		}
	}

	/// <summary>
	/// Reads or writes a configuration setting by name. A read returns the value. A write, and any
	/// unknown name handled by the base, returns telronex40i0.io. The aggregate, DeliveryDay and
	/// SmartPostTrackingNumbers entries are read-only, so writes to them are ignored.
	/// </summary>
	protected internal override String dv(telronex40aa option)
	{
		// Each branch returns the current value on a read; on a write it stores the value and
		// falls through to the common return at the end.
		if ((option.a("Overwrite")) == true)
		{
			if ((!option.b()) == true)
			{
				return (base.ar) ? "True" : "False";
			}
			base.ar=option.h();
		} else
		if ((option.a("ShipTime")) == true)
		{
			if ((!option.b()) == true)
			{
				return bh();
			}
			af(option.c());
		} else
		if ((option.a("BookingNumber")) == true)
		{
			if ((!option.b()) == true)
			{
				return a3();
			}
			p(option.c());
		} else
		if ((option.a("DeliveryInstructions")) == true)
		{
			if ((!option.b()) == true)
			{
				return ap();
			}
			m(option.c());
		} else
		if ((option.a("WeightUnit")) == true)
		{
			if ((!option.b()) == true)
			{
				return bm();
			}
			ae(option.c());
		} else
		if ((option.a("SizeUnit")) == true)
		{
			if ((!option.b()) == true)
			{
				return bc();
			}
			ac(option.c());
		} else
		if ((option.a("BlockVisibility")) == true)
		{
			if ((!option.b()) == true)
			{
				return (agn) ? "True" : "False";
			}
			agn=option.h();
		} else
		if ((option.a("DryIceCount")) == true)
		{
			if ((!option.b()) == true)
			{
				return aga.a();
			}
			aga.m(option.c());
		} else
		if ((option.a("DryIceWeight")) == true)
		{
			if ((!option.b()) == true)
			{
				return bf();
			}
			al(option.c());
		} else
		if ((option.a("ShipmentRatingAggregate")) == true)
		{
			if ((!option.b()) == true)
			{
				return a4();
			}
		} else
		if ((option.a("PackageRatingAggregate")) == true)
		{
			if ((!option.b()) == true)
			{
				// The setting's index (option.d()) selects which package's rating aggregate is
				// returned.
				return ((telronex40de )(agc.d(option.d()))).c();
			}
		} else
		if ((option.a("MaskAccountNumber")) == true)
		{
			if ((!option.b()) == true)
			{
				return (ago) ? "True" : "False";
			}
			ago=option.h();
		} else
		if ((option.a("LabelFormatType")) == true)
		{
			if ((!option.b()) == true)
			{
				return "" + labelFormatType;
			}
			// Label codes are stored as integers through g() and returned as decimal text.
			labelFormatType=option.g();
		} else
		if ((option.a("LabelOrientationType")) == true)
		{
			if ((!option.b()) == true)
			{
				return "" + labelOrientation;
			}
			labelOrientation=option.g();
		} else
		if ((option.a("LabelStockType")) == true)
		{
			if ((!option.b()) == true)
			{
				return "" + labelStockType;
			}
			labelStockType=option.g();
		} else
		if ((option.a("DeliveryDay")) == true)
		{
			if ((!option.b()) == true)
			{
				return ak();
			}
		} else
		if ((option.a("SmartPostTrackingNumbers")) == true)
		{
			if ((!option.b()) == true)
			{
				return ahm.a();
			}
		} else
		if ((option.a("CustomerTransactionId")) == true)
		{
			if ((!option.b()) == true)
			{
				return ar();
			}
			// These three settings take their value through f(), unlike the others, which use c()
			// or h().
			r(option.f());
		} else
		if ((option.a("CSPOriginLocationId")) == true)
		{
			if ((!option.b()) == true)
			{
				return aw();
			}
			y(option.f());
		} else
		if ((option.a("CSPProductPlatform")) == true)
		{
			if ((!option.b()) == true)
			{
				return aj();
			}
			k(option.f());
		} else
		{
			return base.dv(option);
		}
		return telronex40i0.io;
	}




		/// <summary>
		/// Version element text for the ship service at major version 3.
		/// </summary>
		public static String agm="<Version>\r\n<ServiceId>ship</ServiceId>\r\n<Major>3</Major>\r\n<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n";

}
}
