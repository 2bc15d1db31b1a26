using System;
using System.ComponentModel;
using nsoftware.core.j2cs;
using nsoftware.core;

namespace nsoftware.InShip {
	/// <summary>
	///   The PackageDetail type.
	/// </summary>
	[TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
	public class PackageDetail : ICloneable, IDisposable, IDescriptiveObject {
		/// <summary>
		/// Every property reads or writes through this wrapped object, so the instance holds no
		/// state of its own; after Dispose it is null and any member access throws
		/// NullReferenceException.
		/// </summary>
		telronex40de obj = null;

		

		/// <summary>
		///   Creates a new PackageDetail instance.
		/// </summary>
		public PackageDetail() : base() {
			// The parameterless and convenience constructors all build a fresh inner object; only
			// the internal constructor below shares an existing one.
			obj = new telronex40de();
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, string weight) : base() {
			obj = new telronex40de(packagingType, weight);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int length, int width, int height) : base() {
			obj = new telronex40de(length, width, height);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, int length, int width, int height) : base() {
			obj = new telronex40de(packagingType, length, width, height);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, string weight, int length, int width, int height) : base() {
			obj = new telronex40de(packagingType, weight, length, width, height);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, string weight, int length, int width, int height, int specialServices, string insuredValue, string CODAmount, int CODType, int signatureType) : base() {
			obj = new telronex40de(packagingType, weight, length, width, height, specialServices, insuredValue, CODAmount, CODType, signatureType);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(string weight, int length, int width, int height, int specialServices, string insuredValue, string CODAmount, bool dangerousGoodsAccessible, int signatureType) : base() {
			obj = new telronex40de(weight, length, width, height, specialServices, insuredValue, CODAmount, dangerousGoodsAccessible, signatureType);
		}





        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(string weight, int length, int width, int height, string description, string reference, int specialServices, string insuredValue, string CODAmount, bool dangerousGoodsAccessible, int signatureType, string shippingLabelFile, string CODFile) : base() {
			obj = new telronex40de(weight, length, width, height, description, reference, specialServices, insuredValue, CODAmount, dangerousGoodsAccessible, signatureType, shippingLabelFile, CODFile);
		}





        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, string weight, int length, int width, int height, string description, string reference, int specialServices, string insuredValue, string CODAmount, int CODType, int signatureType, string shippingLabelFile, string returnReceiptFile) : base() {
			obj = new telronex40de(packagingType, weight, length, width, height, description, reference, specialServices, insuredValue, CODAmount, CODType, signatureType, shippingLabelFile, returnReceiptFile);
		}

		/// <summary>
		/// Wraps an existing inner object without copying it, so changes made through this wrapper
		/// are visible to every other holder of the same inner object, including the list it came
		/// from.
		/// </summary>
		internal PackageDetail(telronex40de obj) {
			this.obj = obj;
		}

		/// <summary>
		/// Returns the live inner object, not a copy; list wrappers store this value, so a
		/// PackageDetail added to a list stays linked to the stored entry.
		/// </summary>
		internal telronex40de Unwrap() {
			return obj;
		}

		/// <summary>
		///   The base charge.
		/// </summary>
		[DefaultValue("")]
		public string BaseCharge {
			get {
				return obj.y();
			}

		}
		/// <summary>
		///   COD amount.
		/// </summary>
		[DefaultValue("")]
		public string CODAmount {
			get {
				return obj.z();
			}

			// Each setter turns a telronex40eh from the inner object into an InShipException, so
			// callers only need to catch the library's own exception type; other exception types
			// pass through unchanged.
			set {
				try {
					obj.k(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   COD label file.
		/// </summary>
		[DefaultValue("")]
		public string CODFile {
			get {
				return obj.t();
			}

			set {
				try {
					obj.v(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		/// Raw bytes of the COD label as the inner object holds them; CODLabel below gives the same
		/// data converted to a string.
		/// </summary>
		public byte[] CODLabelB {
			get {
				return obj.ah();
			}

		}
		/// <summary>
		/// Converted on every read, so repeated reads build a new string each time; use CODLabelB
		/// when the bytes themselves are needed.
		/// </summary>
		public string CODLabel {
			get {
				return telronex40f.a(obj.ah());
			}

		}
		/// <summary>
		///   The COD payment method.
		/// </summary>
		[DefaultValue(TPCODTypes.codtpAnyCheck)]
		public TPCODTypes CODType {
			// A code the enum does not name still casts without error and comes back as an unnamed
			// enum value.
			get {
				return (TPCODTypes) obj.q();
			}

			set {
				try {
					obj.q((int) value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   An indication of whether the item contains dangerous goods
		/// </summary>
		[DefaultValue(false)]
		public bool DangerousGoodsAccessible {
			get {
				return obj.m();
			}

			set {
				try {
					obj.a(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   General description
		/// </summary>
		[DefaultValue("")]
		public string Description {
			get {
				return obj.w();
			}

			set {
				try {
					obj.s(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   Girth of package.
		/// </summary>
		[DefaultValue(0)]
		public int Girth {
			get {
				return obj.v();
			}

			set {
				try {
					obj.e(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   Height of package in inches.
		/// </summary>
		[DefaultValue(0)]
		public int Height {
			get {
				return obj.ae();
			}

			set {
				try {
					obj.b(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   Field for client's internal use.
		/// </summary>
		[DefaultValue("")]
		public string Id {
			get {
				return obj.f();
			}

			set {
				try {
					obj.n(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   The insured value.
		/// </summary>
		[DefaultValue("")]
		public string InsuredValue {
			get {
				return obj.j();
			}

			set {
				try {
					obj.p(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   Length of package.
		/// </summary>
		[DefaultValue(0)]
		public int Length {
			get {
				return obj.x();
			}

			set {
				try {
					obj.g(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   The dollar amount for this package.
		/// </summary>
		[DefaultValue("")]
		public string NetCharge {
			get {
				return obj.e();
			}

			set {
				try {
					obj.o(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   For express packages, the packaging type as defined by FedEx.
		/// </summary>
		[DefaultValue(TPackagingTypes.ptNone)]
		public TPackagingTypes PackagingType {
			get {
				return (TPackagingTypes) obj.n();
			}

			set {
				try {
					obj.c((int) value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   A comment describing the freight calculations.
		/// </summary>
		[DefaultValue("")]
		public string RatingAggregate {
			get {
				return obj.c();
			}

		}
		/// <summary>
		///   Reference information given by the customer.
		/// </summary>
		[DefaultValue("")]
		public string Reference {
			get {
				return obj.d();
			}

			set {
				try {
					obj.c(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		/// Raw return receipt bytes; ReturnReceipt below converts the same data to a string on each
		/// read.
		/// </summary>
		public byte[] ReturnReceiptB {
			get {
				return obj.ai();
			}

		}
		public string ReturnReceipt {
			get {
				return telronex40f.a(obj.ai());
			}

		}
		/// <summary>
		///   File name of return receipt.
		/// </summary>
		[DefaultValue("")]
		public string ReturnReceiptFile {
			get {
				return obj.r();
			}

			set {
				try {
					obj.r(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		/// Raw shipping label bytes; ShippingLabel below converts the same data to a string on each
		/// read.
		/// </summary>
		public byte[] ShippingLabelB {
			get {
				return obj.ag();
			}

		}
		public string ShippingLabel {
			get {
				return telronex40f.a(obj.ag());
			}

		}
		/// <summary>
		///   File name of package shipping label.
		/// </summary>
		[DefaultValue("")]
		public string ShippingLabelFile {
			get {
				return obj.g();
			}

			set {
				try {
					obj.l(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   The signature type.
		/// </summary>
		[DefaultValue(TSignatureTypes.stServiceDefault)]
		public TSignatureTypes SignatureType {
			get {
				return (TSignatureTypes) obj.a();
			}

			set {
				try {
					obj.f((int) value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   Size of package.
		/// </summary>
		[DefaultValue(TPackages.psRegular)]
		public TPackages Size {
			get {
				return (TPackages) obj.b();
			}

			set {
				try {
					obj.d((int) value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   Special services.
		/// </summary>
		[DefaultValue(0)]
		public long SpecialServices {
			get {
				return obj.h();
			}

			set {
				try {
					obj.a(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   The total discount.
		/// </summary>
		[DefaultValue("")]
		public string TotalDiscount {
			get {
				return obj.ab();
			}

		}
		/// <summary>
		///   The total dollar amount of all surcharges on this package.
		/// </summary>
		[DefaultValue("")]
		public string TotalSurcharges {
			get {
				return obj.ad();
			}

		}
		/// <summary>
		///   Unique identifier for this package.
		/// </summary>
		[DefaultValue("")]
		public string TrackingNumber {
			get {
				return obj.aa();
			}

		}
		/// <summary>
		///   Total weight of the package in pounds.
		/// </summary>
		[DefaultValue("0.0")]
		public string Weight {
			get {
				return obj.p();
			}

			set {
				try {
					obj.t(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   Width of Package in inches.
		/// </summary>
		[DefaultValue(0)]
		public int Width {
			get {
				return obj.l();
			}

			set {
				try {
					obj.h(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}

		}
		/// <summary>
		///   Dispose of this class.
		/// </summary>
		public void Dispose() {
			// Only disposes the inner object when it supports IDisposable; the reference is
			// cleared either way, so calling Dispose twice is harmless.
			if (obj != null && obj is IDisposable) {
				((IDisposable) obj).Dispose();
			}

			obj = null;
		}
	  /// <summary>
	  /// Deep enough to detach from the list: the copy wraps a cloned inner object, so edits to it
	  /// do not reach the original. Throws NullReferenceException after Dispose.
	  /// </summary>
	  public object Clone() {
			return new PackageDetail((telronex40de) obj.Clone());
		}

		///  <summary>
		///    Gets the Descriptive props from implementing class.
		///  </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps() {
			// Falls back to an empty array when the inner object does not expose descriptive
			// properties.
			if (obj is IDescriptiveObject)
				return ((IDescriptiveObject)obj).GetDescriptiveProps();
			return new String[0];
		 }
		 ///  <summary>
		 ///    Gets the serialize call from the implementing class.
		 ///  </summary>

		 [EditorBrowsable(EditorBrowsableState.Never)]
		 public bool GetShouldSerialize() {
			// Falls back to false, meaning nothing to serialize, when the inner object does not
			// expose the interface.
			if (obj is IDescriptiveObject)
				return ((IDescriptiveObject)obj).GetShouldSerialize();
			return false; 
		 }

	}

}
