using System;
using System.ComponentModel;
using nsoftware.core.j2cs;
using nsoftware.core;

namespace nsoftware.InShip {
	/// <summary>
	///   The PackageDetail type.
	/// </summary>
	[TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
	public class PackageDetail : ICloneable, IDisposable, IDescriptiveProps {
		/// <summary>
		/// Every property reads or writes through this wrapped object, so the instance holds no
		/// state of its own; after Dispose it is null and any member access throws
		/// NullReferenceException.
		/// </summary>
		IPackageDetail obj = null;

		

		/// <summary>
		///   Creates a new PackageDetail instance.
		/// </summary>
		public PackageDetail() : base() {
			// The parameterless and convenience constructors all build a fresh inner object; only
			// the internal constructor below shares an existing one.
			obj = new IPackageDetail();
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, string weight) : base() {
			obj = new IPackageDetail(packagingType, weight);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int length, int width, int height) : base() {
			obj = new IPackageDetail(length, width, height);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, int length, int width, int height) : base() {
			obj = new IPackageDetail(packagingType, length, width, height);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, string weight, int length, int width, int height) : base() {
			obj = new IPackageDetail(packagingType, weight, length, width, height);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, string weight, int length, int width, int height, int specialServices, string insuredValue, string CODAmount, int CODType, int signatureType) : base() {
			obj = new IPackageDetail(packagingType, weight, length, width, height, specialServices, insuredValue, CODAmount, CODType, signatureType);
		}




        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(string weight, int length, int width, int height, int specialServices, string insuredValue, string CODAmount, bool dangerousGoodsAccessible, int signatureType) : base() {
			obj = new IPackageDetail(weight, length, width, height, specialServices, insuredValue, CODAmount, dangerousGoodsAccessible, signatureType);
		}





        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(string weight, int length, int width, int height, string description, string reference, int specialServices, string insuredValue, string CODAmount, bool dangerousGoodsAccessible, int signatureType, string shippingLabelFile, string CODFile) : base() {
			obj = new IPackageDetail(weight, length, width, height, description, reference, specialServices, insuredValue, CODAmount, dangerousGoodsAccessible, signatureType, shippingLabelFile, CODFile);
		}





        /// <summary>
        ///   Creates a new PackageDetail instance.
        /// </summary>
        public PackageDetail(int packagingType, string weight, int length, int width, int height, string description, string reference, int specialServices, string insuredValue, string CODAmount, int CODType, int signatureType, string shippingLabelFile, string returnReceiptFile) : base() {
			obj = new IPackageDetail(packagingType, weight, length, width, height, description, reference, specialServices, insuredValue, CODAmount, CODType, signatureType, shippingLabelFile, returnReceiptFile);
		}

		/// <summary>
		/// Wraps an existing inner object without copying it, so changes made through this wrapper
		/// are visible to every other holder of the same inner object, including the list it came
		/// from.
		/// </summary>
		internal PackageDetail(IPackageDetail obj) {
			this.obj = obj;
		}

		/// <summary>
		/// Returns the live inner object, not a copy; list wrappers store this value, so a
		/// PackageDetail added to a list stays linked to the stored entry.
		/// </summary>
		internal IPackageDetail Unwrap() {
			return obj;
		}

		/// <summary>
		///   The base charge.
		/// </summary>
		[DefaultValue("")]
		public string BaseCharge {
			get {
				return obj.GetBaseCharge();
			}

		}
		/// <summary>
		///   COD amount.
		/// </summary>
		[DefaultValue("")]
		public string CODAmount {
			get {
				return obj.GetCODAmount();
			}

			// Each setter turns a CoreException from the inner object into an InShipException, so
			// callers only need to catch the library's own exception type; other exception types
			// pass through unchanged.
			set {
				try {
					obj.SetCODAmount(value);
				} catch (CoreException ex) {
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
				return obj.GetCODFile();
			}

			set {
				try {
					obj.SetCODFile(value);
				} catch (CoreException ex) {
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
				return obj.GetCODLabel();
			}

		}
		/// <summary>
		/// Converted on every read, so repeated reads build a new string each time; use CODLabelB
		/// when the bytes themselves are needed.
		/// </summary>
		public string CODLabel {
			get {
				return ByteString.FromBytes(obj.GetCODLabel());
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
				return (TPCODTypes) obj.GetCODType();
			}

			set {
				try {
					obj.SetCODType((int) value);
				} catch (CoreException ex) {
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
				return obj.GetDangerousGoodsAccessible();
			}

			set {
				try {
					obj.SetDangerousGoodsAccessible(value);
				} catch (CoreException ex) {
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
				return obj.GetDescription();
			}

			set {
				try {
					obj.SetDescription(value);
				} catch (CoreException ex) {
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
				return obj.GetGirth();
			}

			set {
				try {
					obj.SetGirth(value);
				} catch (CoreException ex) {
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
				return obj.GetHeight();
			}

			set {
				try {
					obj.SetHeight(value);
				} catch (CoreException ex) {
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
				return obj.GetId();
			}

			set {
				try {
					obj.SetId(value);
				} catch (CoreException ex) {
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
				return obj.GetInsuredValue();
			}

			set {
				try {
					obj.SetInsuredValue(value);
				} catch (CoreException ex) {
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
				return obj.GetLength();
			}

			set {
				try {
					obj.SetLength(value);
				} catch (CoreException ex) {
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
				return obj.GetNetCharge();
			}

			set {
				try {
					obj.SetNetCharge(value);
				} catch (CoreException ex) {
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
				return (TPackagingTypes) obj.GetPackagingType();
			}

			set {
				try {
					obj.SetPackagingType((int) value);
				} catch (CoreException ex) {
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
				return obj.GetRatingAggregate();
			}

		}
		/// <summary>
		///   Reference information given by the customer.
		/// </summary>
		[DefaultValue("")]
		public string Reference {
			get {
				return obj.GetReference();
			}

			set {
				try {
					obj.SetReference(value);
				} catch (CoreException ex) {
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
				return obj.GetReturnReceipt();
			}

		}
		public string ReturnReceipt {
			get {
				return ByteString.FromBytes(obj.GetReturnReceipt());
			}

		}
		/// <summary>
		///   File name of return receipt.
		/// </summary>
		[DefaultValue("")]
		public string ReturnReceiptFile {
			get {
				return obj.GetReturnReceiptFile();
			}

			set {
				try {
					obj.SetReturnReceiptFile(value);
				} catch (CoreException ex) {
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
				return obj.GetShippingLabel();
			}

		}
		public string ShippingLabel {
			get {
				return ByteString.FromBytes(obj.GetShippingLabel());
			}

		}
		/// <summary>
		///   File name of package shipping label.
		/// </summary>
		[DefaultValue("")]
		public string ShippingLabelFile {
			get {
				return obj.GetShippingLabelFile();
			}

			set {
				try {
					obj.SetShippingLabelFile(value);
				} catch (CoreException ex) {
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
				return (TSignatureTypes) obj.GetSignatureType();
			}

			set {
				try {
					obj.SetSignatureType((int) value);
				} catch (CoreException ex) {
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
				return (TPackages) obj.GetSize();
			}

			set {
				try {
					obj.SetSize((int) value);
				} catch (CoreException ex) {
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
				return obj.GetSpecialServices();
			}

			set {
				try {
					obj.SetSpecialServices(value);
				} catch (CoreException ex) {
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
				return obj.GetTotalDiscount();
			}

		}
		/// <summary>
		///   The total dollar amount of all surcharges on this package.
		/// </summary>
		[DefaultValue("")]
		public string TotalSurcharges {
			get {
				return obj.GetTotalSurcharges();
			}

		}
		/// <summary>
		///   Unique identifier for this package.
		/// </summary>
		[DefaultValue("")]
		public string TrackingNumber {
			get {
				return obj.GetTrackingNumber();
			}

		}
		/// <summary>
		///   Total weight of the package in pounds.
		/// </summary>
		[DefaultValue("0.0")]
		public string Weight {
			get {
				return obj.GetWeight();
			}

			set {
				try {
					obj.SetWeight(value);
				} catch (CoreException ex) {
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
				return obj.GetWidth();
			}

			set {
				try {
					obj.SetWidth(value);
				} catch (CoreException ex) {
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
			return new PackageDetail((IPackageDetail) obj.Clone());
		}

		///  <summary>
		///    Gets the Descriptive props from implementing class.
		///  </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps() {
			// Falls back to an empty array when the inner object does not expose descriptive
			// properties.
			if (obj is IDescriptiveProps)
				return ((IDescriptiveProps)obj).GetDescriptiveProps();
			return new String[0];
		 }
		 ///  <summary>
		 ///    Gets the serialize call from the implementing class.
		 ///  </summary>

		 [EditorBrowsable(EditorBrowsableState.Never)]
		 public bool GetShouldSerialize() {
			// Falls back to false, meaning nothing to serialize, when the inner object does not
			// expose the interface.
			if (obj is IDescriptiveProps)
				return ((IDescriptiveProps)obj).GetShouldSerialize();
			return false; 
		 }

	}

}
