using System;
using System.ComponentModel;
using System.Collections.Generic;
using nsoftware.core.j2cs;
using nsoftware.core;

namespace nsoftware.InShip {
	/// <summary>
	///   The ServiceDetail type.
	/// </summary>
	[TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
	public class ServiceDetail : ICloneable, IDisposable, IDescriptiveObject {
		/// <summary>
		/// Every member delegates to this inner object; apart from Clone and Dispose there are no
		/// setters, so a ServiceDetail is a read-only view of a quote.
		/// </summary>
		telronex40c7 obj = null;

		/// <summary>
		/// The only constructor is internal and shares the given object, so instances come from the
		/// library rather than from callers.
		/// </summary>
		internal ServiceDetail(telronex40c7 obj) {
			this.obj = obj;
		}

		/// <summary>
		/// Returns the live inner object; list wrappers store this value, so an added ServiceDetail
		/// stays linked to the stored entry.
		/// </summary>
		internal telronex40c7 Unwrap() {
			return obj;
		}

		/// <summary>
		///   Account base charge as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string AccountBaseCharge {
			get {
				return obj.b();
			}

		}
		/// <summary>
		///   Account net charge as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string AccountNetCharge {
			get {
				return obj.ai();
			}

		}
		/// <summary>
		///   Account total discount as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string AccountTotalDiscount {
			get {
				return obj.ak();
			}

		}
		/// <summary>
		///   Account total surcharge as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string AccountTotalSurcharge {
			get {
				return obj.ag();
			}

		}
		/// <summary>
		///   List of currency and weight totals as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string Aggregate {
			get {
				return obj.al();
			}

		}
		/// <summary>
		///   Number of working days required to transit package.
		/// </summary>
		[DefaultValue(0)]
		public int BusinessDays {
			get {
				return obj.am();
			}

		}
		/// <summary>
		///   Provider commitments about timing for delivery.
		/// </summary>
		[DefaultValue("")]
		public string Commitments {
			get {
				return obj.an();
			}

		}
		/// <summary>
		///   The time of day, local to the source ZIP code, when this package
		/// must be dropped off at the facility.
		/// </summary>
		[DefaultValue("")]
		public string CustomerCenterCutoff {
			get {
				return obj.ao();
			}

		}
		/// <summary>
		///   Number of rest days in transit.
		/// </summary>
		[DefaultValue(0)]
		public int DelayDays {
			get {
				return obj.ap();
			}

		}
		/// <summary>
		///   Date on which package will be delivered.
		/// </summary>
		[DefaultValue("")]
		public string DeliveryDate {
			get {
				return obj.c();
			}

		}
		/// <summary>
		///   Delivery day as indicated by the provider.
		/// </summary>
		[DefaultValue("")]
		public string DeliveryDay {
			get {
				return obj.ad();
			}

		}
		/// <summary>
		///   Delivery time as indicated by the provider.
		/// </summary>
		[DefaultValue("")]
		public string DeliveryTime {
			get {
				return obj.ab();
			}

		}
		/// <summary>
		///   The effective NET% Discount.
		/// </summary>
		[DefaultValue("")]
		public string EffectiveNetDiscount {
			get {
				return obj.aq();
			}

		}
		/// <summary>
		///   Description of the shipment guaranteed by the provider.
		/// </summary>
		[DefaultValue("")]
		public string GuaranteedDescription {
			get {
				return obj.d();
			}

		}
		/// <summary>
		///   Number of holidays anticipated to occur during the transit time.
		/// </summary>
		[DefaultValue(0)]
		public int Holidays {
			get {
				return obj.ar();
			}

		}
		/// <summary>
		///   Summary of indemnity coverage.
		/// </summary>
		[DefaultValue("")]
		public string IndemnityCoverage {
			get {
				return obj.n();
			}

		}
		/// <summary>
		///   Comments describing insurance charges.
		/// </summary>
		[DefaultValue("")]
		public string InsuranceComment {
			get {
				return obj.t();
			}

		}
		/// <summary>
		///   Cost of insurance.
		/// </summary>
		[DefaultValue("")]
		public string InsuranceCost {
			get {
				return obj.e();
			}

		}
		/// <summary>
		///   List base charge as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string ListBaseCharge {
			get {
				return obj.q();
			}

		}
		/// <summary>
		///   List net charge as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string ListNetCharge {
			get {
				return obj.z();
			}

		}
		/// <summary>
		///   List total discount as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string ListTotalDiscount {
			get {
				return obj.f();
			}

		}
		/// <summary>
		///   List total surcharge as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string ListTotalSurcharge {
			get {
				return obj.w();
			}

		}
		/// <summary>
		///   Maximum dimensions allowed by rate code as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string MaxDimensions {
			get {
				return obj.at();
			}

		}
		/// <summary>
		///   Maximum weight allowed by rate code as quoted by the provider.
		/// </summary>
		[DefaultValue("")]
		public string MaxWeight {
			get {
				return obj.x();
			}

		}
		/// <summary>
		///   Packaging type that the provider assumed when quoting the rate.
		/// </summary>
		[DefaultValue("")]
		public string PackagingType {
			get {
				return obj.v();
			}

		}
		/// <summary>
		///   Rate description or table name that FedEx requested.
		/// </summary>
		[DefaultValue("")]
		public string RateScale {
			get {
				return obj.s();
			}

		}
		/// <summary>
		///   The UPS Rate Zone.
		/// </summary>
		[DefaultValue("")]
		public string RateZone {
			get {
				return obj.p();
			}

		}
		/// <summary>
		///   Number of rest days in transit.
		/// </summary>
		[DefaultValue(0)]
		public int RestDays {
			get {
				return obj.au();
			}

		}
		/// <summary>
		/// Cast from the inner object's int code, so an unknown code comes back as an unnamed enum
		/// value instead of throwing.
		/// </summary>
		[DefaultValue(ServiceTypes.stUnspecified)]
		public ServiceTypes ServiceType {
			get {
				return (ServiceTypes) obj.ac();
			}

		}
		/// <summary>
		///   The description of the service type.
		/// </summary>
		[DefaultValue("")]
		public string ServiceTypeDescription {
			get {
				return obj.aa();
			}

		}
		/// <summary>
		///   Ship date as specified by the client.
		/// </summary>
		[DefaultValue("")]
		public string ShipDate {
			get {
				return obj.l();
			}

		}
		/// <summary>
		///   Ship time as specified by the client.
		/// </summary>
		[DefaultValue("")]
		public string ShipTime {
			get {
				return obj.h();
			}

		}
		/// <summary>
		///   Summary of the requested signature type.
		/// </summary>
		[DefaultValue("")]
		public string SignatureType {
			get {
				return obj.o();
			}

		}
		/// <summary>
		///   Transit time in transit calendar days.
		/// </summary>
		[DefaultValue("")]
		public string TransitTime {
			get {
				return obj.j();
			}

		}
		/// <summary>
		///   Dispose of this class.
		/// </summary>
		public void Dispose() {
			// Disposes the inner object only when it supports IDisposable; the reference is
			// cleared either way, so any later property read throws NullReferenceException.
			if (obj != null && obj is IDisposable) {
				((IDisposable) obj).Dispose();
			}

			obj = null;
		}
	  /// <summary>
	  /// The copy wraps a cloned inner object and so is detached from the original; throws
	  /// NullReferenceException after Dispose.
	  /// </summary>
	  public object Clone() {
			return new ServiceDetail((telronex40c7) obj.Clone());
		}

		///  <summary>
		///    Gets the Descriptive props from implementing class.
		///  </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps() {
			// Returns an empty array when the inner object does not expose descriptive properties.
			if (obj is IDescriptiveObject)
				return ((IDescriptiveObject)obj).GetDescriptiveProps();
			return new String[0];
		 }
		 ///  <summary>
		 ///    Gets the serialize call from the implementing class.
		 ///  </summary>

		 [EditorBrowsable(EditorBrowsableState.Never)]
		 public bool GetShouldSerialize() {
			// Returns false when the inner object does not expose the interface.
			if (obj is IDescriptiveObject)
				return ((IDescriptiveObject)obj).GetShouldSerialize();
			return false; 
		 }

	}

}
