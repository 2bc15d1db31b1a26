/*
 * Builds FedEx Ship (v9) and Pickup (v2) SOAP request XML as text, sends each with ab, and reads
 * the reply paths back into package and class fields. e() and i(int) first run
 * AdjustShipmentOptions, then build one ProcessShipmentRequest per package, send it and collect
 * that package's results. Service-level flags in the telronex40gk field i and package-level flags
 * from package.h() decide which special-service blocks are written. The COD, home-delivery, pickup
 * and RMA values live in telronex40be holders that dh clears and that dv exposes as named
 * settings.
 */
using System;

namespace nsoftware.core
{

#region declarations
	class telronex40id : telronex40bn{
		/// <summary>
		/// Written as the COD Residential flag; copied from the shipper address when WriteCodDetail
		/// fills in an empty COD recipient.
		/// </summary>
		private bool codRecipientResidential;
		private bool useAccountAddress;
		/// <summary>
		/// Collection-type code for shipment-level COD, turned into text by aa when the shipment
		/// COD block is written.
		/// </summary>
		private int codType;
		/// <summary>
		/// WriteHomeDeliveryPremiumDetail writes Date only for 1, and PhoneNumber only for 0 or 1.
		/// </summary>
		private int homeDeliveryType;
		/// <summary>
		/// Kept in 0..3 by h(int); sent through ab in CreatePickupRequest.
		/// </summary>
		private int packageLocation;
		private int trailerSize;
		private int truckType;
		/// <summary>
		/// Set only when the owner passed to the constructor is a telronex40z; di checks it for
		/// null.
		/// </summary>
		internal telronex40z notifier;
		private telronex40be accessTime=new telronex40be();
		private telronex40be codRecipientAddress1=new telronex40be();
		private telronex40be codRecipientAddress2=new telronex40be();
		private telronex40be codRecipientCity=new telronex40be();
		private telronex40be codRecipientCompany=new telronex40be();
		private telronex40be codRecipientCountryCode=new telronex40be();
		private telronex40be codRecipientName=new telronex40be();
		private telronex40be codRecipientPhone=new telronex40be();
		private telronex40be codRecipientState=new telronex40be();
		private telronex40be codRecipientZipCode=new telronex40be();
		private telronex40be codAmount=new telronex40be();
		private telronex40be codTrackingNumber=new telronex40be();
		private telronex40be companyCloseTime=new telronex40be();
		/// <summary>
		/// Set from the CutOffTime of a PickupAvailabilityReply; dv reads it and ignores writes to
		/// it.
		/// </summary>
		private telronex40be cutoffTime=new telronex40be();
		private telronex40be homeDeliveryDate=new telronex40be();
		private telronex40be homeDeliveryPhone=new telronex40be();
		/// <summary>
		/// Filled from the CreatePickupReply Location; the cancel request sends it back, so a
		/// cancel needs the Location from an earlier create.
		/// </summary>
		private telronex40be pickupLocationId=new telronex40be();
		private telronex40be specialInstructions=new telronex40be();
#endregion

		/// <summary>
		/// Only an telronex40z owner receives notifications. Failures from dh during construction are
		/// swallowed, so the object is created even then.
		/// </summary>
		public telronex40id(object owner,object context): base(owner,context){
			if (owner is telronex40z) {
				notifier=(telronex40z)owner;
			}
			try{
				dh();
			} catch (telronex40eh) { };
		}

		#region methods
		/// <summary>
		/// Any code outside 11, 12, 28 and 31, including 0, gives FEDEX_ENVELOPE. 31 is the code
		/// AdjustShipmentOptions forces for ground, freight, dry ice and home delivery.
		/// </summary>
		private static string GetPackagingType(int packagingType) {
				switch (packagingType) {
					case 11 : return "FEDEX_PAK";
					case 12 : return "FEDEX_BOX";
					case 28 : return "FEDEX_TUBE";
					case 31 : return "YOUR_PACKAGING";
				}
				return "FEDEX_ENVELOPE";
			}
		#endregion
		#region methods
		/// <summary>
		/// When afw.e() is positive the answer is SMART_POST whatever the code; BuildShipRequest
		/// checks the same value to add l(writer) and PackageDetail. An unknown code gives an empty
		/// string.
		/// </summary>
		public string  c(int serviceType) {
				if (afw.e()>0) {
					return "SMART_POST";
				}
				switch (serviceType) {
					case 10 : return "PRIORITY_OVERNIGHT";
					case 11 : return "STANDARD_OVERNIGHT";
					case 12 : return "FIRST_OVERNIGHT";
					case 13 : return "FEDEX_2_DAY";
					case 14 : return "FEDEX_EXPRESS_SAVER";
					case 15 : return "FEDEX_GROUND";
					case 16 : return "GROUND_HOME_DELIVERY";
					case 17 : return "FEDEX_1_DAY_FREIGHT";
					case 18 : return "FEDEX_2_DAY_FREIGHT";
					case 19 : return "FEDEX_3_DAY_FREIGHT";
					case 26:return "SMART_POST";				
				}
				return "";
			}
		#endregion
		public string  j(){return codAmount.a();} 
		public string  i(){return codTrackingNumber.a();} 
		public int  h(){return codType;} 
		public string  c(){return companyCloseTime.a();} 
		public string  b(){return homeDeliveryDate.a();} 
		public string  f(){return homeDeliveryPhone.a();} 
		public int  l(){return homeDeliveryType;} 
		public string  m(){return pickupLocationId.a();} 
		public int  n(){return packageLocation;} 
		public string  k(){return ahk.a();} 
		public string  g(){return ahl.a();} 

