/*
 * Wraps an inner engine held in obj as a designer-aware component. Every property and each of the
 * three methods forwards to obj, and obj's telronex40eh failures are rethrown as
 * InShipEztrackException. The constructor builds obj, pushes default values into it, then settles
 * licensing, either from a runtime key or through LicenseManager with EztrackExtraValues as the
 * provider. The public methods repeat the key step once if it has not yet passed. Callbacks from
 * obj arrive through explicit interface methods that raise the public events, optionally
 * marshalled onto the InvokeThrough control's thread.
 */
using System; 
using System.ComponentModel;
using System.Drawing.Design; 
using System.Windows.Forms; 

using nsoftware.InShip;
using nsoftware.core;

namespace nsoftware.InShip {
	/// <summary>
	/// Declaring OnSSLStatus as the default event makes the forms designer wire that event when the
	/// component is double-clicked. The LicenseProvider attribute makes
	/// LicenseManager.Validate(typeof(Eztrack), ...) consult EztrackExtraValues.GetLicense.
	/// </summary>
	[DefaultEvent("OnSSLStatus")]
	[LicenseProviderAttribute(typeof(EztrackExtraValues))]
	public class Eztrack : System.ComponentModel.Component
		, telronex40h2
	{
		/// <summary>
		/// Inner object that every property getter, setter and method delegates to. It is created
		/// in the constructor with this component passed twice, and disposed in MyDispose.
		/// </summary>
		internal telronex40hv obj;

		/// <summary>
		/// License returned by LicenseManager.Validate when no runtime key was supplied. It is kept
		/// only so MyDispose can release it.
		/// </summary>
		private System.ComponentModel.License lob;

		private static object GetHttpContextBase() {
			return null;
		}

		/// <summary>
		/// Any exception from the lookup is turned into null, so the constructor only has to test
		/// for null.
		/// </summary>
		private static System.Object GetHttpContext()
		{
			try {
				return GetHttpContextBase();
			}
			catch {
				return null;
			}
		}

		


		/// <summary>
		/// The convenience constructors all chain to the two-argument constructor, passing null for
		/// whichever of container and runtime key they lack.
		/// </summary>
		public Eztrack() 
			: this(null, null) { }

		public Eztrack(System.String rtk) 
			: this(null, rtk) { }

		public Eztrack(System.ComponentModel.IContainer container) 
			: this(container, null) { }

		/// <summary>
		/// Runtime license key, either passed to the constructor, set through RuntimeLicense, or
		/// filled lazily by the RuntimeLicense getter.
		/// </summary>
		private System.String rtk;

        /// <summary>
        /// Becomes true once a key check has run. Config, Reset and TrackShipment test it so their
        /// key call happens at most once per instance.
        /// </summary>
        private Boolean rtk_pass = false;

		private static readonly object licenseManagerLock = new object();              
	
		/// <summary>
		/// Order matters: the component joins the container first, then obj is created and seeded,
		/// and only then is licensing handled, so a licensing failure still leaves obj constructed
		/// for Dispose to release.
		/// </summary>
		public Eztrack(System.ComponentModel.IContainer container, System.String rtk) {
			if (container != null)
				container.Add(this);

			try {
				// The calls below are the same inner setters used by IdentifierType, PackageIndex,
				// Provider, ShipDateEnd, ShipDateStart, ShipperAccountNumber and Timeout. They
				// seed 0, 0, 0, "", "", "" and 60, matching those properties' DefaultValue
				// attributes.
				obj = new telronex40hv(this, this);

	            this.obj.e(0);
                this.obj.f(0);
                this.obj.g(0);
                this.obj.c("");
                this.obj.b("");
                this.obj.a("");
                this.obj.b0(60);
            }
            #pragma warning disable 168
            catch (telronex40eh e) { }
            #pragma warning restore 168
						
	
			
			// When telronex40i0.a() reports true, no key is needed and the flag is set straight
			// away.
			if (telronex40i0.a()) {
                rtk_pass = true;
            }
            else if (null != rtk) {
				// A supplied key is stored before being checked, so RuntimeLicense later returns
				// it unchanged instead of deriving one.
				this.rtk = rtk; 
                telronex40g5.a(13, typeof(Eztrack), rtk);
                rtk_pass = true;
             }
             else if (null != GetHttpContext() && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
				lock(typeof(LicenseManager)) {
					LicenseContext saveContext = LicenseManager.CurrentContext;
					try {
						LicenseManager.CurrentContext = new telronex40ei();
						LicenseManager.LockContext(licenseManagerLock);             
                        LicenseManager.Validate(typeof(Eztrack), this);
					} catch (System.Exception) {
					} finally {
						LicenseManager.UnlockContext(licenseManagerLock);
						LicenseManager.CurrentContext = saveContext;
					}
				}
			 }
			 else {
				// Without a key, validation goes through LicenseManager and EztrackExtraValues.
				// The returned license is held in lob until disposal.
				lob = LicenseManager.Validate(typeof(Eztrack), this);
			 }
		}

        /// <summary>
        /// lob is set to null after disposal so a repeated call skips it. obj is not nulled, so it
        /// receives Dispose again on a second call.
        /// </summary>
        private void MyDispose() {
			if (lob != null) {
				lob.Dispose();
				lob = null;
			}

			if (obj != null) 
				obj.Dispose();
		}

		[Category("EzTrack")]
        [Description("Runtime license key (derived automatically from the development license).")]
        [DefaultValue("")]
		[Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public string RuntimeLicense {
            // A non-empty cached key short-circuits. Otherwise one is derived and cached, and any
            // exception during derivation is swallowed, leaving the result "".
            get {
                if (null != rtk && rtk.Length > 0) return rtk; 
                try {
                    int len = 0;
                    rtk = telronex40g5.a(13, typeof(Eztrack), ref len);
                } catch (System.Exception) {
                }
                return null == rtk ? "" : rtk;
            }

            // Null and "" leave the key unchanged. "-" first passes the length test and is stored,
            // then the second test sets rtk to null, so the next get derives a fresh key.
            set
            { if (null != value && value.Length > 0) this.rtk = value; if (value == "-") this.rtk = null; }
		}

		/// <summary>
		/// MyDispose runs inside try so base.Dispose still runs if releasing the license or obj
		/// throws.
		/// </summary>
		protected override void Dispose(System.Boolean disposing) {
			try {
				MyDispose();
			} finally {
				base.Dispose(disposing);
			}
		}


		[Editor(typeof(AboutEztrackTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[DefaultValue("Shipping Integrator V4 - www.nsoftware.example")]
		[Description("Information about the component. Click to visit the product web page.")]
		[ParenthesizePropertyName(true)]
		public string About {
			// The setter discards every value, so the property always reads back the same fixed
			// build text.
			get { return "Shipping Integrator V4 [Build 4335]"; }
			set {}
		}


		#region Events

		public delegate void OnErrorHandler(object sender, EztrackErrorEventArgs e);

		public delegate void OnNotificationHandler(object sender, EztrackNotificationEventArgs e);

		public delegate void OnSSLServerAuthenticationHandler(object sender, EztrackSSLServerAuthenticationEventArgs e);

		public delegate void OnSSLStatusHandler(object sender, EztrackSSLStatusEventArgs e);

		[Description("Information about errors during data delivery.")]		
		public event OnErrorHandler OnError;	

		[Description("Notification returned by the server upon successful request (if applicable).")]		
		public event OnNotificationHandler OnNotification;	
        
		[Description("Fired after the server presents its certificate to the client.")]		
		public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;	

		[Description("Shows the progress of the secure connection.")]		
		public event OnSSLStatusHandler OnSSLStatus;	
        #endregion
       
		/// <summary>
		/// Control used to marshal event calls. Null, or a control already on the calling thread,
		/// means handlers run directly on whatever thread obj raises them from.
		/// </summary>
		private Control invoker = null;

		[DefaultValue(null),
		 Description("If set to a valid Control, all event calls are synchronized through it."),Browsable(true)]
		public Control InvokeThrough
		{
			get { return this.invoker; }
			set { this.invoker = value; }
		}
	
		#region SyncRoot

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		 Browsable(false),
		 Description("Gets or sets an object that can be used to synchronize access to this component.")]
		public Object SyncRoot {
      // Both accessors pass straight through to obj. The component keeps no synchronisation object
      // of its own.
      get { return obj.et(); }
      set { obj.f(value); }
		}
		#endregion

		/// <summary>
		/// Raises OnError for an error reported by obj. If the handler throws, the exception is
		/// wrapped with code -1 and handed back to obj via d, but it is not raised through OnError
		/// again, so a failing error handler cannot fire itself.
		/// </summary>
		void telronex40h2.h(int errorCode, string description)
		{
			if (OnError != null) {
				EztrackErrorEventArgs en = new EztrackErrorEventArgs();
		
				en._ErrorCode = errorCode;
				en._Description = description;
		
				try {
					// In the marshalled path, BeginInvoke queues the handler on the control's
					// thread. The loop then polls every 10 units through telronex40h3.a until it
					// completes, so the caller still sees a synchronous call. EndInvoke rethrows
					// any handler exception into the catch below.
					if (this.invoker != null && this.invoker.InvokeRequired) {
                        lock (this) {
                            IAsyncResult ar = this.invoker.BeginInvoke(OnError, new object[] { this, en });
                            while (!ar.IsCompleted) { telronex40h3.a(this, 10); };
                            this.invoker.EndInvoke(ar);
                        }
					}
					else { OnError(this, en); }
				}
				catch (Exception ex) {
					telronex40eh eex = new telronex40eh(ex, -1, "External application error: " + ex.Message);
					((telronex40i0)obj).d(eex);
				}
			}
		}

		/// <summary>
		/// Same firing pattern as the error callback. A handler exception is additionally reported
		/// through OnError, which is called directly on the current thread rather than through
		/// invoker, before being handed to obj.
		/// </summary>
		private void FireNotification(string message)
		{
			if (OnNotification != null) {
				EztrackNotificationEventArgs en = new EztrackNotificationEventArgs();
		
				en._Message = message;
		
				try {
					if (this.invoker != null && this.invoker.InvokeRequired) {
                        lock (this) {
                            IAsyncResult ar = this.invoker.BeginInvoke(OnNotification, new object[] { this, en });
                            while (!ar.IsCompleted) { telronex40h3.a(this, 10); };
                            this.invoker.EndInvoke(ar);
                        }
					}
					else { OnNotification(this, en); }
				}
				catch (Exception ex) {
					telronex40eh eex = new telronex40eh(ex, -1, "External application error: " + ex.Message);
					if (OnError != null) {
						EztrackErrorEventArgs ee = new EztrackErrorEventArgs();
						ee._ErrorCode = eex.a();
						ee._Description = eex.b();
						OnError(this, ee);
					}
					((telronex40i0)obj).d(eex);
				}
			}
		}

		/// <summary>
		/// accept is a one-element array used as an in/out flag. Its incoming value seeds
		/// en.Accept, and whatever the handler leaves there is copied back for obj to read.
		/// </summary>
		void telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept)
		{
			
			if (OnSSLServerAuthentication != null) {
				EztrackSSLServerAuthenticationEventArgs en = new EztrackSSLServerAuthenticationEventArgs();
		
				en._CertEncodedB = certEncoded;
				en._CertSubject = certSubject;
				en._CertIssuer = certIssuer;
				en._Status = status;
				en._Accept = accept[0];
		
				try {
					if (this.invoker != null && this.invoker.InvokeRequired) {
						lock (this) {
							IAsyncResult ar = this.invoker.BeginInvoke(OnSSLServerAuthentication, new object[] { this, en });
							while (!ar.IsCompleted) { telronex40h3.a(this, 10); };
							this.invoker.EndInvoke(ar);
						}
					}
					else { OnSSLServerAuthentication(this, en); }
				}
				catch (Exception ex) {
					telronex40eh eex = new telronex40eh(ex, -1, "External application error: " + ex.Message);
					if (OnError != null) {
						EztrackErrorEventArgs ee = new EztrackErrorEventArgs();
						ee._ErrorCode = eex.a();
						ee._Description = eex.b();
						OnError(this, ee);
					}
					((telronex40i0)obj).d(eex);
				}
				// The copy-back runs even when the handler threw. For example, accept[0] false, a
				// handler sets Accept true and then throws: the error is reported, and accept[0]
				// still becomes true. With no handler attached, accept[0] is left untouched.
				accept[0] = en._Accept;
			}
		}

		/// <summary>
		/// Forwards a status message from obj to OnSSLStatus, with the same marshalling and error
		/// reporting as the other callbacks.
		/// </summary>
		void telronex40bj.b2(string message)
		{
			if (OnSSLStatus != null) {
				EztrackSSLStatusEventArgs en = new EztrackSSLStatusEventArgs();
		
				en._Message = message;
		
				try {
					if (this.invoker != null && this.invoker.InvokeRequired) {
                        lock (this) {
                            IAsyncResult ar = this.invoker.BeginInvoke(OnSSLStatus, new object[] { this, en });
                            while (!ar.IsCompleted) { telronex40h3.a(this, 10); };
                            this.invoker.EndInvoke(ar);
                        }
					}
					else { OnSSLStatus(this, en); }
				}
				catch (Exception ex) {
					telronex40eh eex = new telronex40eh(ex, -1, "External application error: " + ex.Message);
					if (OnError != null) {
						EztrackErrorEventArgs ee = new EztrackErrorEventArgs();
						ee._ErrorCode = eex.a();
						ee._Description = eex.b();
						OnError(this, ee);
					}
					((telronex40i0)obj).d(eex);
				}
			}
		}

		#region Propertys
				#region Account
		[Category("EzTrack")]
		[Description("Login information for the specified Provider.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		public EzAccount Account {
      // Each read wraps the inner value in a new EzAccount, so two reads give different wrapper
      // objects over the same inner data. It returns null when obj has no account.
      get { telronex40cj tmp = obj.k(); return (tmp == null) ? null : new EzAccount(tmp); }
      set {
         try {
            // A null value is passed through as null. Otherwise the wrapper's inner object is
            // handed over via Unwrap.
            this.obj.a(value != null ? value.Unwrap() : null);
         }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
      }
		}
	    /// <summary>
	    /// Follows the ComponentModel ShouldSerialize naming convention. The designer writes
	    /// Account into generated code only when it is non-null.
	    /// </summary>
	    [EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeAccount() {
			return (this.Account != null);
		}

		#endregion
		#region Firewall
		[Category("EzTrack")]
		[Description("A set of properties related to firewall access.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		public Firewall Firewall {
	      // Same wrapping pattern as Account: a fresh Firewall per read, or null.
	      get { telronex40ga tmp = obj.s(); return (tmp == null) ? null : new Firewall(tmp); }
	      set {
	         try {
	            this.obj.a(value != null ? value.Unwrap() : null);
	         }
	         #pragma warning disable 168
	         catch (telronex40eh e) { throw new InShipEztrackException(e); }
	         #pragma warning restore 168
	      }
		}
	    [EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall() {
			return (this.Firewall != null);
		}

		#endregion
		#region Proxy
		[Category("EzTrack")]
		[Description("A set of properties related to proxy access.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		public Proxy Proxy {
	      // A fresh Proxy wrapper per read, or null when obj returns none.
	      get { telronex40ea tmp = obj.g(); return (tmp == null) ? null : new Proxy(tmp); }
	      set {
	         try {
	            this.obj.a(value != null ? value.Unwrap() : null);
	         }
	         #pragma warning disable 168
	         catch (telronex40eh e) { throw new InShipEztrackException(e); }
	         #pragma warning restore 168
	      }
		}
	    [EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy() {
			return (this.Proxy != null);
		}

		#endregion
		#region RecipientAddress
		[Category("EzTrack")]
		[Description("Identifies the recipient's address  to which the shipment is destined.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		public AddressDetail RecipientAddress {
      // A fresh AddressDetail per read over the inner address, or null.
      get {
				telronex40at tmp = obj.o();
				return (tmp == null) ? null : new AddressDetail(tmp);
      }
      set {
         try {
            this.obj.a(value != null ? value.Unwrap() : null);
         }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
      }
		}
	    [EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientAddress() {
			return (this.RecipientAddress != null);
		}

		#endregion
		#region SenderAddress
		[Category("EzTrack")]
		[Description("Identifies the sender's address from which the shipment is originating.")]
		[Browsable(true)]
		[ReadOnly(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AddressDetail SenderAddress {
      // Read-only here. Callers change the sender address through members of the returned
      // AddressDetail rather than by assigning a new object.
      get {
				telronex40at tmp = obj.e();
				return (tmp == null) ? null : new AddressDetail(tmp);
      }
		}
	    [EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderAddress() {
			// Always false, so the read-only sender address is never written into designer code.
			return false;
		}

		#endregion
		#region SSLAcceptServerCert

		[Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
		[Category("EzTrack")]
		[Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		public Certificate SSLAcceptServerCert {
      // Setting this routes the Certificate's inner object to obj through the same a(...) overload
      // family used by the other object properties.
      get { telronex40a5 tmp = obj.r(); return (tmp == null) ? null : new Certificate(tmp); }
      set {
         try {
            this.obj.a(value != null ? value.Unwrap() : null);
         }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
      }
		}
	    [EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert() {
			return (this.SSLAcceptServerCert != null);
		}

		#endregion
		#region SSLCert

		[Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
		[Category("EzTrack")]
		[Description("The certificate to be used during SSL negotiation.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		public Certificate SSLCert {
      get { telronex40a5 tmp = obj.m(); return (tmp == null) ? null : new Certificate(tmp); }
      set {
         try {
            // Unlike SSLAcceptServerCert, this setter uses obj.b, so the two certificate
            // properties reach different inner slots.
            this.obj.b(value != null ? value.Unwrap() : null);
         }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
      }
		}
	    [EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert() {
			return (this.SSLCert != null);
		}

		#endregion
		#region SSLServerCert

		[Category("EzTrack")]
		[Description("The server certificate for the last established connection.")]
		[Browsable(true)]
		[ReadOnly(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Certificate SSLServerCert {
      // Reflects whatever obj last recorded. There is no setter, and ShouldSerializeSSLServerCert
      // keeps it out of designer code.
      get { telronex40a5 tmp = obj.v(); return (tmp == null) ? null : new Certificate(tmp); }
		}
	    [EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert() {
			return false;
		}

		#endregion
		#region TrackEvents
		[Category("EzTrack")]
		[Description("Collection of tracking details for all scanning events that occur during the shipping process of the package at PackageIndex.")]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public TrackDetailList TrackEvents {
			// Builds a new TrackDetailList over obj.q() on every read. Callers that iterate
			// repeatedly should hold on to one instance.
			get { return new TrackDetailList(obj.q(), true); }
		}

		#endregion
		#region IdentifierType
		[DefaultValue(EztrackIdentifierTypes.itFedExTrackingNumberOrDoorTag)]
		[Category("EzTrack")]
		[Description("Type of shipment identifier by which the shipment is to be tracked.")]
		[Browsable(true)]
		public EztrackIdentifierTypes IdentifierType {
			get {
        // The inner integer is cast straight to the enum, so a value with no named member comes
        // back as an unnamed enum value rather than failing.
        return (EztrackIdentifierTypes)obj.f();
			}
			set {
				// The enum goes in as its integer value. Rejection by obj surfaces as
				// InShipEztrackException.
				try { obj.e((System.Int32)value); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
			}
		}
	
		#endregion
		#region PackageCount
		[ReadOnly(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue(0)]
		[Category("EzTrack")]
		[Description("The number of packages returned for a given tracking number or any other shipment identifier.")]
		[Browsable(true)]
		public int PackageCount {
      // Read-only count taken from obj. Per the Description attributes, the Package* properties
      // below describe the package selected by PackageIndex.
      get { return obj.i(); }
		}
		#endregion
		#region PackageIndex
		[DefaultValue(0)]
		[Category("EzTrack")]
		[Description("The package index in a shipment being tracked.")]
		[Browsable(true)]
		public int PackageIndex {
			get {
        return obj.h();
			}
			set {
				// Range checking, if any, happens inside obj. A rejected index surfaces as
				// InShipEztrackException.
				try { obj.f(value); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
			}
		}
	
		#endregion
		#region PackageReferences
		[ReadOnly(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Category("EzTrack")]
		[DefaultValue("")]
		[Description("References (other than tracking number) assigned to the package at PackageIndex by either  shipper or customer.")]
		[Browsable(true)]
		public string PackageReferences {
      get { return obj.j(); }
		}
		#endregion
		#region PackageSignedBy
		[ReadOnly(true)]
		[DefaultValue("")]
		[Category("EzTrack")]
		[Description("Signature of person who signed for package at PackageIndex.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(true)]
		public string PackageSignedBy {
      get { return obj.n(); }
		}
		#endregion
		#region PackageTrackingNumber
		[ReadOnly(true)]
		[DefaultValue("")]
		[Category("EzTrack")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Package\'s tracking number corresponding to the PackageIndex.")]
		[Browsable(true)]
		public string PackageTrackingNumber {
      get { return obj.p(); }
		}
		#endregion
		#region PackageWeight
		[ReadOnly(true)]
		[DefaultValue("")]
		[Category("EzTrack")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Weight of the package at PackageIndex.")]
		[Browsable(true)]
		public string PackageWeight {
      get { return obj.c(); }
		}
		#endregion
		#region Provider
		[DefaultValue(EztrackProviders.pFedEx)]
		[Category("EzTrack")]
		[Description("Which provider to use.")]
		[Browsable(true)]
		public EztrackProviders Provider {
			get {
        // Cast from obj's integer, mirroring IdentifierType.
        return (EztrackProviders)obj.b();
			}
			set {
				try { obj.g((System.Int32)value); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
			}
		}
	
		#endregion
		#region ShipDate
		[Browsable(false)]
		[Category("EzTrack")]
		[ReadOnly(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("The date on which the package was tendered.")]
		[DefaultValue("")]
		public string ShipDate {
      get { return obj.a(); }
		}
		#endregion
		#region ShipDateEnd
		[DefaultValue("")]
		[Category("EzTrack")]
		[Description("End of ship date range used to narrow search.")]
		[Browsable(true)]
		public string ShipDateEnd {
			get {
        return obj.d();
			}
			set {
				// The string is passed to obj unparsed. Any format check is obj's, and a rejection
				// surfaces as InShipEztrackException.
				try { obj.c(value); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
			}
		}
	
		#endregion
		#region ShipDateStart
		[DefaultValue("")]
		[Category("EzTrack")]
		[Description("Start of ship date range used to narrow search.")]
		[Browsable(true)]
		public string ShipDateStart {
			get {
        return obj.l();
			}
			set {
				// Paired with ShipDateEnd. Both are plain strings handed to obj as given.
				try { obj.b(value); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
			}
		}
	
		#endregion
		#region ShipperAccountNumber
		[DefaultValue("")]
		[Category("EzTrack")]
		[Description("Account number associated with shipment.")]
		[Browsable(true)]
		public string ShipperAccountNumber {
			get {
        return obj.w();
			}
			set {
				try { obj.a(value); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
			}
		}
	
		#endregion
		#region Timeout
		[DefaultValue(60)]
		[Category("EzTrack")]
		[Description("A timeout for the component.")]
		[Browsable(true)]
		public int Timeout {
			get {
        return obj.ei();
			}
			set {
				// Seeded to 60 by the constructor, matching DefaultValue(60).
				try { obj.b0(value); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
			}
		}
	
		#endregion
		#region TotalWeight
		[Category("EzTrack")]
		[Description("Total shipment weight.")]
		[ReadOnly(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Browsable(true)]
		public string TotalWeight {
      get { return obj.u(); }
		}
		#endregion


		#endregion

		#region Methods

		/// <summary>
		/// The key check runs with whatever rtk holds, possibly null, then the flag is set so later
		/// calls skip it. "NodeID" (exact, case-sensitive match) is answered locally by
		/// telronex40v.a(). Every other string goes to obj.be.
		/// </summary>
		public string Config (string configurationString) {
      if (! rtk_pass) {
			  telronex40g5.a(13, typeof(Eztrack), rtk);
               rtk_pass = true;
      }
			if (configurationString == "NodeID")
        return telronex40v.a();
			else {
        try { return obj.be(configurationString); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
			}
		}

		/// <summary>
		/// Same one-time key check as Config, then obj.t() with failures converted to
		/// InShipEztrackException.
		/// </summary>
		public void Reset () {
      if (! rtk_pass) {
			  telronex40g5.a(13, typeof(Eztrack), rtk);
               rtk_pass = true;
      }
			try { obj.t(); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
		}

		/// <summary>
		/// After the one-time key check, idValue is passed to obj.d unchanged.
		/// </summary>
		public void TrackShipment (string idValue) {
      if (! rtk_pass) {
			  telronex40g5.a(13, typeof(Eztrack), rtk);
               rtk_pass = true;
      }
			try { obj.d(idValue); }
         #pragma warning disable 168
         catch (telronex40eh e) { throw new InShipEztrackException(e); }
         #pragma warning restore 168
		}
		#endregion
	}


	/// <summary>
	/// Provider named in Eztrack's LicenseProvider attribute, so LicenseManager.Validate calls
	/// GetLicense with the Eztrack instance being built.
	/// </summary>
	internal class EztrackExtraValues : System.ComponentModel.LicenseProvider {

		public override System.ComponentModel.License GetLicense(System.ComponentModel.LicenseContext context, Type type, Object instance, bool allowExceptions)
		{
			int vl = 0;
			telronex40ae license = null;

			// A null context yields null rather than a license.
			if (null == context) {
				return null;
			}

			if (context.UsageMode == LicenseUsageMode.Runtime) {
				// At run time, a key saved by the context is turned into a license. The key's
				// bytes in the system default encoding get a trailing '\0' appended, and the same
				// key is copied into the instance's RuntimeLicense.
				string key = context.GetSavedLicenseKey(type, null);
				if (null != key) {
					license = new telronex40ae(System.Text.Encoding.Default.GetBytes(key + '\0'));
					// The cast assumes instance is an Eztrack, which holds when Validate is called
					// from Eztrack's constructor.
					Eztrack t = (Eztrack)instance;
					t.RuntimeLicense = key;
				}
				if (license != null) {
					return license;
				}
			}

			// Reached at design time, or at run time when no key was saved. It tries to derive a
			// key, ignoring failures, and asks the context to save it. The standard run-time
			// LicenseContext ignores SetSavedLicenseKey, while a design-time context records the
			// key.
			if (license == null) {
				string key = null;
				try {
					key = telronex40g5.a(13, type, ref vl);
				} catch (System.Exception) {
				}
				if (null != key) {
					context.SetSavedLicenseKey(type, key);
				}
			}
			// Every path past the null-context check returns a non-null license here, so Validate
			// does not fail for lack of a saved key.
			return new telronex40ae(null);
		}
	}

	#region TypeEditors

	/// <exclude/>
	[System.Runtime.InteropServices.ComVisible(false)]
	public class AboutEztrackTypeEditor : telronex40av { 

        /// <summary>
        /// All editing is delegated to the inherited a method with the constant 13 and the
        /// designer's context, provider and current value.
        /// </summary>
        public override Object EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value) {
			return a(13, context, provider, value);
		}

	}

	#endregion
}