		public void g(string value) {codAmount.m(value);}
		public void i(string value) {codTrackingNumber.m(value);}
		/// <summary>
		/// Stores the COD collection type without checks; aa converts it when the shipment-level
		/// COD block is written.
		/// </summary>
		public void e(int value) {if (!(codType==value)) {codType=value;}}
		public void f(string value) {companyCloseTime.m(value);}
		public void d(string value) {homeDeliveryDate.m(value);}
		public void a(string value) {homeDeliveryPhone.m(value);}
		public void g(int value) {if (!(homeDeliveryType==value)) {homeDeliveryType=value;}}
		public void h(string value) {pickupLocationId.m(value);}
		public void h(int value) {
				// Only 0 to 3 pass; anything else throws error 528 and the old value stays.
				if (!(value>=0&&value<4)) {throw new telronex40eh(528,"FedEx package location type is invalid."); } 
				if (!(packageLocation==value)) {packageLocation=value;}
			}

		public void b(string value) {ahk.m(value);}
		public void j(string value) {ahl.m(value);}
		public void d(int value) {
				
				// Only 0 and the codes that c(int) maps (10-19 and 26) are accepted; others throw
				// 528 before anything changes.
				if (!(value==0||value==10||value==11||value==26||value==12||value==13||value==14||value==17||value==18||value==19||value==15||value==16)) {throw new telronex40eh(528,"FedEx domestic service type is invalid.");} 
				// 15 and 16 are the two ground services in c(int); they set the telronex40gk field
				// d to 1, and every other accepted code sets it to 0.
				if (value==15||value==16) {((telronex40gk)this).d=1;} else {((telronex40gk)this).d=0;}
				if (!(agt==value)) {agt=value;}
			}
		#region methods
		private void  WriteSpecialServices(telronex40eu writer) {
				// Nothing is written when no flag is set, or when the only flag is telronex40h.h.
				// That flag is the dry-ice one, and WritePackageLineItem sends it as a
				// package-level DRY_ICE entry instead.
				if (!(((telronex40gk)this).i==0||((telronex40gk)this).i==telronex40h.h)) {
					writer.k("<SpecialServicesRequested>\r\n");
					WriteSpecialServiceTypes(writer);
					// Index -1 marks the shipment-level call; WriteCodDetail writes here only for
					// non-ground services and returns at once for ground.
					WriteCodDetail(writer,-1);
					if (!((((telronex40gk)this).i&telronex40h.p)==0)) {
						writer.k("<HoldAtLocationDetail>\r\n");
						writer.a("PhoneNumber",ahd.a(),true);
						writer.k("<LocationContactAndAddress>\r\n");
						// The hold location uses the aht contact and ahs address, not the shipper
						// or recipient values.
						a(writer,aht);
						a(writer,ahs,"Address");
						writer.k("</LocationContactAndAddress>\r\n");
						writer.k("</HoldAtLocationDetail>\r\n");
					}
					if (!((((telronex40gk)this).i&telronex40h.k)==0)) {
						k(writer);
					}
					WriteReturnShipmentDetail(writer);
					WriteHomeDeliveryPremiumDetail(writer);
					writer.k("</SpecialServicesRequested>\r\n");
				}
			}


		private void  WriteSpecialServiceTypes(telronex40eu writer) {

				if (!((((telronex40gk)this).i&telronex40h.k)==0)) {
					writer.k("<SpecialServiceTypes>EMAIL_NOTIFICATION</SpecialServiceTypes>\r\n");
				} 
				if (!((((telronex40gk)this).i&telronex40h.o)==0)) {
					writer.k("<SpecialServiceTypes>FUTURE_DAY_SHIPMENT</SpecialServiceTypes>\r\n");
				} 
				// ao.a(false) runs on the recipient address holder as a side effect before the tag
				// is written, so the hold-at-location flag changes recipient state during request
				// building.
				if (!((((telronex40gk)this).i&telronex40h.p)==0)) {ao.a(false);
					writer.k("<SpecialServiceTypes>HOLD_AT_LOCATION</SpecialServiceTypes>\r\n");
				} 
				if (!((((telronex40gk)this).i&telronex40h.r)==0)) {
					writer.k("<SpecialServiceTypes>HOME_DELIVERY_PREMIUM</SpecialServiceTypes>\r\n");
				}
				if (!((((telronex40gk)this).i&telronex40h.s)==0)) {
					writer.k("<SpecialServiceTypes>INSIDE_DELIVERY</SpecialServiceTypes>\r\n");
				} 
				if (!((((telronex40gk)this).i&telronex40h.t)==0)) {
					writer.k("<SpecialServiceTypes>INSIDE_PICKUP</SpecialServiceTypes>\r\n");
				} 
				if (!((((telronex40gk)this).i&telronex40h.ab)==0)) {
					writer.k("<SpecialServiceTypes>RETURN_SHIPMENT</SpecialServiceTypes>\r\n");
				} 
				if (!((((telronex40gk)this).i&telronex40h.ac)==0)) {
					writer.k("<SpecialServiceTypes>SATURDAY_DELIVERY</SpecialServiceTypes>\r\n");
				} 
				if (!((((telronex40gk)this).i&telronex40h.ad)==0)) {
					writer.k("<SpecialServiceTypes>SATURDAY_PICKUP</SpecialServiceTypes>\r\n");
				} 
			}

		/// <summary>
		/// The Rma block is added only when ahk (the RMANumber setting) reports a positive e(); the
		/// reason from ahl goes in with it.
		/// </summary>
		private void  WriteReturnShipmentDetail(telronex40eu writer) {

				if (!((((telronex40gk)this).i&telronex40h.ab)==0)) {
					writer.k("<ReturnShipmentDetail>\r\n");
					writer.a("ReturnType","PRINT_RETURN_LABEL",true);
					if (!(ahk.e()<=0)) {
						writer.k("<Rma>\r\n");
						writer.a("Number",k());
						writer.a("Reason",g());
						writer.k("</Rma>\r\n");
					}
					writer.k("</ReturnShipmentDetail>\r\n");
				}
			}

		/// <summary>
		/// COD is split by service: for ground (15, 16) it is written per package from the
		/// package's own amount and type. Otherwise it is written once for the shipment from
		/// codAmount and codType. With agt 15 and index -1 the method returns at once; with agt 10
		/// and index 0 it also returns, so each COD block appears exactly once.
		/// </summary>
		private void  WriteCodDetail(telronex40eu writer,int packageIndex) {

				if (!((((telronex40gk)this).i&telronex40h.afj)==0)) {
					if (packageIndex>=0&&(agt==15||agt==16)) {
						telronex40de package=(telronex40de)agc.d(packageIndex);
						writer.k("<SpecialServiceTypes>COD</SpecialServiceTypes>\r\n");
						writer.k("<CodDetail>\r\n");
						// The amount block is left out when bd gives zero or less or the text
						// compares equal to "0.00" under f, but CodDetail itself is still written.
						if (!(bd(package.z())<=0||f(package.z(),"0.00")==0)) {
							writer.k("<CodCollectionAmount>\r\n");
							writer.a("Currency",af());
							writer.a("Amount",package.z(),true);
							writer.k("</CodCollectionAmount>\r\n");
						}
						writer.a("CollectionType",aa(package.q()));
					}
					else if (!((packageIndex>=0||(agt==15||agt==16)))) {
						writer.k("<SpecialServiceTypes>COD</SpecialServiceTypes>\r\n");
						writer.k("<CodDetail>\r\n");
						if (!(bd(codAmount.a())<=0||f(codAmount.a(),"0.00")==0)) {
							writer.k("<CodCollectionAmount>\r\n");
							writer.a("Currency",af());
							writer.a("Amount",codAmount.a());
							writer.k("</CodCollectionAmount>\r\n");
						}
						writer.a("CollectionType",aa(codType));
					}
					else {
						return;
					}
					writer.k("<CodRecipient>\r\n<Contact>\r\n");
					// If both COD name and company are empty, the shipper contact (ahu) and
					// address (ahv) are copied in. The copy stays in the fields, so later requests
					// reuse it unless they are cleared by dh or set through dv.
					if (!(codRecipientName.e()!=0||codRecipientCompany.e()!=0)) {
						codRecipientName.m(ahu.d());
						codRecipientCompany.m(ahu.i());
						codRecipientPhone.m(ahu.a());
						codRecipientAddress1.m(ahv.g());
						codRecipientAddress2.m(ahv.h());
						codRecipientCity.m(ahv.c());
						codRecipientState.m(ahv.j());
						codRecipientCountryCode.m(ahv.e());
						codRecipientZipCode.m(ahv.d());
						codRecipientResidential=ahv.l();
					}
					writer.a("PersonName",codRecipientName.a());
					writer.a("CompanyName",codRecipientCompany.a());
					writer.a("PhoneNumber",codRecipientPhone.a());
					writer.k("</Contact>\r\n<Address>\r\n");
					writer.a("StreetLines",codRecipientAddress1.a());
					writer.a("StreetLines",codRecipientAddress2.a());
					writer.a("City",codRecipientCity.a());
					writer.a("StateOrProvinceCode",codRecipientState.a());
					writer.a("PostalCode",codRecipientZipCode.a());
					writer.a("CountryCode",codRecipientCountryCode.a());
					writer.a("Residential",codRecipientResidential?"true":"false");
					writer.k("</Address>\r\n</CodRecipient>\r\n");
					// base.h picks the reference indicator text through am.
					writer.a("ReferenceIndicator",am(base.h));
					writer.k("</CodDetail>\r\n");
				}
			}

		private void  WriteHomeDeliveryPremiumDetail(telronex40eu writer) {
	
				if (!((((telronex40gk)this).i&telronex40h.r)==0)) {
					writer.k("<HomeDeliveryPremiumDetail>\r\n");
					writer.a("HomeDeliveryPremiumType",n(homeDeliveryType));
					// Date is required and is written only for type 1. Phone goes in for types 0
					// and 1, and if it is empty it first falls back to the recipient contact phone
					// ahx.a(), which is stored back.
					if (homeDeliveryType==1) {
						writer.a("Date",homeDeliveryDate.a(),true);
					}
					writer.a("DeliveryInstructions",ap());
					if (!(homeDeliveryType!=1&&homeDeliveryType!=0)) {
						if (bd(homeDeliveryPhone.a())==0) {
							homeDeliveryPhone.m(ahx.a());
						}
						writer.a("PhoneNumber",homeDeliveryPhone.a(),true);
					}
					writer.k("</HomeDeliveryPremiumDetail>\r\n");
				}
			}

		/// <summary>
		/// Only the freight services 17, 18 and 19 from c(int) get a BookingConfirmationNumber
		/// block from a3().
		/// </summary>
		private void  WriteExpressFreightDetail(telronex40eu writer) {
				switch (aq()) {
					case 17 : case 18 : case 19 : 
						writer.k("<ExpressFreightDetail>\r\n");
						writer.a("BookingConfirmationNumber",a3());
						writer.k("</ExpressFreightDetail>\r\n");
						break;
				}
			}

		#endregion


		#region methods
		/// <summary>
		/// Non-ground services write package accessibility. Ground (15) instead writes a
		/// HazMatCertificateData block with empty Dot fields and the shipper contact phone as the
		/// emergency number.
		/// </summary>
		private void  WriteDangerousGoodsDetail(telronex40eu writer,int packageIndex) {
				writer.k("<DangerousGoodsDetail>\r\n");
				if (aq()!=15) {
					telronex40de package=(telronex40de)agc.d(packageIndex);
					writer.a("Accessibility",package.m()?"ACCESSIBLE":"INACCESSIBLE");
				}
				if (aq()==15) {
					writer.k("<HazMatCertificateData>\r\n");
					writer.a("DotProperShippingName","");
					writer.a("DotHazardClassOrDivision","");
					writer.a("DotIdNumber","");
					writer.a("DotLabelType","");
					writer.a("TwentyFourHourEmergencyResponseContactNumber",ahu.a());
					writer.k("</HazMatCertificateData>\r\n");
				}
				writer.k("</DangerousGoodsDetail>\r\n");
			}

		private void  WritePackageLineItem(telronex40eu writer,int packageIndex) {
				writer.k("<RequestedPackageLineItems>\r\n");
				// SequenceNumber is 1-based and only sent for multi-package shipments; package
				// index 2 is sent as 3.
				if (agc.a()>1) {
					writer.a("SequenceNumber",packageIndex+1);
				}
				telronex40de package=(telronex40de)agc.d(packageIndex);
				if (!(bd(package.j())==0||f(package.j(),"0.00")==0)) {
					writer.k("<InsuredValue>\r\n");
					writer.a("Currency",af());
					writer.a("Amount",package.j());
					writer.k("</InsuredValue>\r\n");
				}
				writer.k("<Weight>\r\n");
				writer.a("Units",bm());
				telronex40de firstPackage=(telronex40de)agc.d(0);
				// With a single package whose weight is empty or compares equal to "0.0", the
				// package weight is set from the shipment total be() before it is written.
				if (agc.a()==1&&(bd(firstPackage.p())==0||f(package.p(),"0.0")==0)) {
					package.t(be());
				}
				writer.a("Value",package.p(),true);
				writer.k("</Weight>\r\n");
				// Dimensions via e(writer, index) are written only for YOUR_PACKAGING (31), the
				// type AdjustShipmentOptions forces on several services.
				if (package.n()==31) {
					e(writer,packageIndex);
				}
				// afr picks the physical packaging; a value outside 0..22 writes no element.
				switch (afr) {
					case 1 : writer.a("PhysicalPackaging","BAG"); break;
					case 2 : writer.a("PhysicalPackaging","BARREL"); break;
					case 3 : writer.a("PhysicalPackaging","BASKET"); break;
					case 4 : writer.a("PhysicalPackaging","BOX"); break;
					case 5 : writer.a("PhysicalPackaging","BUCKET"); break;
					case 6 : writer.a("PhysicalPackaging","BUNDLE"); break;
					case 7 : writer.a("PhysicalPackaging","CARTON"); break;
					case 8 : writer.a("PhysicalPackaging","CASE"); break;
					case 9 : writer.a("PhysicalPackaging","CONTAINER"); break;
					case 10 : writer.a("PhysicalPackaging","CRATE"); break;
					case 11 : writer.a("PhysicalPackaging","CYLINDER"); break;
					case 12 : writer.a("PhysicalPackaging","DRUM"); break;
					case 13 : writer.a("PhysicalPackaging","ENVELOPE"); break;
					case 14 : writer.a("PhysicalPackaging","HAMPER"); break;
					case 0 : writer.a("PhysicalPackaging","OTHER"); break;
					case 15 : writer.a("PhysicalPackaging","PAIL"); break;
					case 16 : writer.a("PhysicalPackaging","PALLET"); break;
					case 17 : writer.a("PhysicalPackaging","PIECE"); break;
					case 18 : writer.a("PhysicalPackaging","REEL"); break;
					case 19 : writer.a("PhysicalPackaging","ROLL"); break;
					case 20 : writer.a("PhysicalPackaging","SKID"); break;
					case 21 : writer.a("PhysicalPackaging","TANK"); break;
					case 22 : writer.a("PhysicalPackaging","TUBE"); break;
				}
				if (bd(package.w())>0) {
					writer.a("ItemDescription",package.w());
				}
				if (bd(package.d())>0) {
					f(writer,packageIndex);
				}
				long shipmentServices=bk();
				long packageServices=package.h();
				// A package COD amount turns on the shipment COD flag through a() on the
				// telronex40gk view. This changes shared state read by WriteSpecialServices and
				// ReadPackageResults.
				if (bd(package.z())!=0&&(shipmentServices&telronex40h.afj)==0) {
					shipmentServices=shipmentServices|telronex40h.afj;
					((telronex40gk)this).a(shipmentServices);
				}
				// For a single package, the shipment dry-ice flag becomes package bit 4 (DRY_ICE),
				// which pairs with WriteSpecialServices skipping a dry-ice-only shipment.
				if (!((shipmentServices&telronex40h.h)==0)&&agc.a()==1) {
					packageServices=packageServices|4L;
					package.a(packageServices);
				}
				// For a single COD package with no amount of its own, the shipment codAmount is
				// copied onto it so the ground per-package COD block has a value.
				if (!((shipmentServices&telronex40h.afj)==0)&&agc.a()==1) {
					if (!(bd(package.z())!=0||codAmount.e()==0)) {
						package.k(codAmount.a());
					}
				}
				// A nonzero signature option adds bit 128. Example: an option with bit 2 already
				// set gives 130, which writes DANGEROUS_GOODS and SIGNATURE_OPTION.
				if (!(package.a()==0)) {
					packageServices=packageServices|128L;
					package.a(packageServices);
				}
				// The block is skipped only when no package bit is set and the package COD text
				// compares equal to "".
				if (!(packageServices==0&&f(package.z(),"")==0)) {
					writer.k("<SpecialServicesRequested>\r\n");
					if (!((packageServices&1L)==0)) {
						writer.k("<SpecialServiceTypes>APPOINTMENT_DELIVERY</SpecialServiceTypes>\r\n");
					}
					if (!((packageServices&2L)==0)) {
						writer.k("<SpecialServiceTypes>DANGEROUS_GOODS</SpecialServiceTypes>\r\n");
					}
					if (!((packageServices&4L)==0)) {
						writer.k("<SpecialServiceTypes>DRY_ICE</SpecialServiceTypes>\r\n");
					}
					if (!((packageServices&8L)==0)) {
						writer.k("<SpecialServiceTypes>PRIORITY_ALERT</SpecialServiceTypes>\r\n");
					}
					if (!((packageServices&16L)==0)) {
						writer.k("<SpecialServiceTypes>NON_STANDARD_CONTAINER</SpecialServiceTypes>\r\n");
					}
					if (!((packageServices&128L)==0)) {
						writer.k("<SpecialServiceTypes>SIGNATURE_OPTION</SpecialServiceTypes>\r\n");
					}
					WriteCodDetail(writer,packageIndex);
					// These two details test package.h() rather than the local packageServices, so
					// they follow the flags as stored on the package after the package.a calls
					// above.
					if (!((package.h()&2L)==0)) {
						WriteDangerousGoodsDetail(writer,packageIndex);
					}
					if (!((package.h()&4L)==0)) {
						g(writer,packageIndex);
					}
					if (!((packageServices&128L)==0)) {
						writer.k("<SignatureOptionDetail>\r\n");
						writer.a("OptionType",an(package.a()));
						writer.k("</SignatureOptionDetail>\r\n");
					}
					writer.k("</SpecialServicesRequested>\r\n");
				}
				writer.k("</RequestedPackageLineItems>\r\n");
			}
		#endregion

		#region methods
		/// <summary>
		/// Reads package 0 only, so at least one package must exist; BuildShipRequest and
		/// AdjustShipmentOptions treat it as the shipment's packaging type.
		/// </summary>
		public int  d(){
			telronex40de package=(telronex40de)agc.d(0);
			return package.n();
		}

		/// <summary>
		/// Applies one packaging code to every package, so the packaging stays uniform after
		/// AdjustShipmentOptions forces 31.
		/// </summary>
		public void f(int packagingType){
			for (int index=0;index<agc.a();index++) {
				telronex40de package=(telronex40de)agc.d(index);
				package.c(packagingType);
			}
		}

		/// <summary>
		/// Runs before every ship request and may change service type and packaging. Each change
		/// adds a message to afx and reports afx.a() through di. The one hard failure is home
		/// delivery to an address where ao.l() is false, which throws 528 after agt has already
		/// been set to 16.
		/// </summary>
		private void AdjustShipmentOptions() {
				// When both shipper and recipient country codes compare equal to "CA", the
				// currency is set to CAD through v.
				if (f(ahv.e(),"CA")==0&&f(ao.e(),"CA")==0) {v("CAD");}
				if ((agt==15||agt==16||agt==17||agt==18||agt==19)&&d()!=31) {
					f(31);
					afx.k("Packaging type was automatically changed to 'Your Packaging' type as the only option for selected service type. \r\n");
					di(afx.a());
				}
				if (!((((telronex40gk)this).i&telronex40h.h)==0)&&d()!=31) {
					f(31);
					afx.k("Packaging type was automatically changed to 'Your Packaging' type as the only option for Dry Ice shipment(s). \r\n");
					di(afx.a());
				}
				// The home-delivery-premium flag forces service 16, the only ground home delivery
				// code in c(int).
				if (!((((telronex40gk)this).i&telronex40h.r)==0)) {
					if (!(agt==16)) {
						agt=16;
						afx.m("HD special service you selected is available for Ground Home Delivery Premium service type only. Service type was automatically changed to Ground Home Delivery type. \r\n");
						di(afx.a());
					}
					if (!(ao.l())) {
						throw new telronex40eh(528,"Ground Home Delivery must be designated as residential delivery.");
					}
					if (d()!=31) {
						f(31);
						afx.k("Packaging type was automatically changed to 'Your Packaging' type as the only option for Ground Home Delivery. ");
						di(afx.a());
					}
				}
			}

		#endregion
		#region methods
		/// <summary>
		/// base.dh runs first, then the class fields are reset; agt goes back to 10, which c(int)
		/// sends as PRIORITY_OVERNIGHT.
		/// </summary>
		public override void dh(){
			base.dh();
			codRecipientAddress1.g();
			codRecipientAddress2.g();
			codRecipientCity.g();
			codRecipientCompany.g();
			codRecipientCountryCode.g();
			codRecipientName.g();
			codRecipientPhone.g();
			codRecipientState.g();
			codRecipientZipCode.g();
			codAmount.g();
			codTrackingNumber.g();
			companyCloseTime.g();
			homeDeliveryDate.g();
			homeDeliveryPhone.g();
			ahk.g();
			ahl.g();
			codRecipientResidential=false;
			codType=0;
			homeDeliveryType=0;
			pickupLocationId.g();
			packageLocation=0;
			agt=10;
			specialInstructions.g();
			trailerSize=0;
			truckType=0;
			useAccountAddress=false;
		}

		#endregion


		#region methods
		/// <summary>
		/// AdjustShipmentOptions runs once, then each package gets its own request, send, reply
		/// handling by m(index) and result read, in index order. An exception on one package stops
		/// the loop, and the packages already sent keep their results.
		/// </summary>
		public void e(){
			this.AdjustShipmentOptions();
			for (int index=0;index<agc.a();index++) {
				telronex40eu request=new telronex40eu();
				BuildShipRequest(request,index);
				ab(request.a());
				m(index);
				ReadPackageResults(index);
			}
		}

		public void i(int packageIndex){
			// Index must be in 0..count-1; otherwise error 432 is thrown before any option
			// adjustment or request.
			if (!(packageIndex>=0&&packageIndex<agc.a())) {throw new telronex40eh(432,"No packages exists for the specified index.");}
			telronex40eu request=new telronex40eu();
			this.AdjustShipmentOptions();
			BuildShipRequest(request,packageIndex);
			ab(request.a());
			m(packageIndex);
			ReadPackageResults(packageIndex);
		}


		/// <summary>
		/// Elements are written in a fixed order within RequestedShipment, and only the package at
		/// packageIndex goes into RequestedPackageLineItems, even though PackageCount gives the
		/// full count.
		/// </summary>
		private void  BuildShipRequest(telronex40eu writer,int packageIndex) {

				writer.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
				writer.k("<ProcessShipmentRequest xmlns=\"http://fedex.com/ws/ship/v9\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
				n(writer);
				writer.k("<TransactionDetail>\r\n");
				// When agu reports an empty length the transaction id falls back to the literal
				// "test ship"; the pickup requests do the same.
				writer.a("CustomerTransactionId",agu.e()>0?ar():"test ship");
				writer.k("</TransactionDetail>\r\n");
				writer.k("<Version>\r\n<ServiceId>ship</ServiceId>\r\n<Major>9</Major>\r\n<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
				writer.k("<RequestedShipment>\r\n");
				a(writer,"ShipTimestamp");
				writer.a("DropoffType",w(u()));
				writer.a("ServiceType",c(aq()));
				writer.a("PackagingType",GetPackagingType(d()));
				writer.k("<TotalWeight>\r\n");
				writer.a("Units",bm());
				writer.a("Value",be());
				writer.k("</TotalWeight>\r\n");
				// Total insured value is left out when @as() compares equal to "0.00" or "".
				if (!(f(@as(),"0.00")==0||f(@as(),"")==0)) {
					writer.k("<TotalInsuredValue>\r\n");
					writer.a("Currency",af());
					writer.a("Amount",@as());
					writer.k("</TotalInsuredValue>\r\n");
				}
				writer.k("<Shipper>\r\n");
				a(writer,ahu);
				a(writer,ahv,"Address");
				writer.k("</Shipper>\r\n");
				writer.k("<Recipient>\r\n");
				a(writer,ahx);
				a(writer,ao,"Address");
				writer.k("</Recipient>\r\n<ShippingChargesPayment>\r\n");
				writer.a("PaymentType",ai(ahw.g()));
				i(writer);
				writer.k("</ShippingChargesPayment>\r\n");
				WriteSpecialServices(writer);
				WriteExpressFreightDetail(writer);
				writer.a("DeliveryInstructions",ap());
				if (au()) {
					writer.a("BlockInsightVisibility",au()?"1":"0");
				}
				if (afw.e()>0) {l(writer);}
				j(writer);
				writer.a("RateRequestTypes",aj(ae()));
				// A MasterTrackingId is sent only for multi-package shipments and only once a0()
				// holds a value. The first package's request goes out without it.
				if (agc.a()>1&&bd(a0())!=0) {
					writer.k("<MasterTrackingId>\r\n");
					writer.a("FormId",v());
					writer.a("TrackingNumber",a0());
					writer.k("</MasterTrackingId>\r\n");
				}
				writer.a("PackageCount",agc.a());
				if (afw.e()>0) {writer.a("PackageDetail","INDIVIDUAL_PACKAGES");}
				this.WritePackageLineItem(writer,packageIndex);
				writer.k("</RequestedShipment>\r\n</ProcessShipmentRequest>");
			}

		#endregion
		#region methods
		/// <summary>
		/// Sends a CreatePickupRequest and returns the PickupConfirmationNumber. A SOAP fault goes
		/// to an, and a reply goes to aa before values are read. Any reply Message is reported
		/// through di, and the Location is kept in pickupLocationId for a later cancel.
		/// </summary>
		public string  c(string carrierCode){
			string confirmationNumber="";
			telronex40eu request=new telronex40eu();
			request.k("<CreatePickupRequest xmlns=\"http://fedex.com/ws/pickup/v2\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
			n(request);
			request.k("<TransactionDetail>\r\n");
			request.a("CustomerTransactionId",agu.e()>0?ar():"test ship");
			request.k("</TransactionDetail>\r\n");
			request.k("<Version>\r\n<ServiceId>disp</ServiceId>\r\n<Major>2</Major>\r\n");
			request.k("<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
			request.k("<OriginDetail>\r\n");
			request.a("UseAccountAddress",useAccountAddress?"1":"0",true);
			// When the account address is used, no PickupLocation is sent; otherwise the shipper
			// contact and address go in.
			if (!useAccountAddress) {
				request.k("<PickupLocation>\r\n");
				a(request,ahu);
				a(request,ahv,"Address");
				request.k("</PickupLocation>\r\n");
			}
			request.a("PackageLocation",ab(packageLocation),true);
			a(request,"ReadyTimestamp");
			request.a("CompanyCloseTime",companyCloseTime.a(),true);
			request.k("</OriginDetail>\r\n");
			request.a("PackageCount",agc.a(),true);
			request.k("<TotalWeight>\r\n");
			request.a("Units",bm(),true);
			request.a("Value",afy.a(),true);
			request.k("</TotalWeight>\r\n");
			request.a("CarrierCode",carrierCode,true);
			request.a("OversizePackageCount","");
			request.a("Remarks",specialInstructions.a());
			request.a("CommodityDescription","");
			// The express-freight block, with dimensions of package 0, truck type and trailer
			// size, is added only when the carrier code compares equal to ajd.
			if (f(carrierCode,ajd)==0) {
				telronex40de package=(telronex40de)agc.d(0);
				request.k("<ExpressFreightDetail>\r\n");
				request.a("Service",ah(agt));
				request.a("BookingNumber",a3());
				request.k("<Dimensions>\r\n");
				request.a("Length",package.x());
				request.a("Width",package.l());
				request.a("Height",package.ae());
				request.a("Units",bc());
				request.k("</Dimensions>\r\n");
				request.a("TruckType",ag(truckType));
				request.a("TrailerSize",u(trailerSize));
				request.k("</ExpressFreightDetail>\r\n");
			}
			request.k("</CreatePickupRequest>");
			ab(request.a());
			if (((telronex40h)this).ap.h("/soapenv:Fault/")) {
				an("/soapenv:Fault/");
			}
			else if (((telronex40h)this).ap.h("/CreatePickupReply/")) {
				aa("/CreatePickupReply/");
			}
			string message=aq("/CreatePickupReply/Message");
			if (!(bd(message)<=0)) {
				di(message);
			}
			pickupLocationId.m(aq("/CreatePickupReply/Location"));
			confirmationNumber=aq("/CreatePickupReply/PickupConfirmationNumber");
			return confirmationNumber;
		}
		/// <summary>
		/// Cancels a pickup using the scheduled date in afs and the Location saved by the create
		/// call, and returns the reply Message text.
		/// </summary>
		public string  a(string carrierCode,string confirmationNumber){
			string message="";
			telronex40eu request=new telronex40eu();
			request.k("<CancelPickupRequest xmlns=\"http://fedex.com/ws/pickup/v2\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
			n(request);
			request.k("<TransactionDetail>\r\n");
			request.a("CustomerTransactionId",agu.e()>0?ar():"test ship");
			request.k("</TransactionDetail>\r\n");
			request.k("<Version>\r\n<ServiceId>disp</ServiceId>\r\n<Major>2</Major>\r\n");
			request.k("<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
			request.a("CarrierCode",carrierCode,true);
			request.a("PickupConfirmationNumber",confirmationNumber,true);
			request.a("ScheduledDate",afs.a(),true);
			request.a("Location",pickupLocationId.a(),true);
			request.a("Remarks","");
			request.k("</CancelPickupRequest>");
			ab(request.a());
			if (((telronex40h)this).ap.h("/soapenv:Fault/")) {
				an("/soapenv:Fault/");
			}
			else if (((telronex40h)this).ap.h("/CancelPickupReply/")) {
				aa("/CancelPickupReply/");
			}
			message=aq("/CancelPickupReply/Message");
			return message;
		}

		/// <summary>
		/// Asks which pickup options exist for the shipper address, then rewrites afs and aft from
		/// the reply timestamp and stores the cutoff and access times.
		/// </summary>
		public void e(string carriers){
			telronex40eu request=new telronex40eu();
			request.k("<PickupAvailabilityRequest xmlns=\"http://fedex.com/ws/pickup/v2\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
			n(request);
			request.k("<TransactionDetail>\r\n");
			request.a("CustomerTransactionId",agu.e()>0?ar():"test disp");
			request.k("</TransactionDetail>\r\n");
			request.k("<Version>\r\n<ServiceId>disp</ServiceId>\r\n<Major>2</Major>\r\n");
			request.k("<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
			a(request,ahv,"PickupAddress");
			string today=System.DateTime.Now.ToString("yyyy-MM-dd");
			// SAME_DAY is chosen when afs is empty by e() or f(today) holds, and afs is then set
			// to today's date; any other stored date gives FUTURE_DAY.
			if (!(afs.e()!=0&&!afs.f(today))) {
				request.a("PickupRequestType","SAME_DAY");
				afs.m(today);
			}
			else {
				request.a("PickupRequestType","FUTURE_DAY");
			}
			request.a("DispatchDate",afs.a());
			request.a("PackageReadyTime",aft.a());
			request.a("CustomerCloseTime",companyCloseTime.a());
			request.a("Carriers",carriers);
			request.k("<ShipmentAttributes>\r\n");
			// Dimensions come from package 0 and are sent only if at least one package exists;
			// weight is sent only when afy is not empty.
			if (!(agc.a()<=0)) {
				telronex40de package=(telronex40de)agc.d(0);
				request.k("<Dimensions>\r\n");
				request.a("Length",package.x());
				request.a("Width",package.l());
				request.a("Height",package.ae());
				request.a("Units",bc());
				request.k("</Dimensions>\r\n");
			}
			if (!(afy.e()<=0)) {
				request.k("<Weight>\r\n");
				request.a("Units",bm(),true);
				request.a("Value",afy.a(),true);
				request.k("</Weight>\r\n");
			}
			request.k("</ShipmentAttributes>\r\n");
			request.k("</PickupAvailabilityRequest>");
			ab(request.a());
			if (((telronex40h)this).ap.h("/soapenv:Fault/")) {
				an("/soapenv:Fault/");
			}
			else if (((telronex40h)this).ap.h("/PickupAvailabilityReply/")) {
				aa("/PickupAvailabilityReply/");
			}
			// The reply RequestTimestamp goes into both afs and aft, and each is then cut at the
			// position of 'T' by its own call. afs uses a(0, index) and aft uses b(index), so the
			// two holders end up with different parts of the one timestamp.
			afs.m(aq("/PickupAvailabilityReply/RequestTimestamp"));
			aft.m(afs.a());
			afs.a(0,afs.b('T'));
			aft.b(aft.b('T'));
			cutoffTime.m(aq("/PickupAvailabilityReply/Options/CutOffTime"));
			accessTime.m(aq("/PickupAvailabilityReply/Options/AccessTime"));
		}
		#endregion

		#region methods
		/// <summary>
		/// COD label images sit at different reply paths for ground and other services. Non-ground
		/// replies also give the COD tracking number, stored through i(string) and readable as
		/// CODTrackingNumber.
		/// </summary>
		private void  ReadPackageResults(int packageIndex){
			telronex40de package=(telronex40de)agc.d(packageIndex);
				if (!((((telronex40gk)this).i&telronex40h.afj)==0)) {
					if (agt==15||agt==16) {
						package.q(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/CodReturnDetail/Label/Parts/Image"));
					}
					else {
						i(aq("/ProcessShipmentReply/CompletedShipmentDetail/CodReturnDetail/CodRoutingDetail/AstraDetails/TrackingId/TrackingNumber"));
						package.q(aq("/ProcessShipmentReply/CompletedShipmentDetail/CompletedPackageDetails/Label/Parts/Image"));
					}
				}
				// Runs for every package, COD or not, passing the package's t() value and its amv
				// field to d.
				d(package.t(),package.amv);
			}
		#endregion
		#region methods
		/// <summary>
		/// Setting names are matched one by one. Reads return the value; writes store it and return
		/// telronex40i0.io. The CODTrackingNumber, CutoffTime and AccessTime names are read-only, and
		/// writes to them are ignored.
		/// </summary>
		protected internal override string dv(telronex40aa setting){
			if (setting.a("RMANumber")) {
				if (setting.b()) {
					return k();
				}
				b(setting.c());
			}
			else if (setting.a("RMAReason")) {
				if (setting.b()) {
					return g();
				}
				j(setting.c());
			}
			else if (setting.a("CODTrackingNumber")) {
				if (setting.b()) {
					return i();
				}
			}
			else if (setting.a("CODRecipientAddress1")) {
				if (setting.b()) {
					return codRecipientAddress1.a();
				}
				codRecipientAddress1.m(setting.c());
			}
			else if (setting.a("CODRecipientAddress2")) {
				if (setting.b()) {
					return codRecipientAddress2.a();
				}
				codRecipientAddress2.m(setting.c());
			}
			else if (setting.a("CODRecipientCity")) {
				if (setting.b()) {
					return codRecipientCity.a();
				}
				codRecipientCity.m(setting.c());
			}
			else if (setting.a("CODRecipientCompany")) {
				if (setting.b()) {
					return codRecipientCompany.a();
				}
				codRecipientCompany.m(setting.c());
			}
			else if (setting.a("CODRecipientCountryCode")) {
				if (setting.b()) {
					return codRecipientCountryCode.a();
				}
				codRecipientCountryCode.m(setting.c());
			}
			else if (setting.a("CODRecipientName")) {
				if (setting.b()) {
					return codRecipientName.a();
				}
				codRecipientName.m(setting.c());
			}
			else if (setting.a("CODRecipientPhone")) {
				if (setting.b()) {
					return codRecipientPhone.a();
				}
				codRecipientPhone.m(setting.c());
			}
			else if (setting.a("CODRecipientState")) {
				if (setting.b()) {
					return codRecipientState.a();
				}
				codRecipientState.m(setting.c());
			}
			else if (setting.a("CODRecipientZipCode")) {
				if (setting.b()) {
					return codRecipientZipCode.a();
				}
				codRecipientZipCode.m(setting.c());
			}
			else if (setting.a("UseAccountAddress")) {
				if (setting.b()) {
					// Concatenating a bool gives "True" or "False", the same spelling the
					// CODRecipientResidential branch returns.
					return ""+useAccountAddress;
				}
				useAccountAddress=setting.h();
			}
			else if (setting.a("CutoffTime")) {
				if (setting.b()) {
					return cutoffTime.a();
				}
			}
			else if (setting.a("AccessTime")) {
				if (setting.b()) {
					return accessTime.a();
				}
			}
			else if (setting.a("SpecialInstructions")) {
				if (setting.b()) {
					return specialInstructions.a();
				}
				// This write reads the value through f() instead of c(), unlike the other string
				// settings.
				specialInstructions.m(setting.f());
			}
			else if (setting.a("CODRecipientResidential")) {
				if (setting.b()) {
					return codRecipientResidential?"True":"False";
				}
				codRecipientResidential=setting.h();
			}
			else {
				return base.dv(setting);
			}
			return telronex40i0.io;
		}

		/// <summary>
		/// Messages go to the notifier only when the telronex40i0 field t is null and an telronex40z owner
		/// was given.
		/// </summary>
		public override void di(string message){
			if (((telronex40i0)this).t==null&&notifier!=null) {
				notifier.a(message);
			}
		}
		#endregion

		#region members
		/// <summary>
		/// Carrier codes passed as carrierCode to the pickup calls; only ajd is compared in code,
		/// to add the express-freight block.
		/// </summary>
		public static string aiy="FDXE";
		public static string aiz="FDXG";
		public static string aja="FXSP";
		public static string ajb="FDXC";
		public static string ajc="FXCC";
		public static string ajd="FXFR";
		#endregion
	}
}
