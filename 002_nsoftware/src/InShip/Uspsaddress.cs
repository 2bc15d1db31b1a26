using System;
using System.Security.Permissions;
using System.Runtime.Serialization;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Design;
using nsoftware.core;
using nsoftware.core.j2cs;



namespace nsoftware.InShip {
	/// <summary>
	/// The framework creates a UspsaddressExtraValues instance whenever it validates a Uspsaddress,
	/// through the Validate calls in the constructor.
	/// </summary>
	[LicenseProvider(typeof(UspsaddressExtraValues))] // instantiate a UspsaddressExtraValues for each copy of a Uspsaddress component.
	[DefaultEvent("OnSSLStatus")]	//required to work with VS.
	public class Uspsaddress : System.ComponentModel.Component, telronex40fl {

	// instantiate the underlying .NET object


		internal telronex40h1 obj;

		// LicenseProvider Mechanics (1/2)
		static private readonly object licenseManagerLock = new object();
		private System.ComponentModel.License lob = null;
		private string rtk = null;

		private static Object GetHttpContextBase() {
			// no implementation in the desktop version
			return null;
		}

		private static Object GetHttpContext() {
			try {
				return GetHttpContextBase();
			}
			catch(Exception e) {
				return null;
			}
		}

		// instantiation methods
		public Uspsaddress() : this(null, null) {
		}

		public Uspsaddress(String rtk) : this(null, rtk) {
		}

		public Uspsaddress(IContainer container) : this(container, null) {
		}


		private bool rtk_pass;
		/// <summary>
		/// All other constructors forward here. Licensing is settled once per instance, and
		/// rtk_pass records whether it has been.
		/// </summary>
		public Uspsaddress(IContainer container, string rtk) {

			// Registering with the container first lets the container dispose this component even
			// if a later step throws.
			if (container != null) {
				container.Add(this);
			}
			// Core creation errors are swallowed, so obj can be null afterwards. MyDispose checks
			// for that case.
			try {
				this.obj = new nsoftware.core.telronex40h1(this,this);
				// These seed values match the DefaultValue attributes on Company ("") and Timeout
				// (60). Change both together, or the designer will persist values that look like
				// defaults as changed.
				obj.b("");
				obj.b0(60);
			}
			catch (telronex40eh e) { }

			// If this check passes, licensing is skipped entirely and every method call goes ahead
			// without a key check.
			if (telronex40i0.a()) {
				rtk_pass = true;
			} else if (rtk != null) {
				// An explicit key takes precedence over any key from the license manager. It is
				// stored so that RuntimeLicense returns it unchanged.
				this.rtk = rtk; // Runtime key given to constructor

				telronex40g5.a(40, typeof(Uspsaddress), rtk);
				rtk_pass = true;

			} else if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {

				// Use a lock here for safety.
				lock (typeof(System.ComponentModel.LicenseManager)) {
					System.ComponentModel.LicenseContext oldLicenseManagerContext;

					oldLicenseManagerContext = System.ComponentModel.LicenseManager.CurrentContext;
					try {
						// The swap lasts only for this one Validate call. The finally block
						// unlocks first and then restores the previous context, even when Validate
						// throws.
						System.ComponentModel.LicenseManager.CurrentContext = new telronex40ei();
						System.ComponentModel.LicenseManager.LockContext(licenseManagerLock);
						System.ComponentModel.LicenseManager.Validate(typeof(Uspsaddress), this);
					} catch(Exception e) {
					}
					finally {
						System.ComponentModel.LicenseManager.UnlockContext(licenseManagerLock);
						System.ComponentModel.LicenseManager.CurrentContext = oldLicenseManagerContext;
					}
				}
			} else {                
				// This throws LicenseException if the provider refuses. The returned license is
				// kept so that Dispose can release it.
				lob = System.ComponentModel.LicenseManager.Validate(typeof(Uspsaddress), this);
			}
		}
		
		/// <summary>
		/// Releases the license and the core object. Both may be null when construction or
		/// licensing did not finish.
		/// </summary>
		private void MyDispose()
		{
			if (this.lob != null) {
				this.lob.Dispose();
				this.lob = null;
			}
			if (this.obj != null)
				this.obj.Dispose();
		}
		
		/// <summary>
		/// Runtime license key (derived automatically from the development license).
		/// </summary>
        [Browsable(false), Description("Runtime license key (derived automatically from the development license)."), DefaultValue(""), Category("USPSAddress")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public string RuntimeLicense {
			get {
				// A non-empty key is cached and returned without asking the license store again.
				if (rtk != null && rtk.Length > 0) return rtk;

				try {
					int lic_stat = 0;
					// On failure, rtk keeps its previous value (possibly null), and the getter
					// then returns "".
					rtk = telronex40g5.a(40, typeof(Uspsaddress), ref lic_stat);
				}

				catch (Exception e) { }

				return rtk == null ? "" : rtk;
			}

			set {
				// Null and empty values are ignored, so neither can clear a stored key. Only the
				// literal "-" clears it.
				if (value != null && value.Length > 0) rtk = value;
				if (value == "-") rtk = null;
			}
		}

		/// <summary>
		/// The finally block makes sure base.Dispose still runs when releasing the license or the
		/// core object throws.
		/// </summary>
		protected override void Dispose(bool disposing) { try { MyDispose(); } finally { base.Dispose(disposing); } }

		// uspsaddress-specific private vars
		private OnErrorHandler bjb;
		private OnNotificationHandler bjc;
		private OnSSLServerAuthenticationHandler bjd;
		private OnSSLStatusHandler bje;

		// uspsaddress-specific properties

		[ParenthesizePropertyName(true), Editor(typeof(AboutUspsaddressTypeEditor), typeof(UITypeEditor))]
		[Description("Information about the component. Click to visit the product web page.")]
        [DefaultValue("Shipping Integrator V4 - www.nsoftware.com")]
		public string About {
			get {
				// The returned text is fixed and the setter ignores input. The property exists
				// only so the designer can show the About editor.
				return "Shipping Integrator V4 [Build 4335]";
			}
			set {
			}
		}

		// uspsaddress-specific events




		/// <summary>
		/// Information about errors during data delivery.
		/// </summary>

		[Description("Information about errors during data delivery.")]
		public event OnErrorHandler OnError {
			// Synchronized accessors lock on the component instance, the same lock the event
			// dispatchers take while marshalling.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { bjb += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { bjb -= value;; }
		}
	
		/// <summary>
		/// Notification returned by the server upon successful request (if applicable).
		/// </summary>
		/// <remarks><para>The OnNotification event is fired when significant information, relevant to the operation completed successfully, is provided by the server.</para></remarks>		

		[Description("Notification returned by the server upon successful request (if applicable).")]
		public event OnNotificationHandler OnNotification {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { bjc += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { bjc -= value;; }
		}

		/// <summary>
		/// Fired after the server presents its certificate to the client.
		/// </summary>
		/// <remarks><para>In SSL connections the OnSSLServerAuthentication event is fired after the server presents its certificate to the client. The parameters describe the server certificate that was received and indicate whether the certificate was authenticated by the runtime. If the certificate cannot be authenticated, <i>Status</i> will contain the error number returned by the certificate validation routines. By checking whether the validation was successful in this event, you can accept or reject the invalid certificate.</para></remarks>		

		[Description("Fired after the server presents its certificate to the client.")]
		public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { bjd += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { bjd -= value;; }
		}

		/// <summary>
		/// Shows the progress of the secure connection.
		/// </summary>
		/// <remarks>
		/// The OnSSLStatus event is fired for informational reasons to indicate the progress of the secure connection.
		/// </remarks>		

		[Description("Shows the progress of the secure connection.")]
		public event OnSSLStatusHandler OnSSLStatus {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { bje += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { bje -= value;; }
		}

		private System.Windows.Forms.Control invoker = null;
		
		/// <summary>
		/// If set to a valid Control, all event calls are synchronized through it.
		/// </summary>
		/// <remarks>
		/// This property is useful in Windows Forms connected controls for making the control thread-safe;
		/// by setting it to your Windows Form, the form's UI thread is used when
		/// making event calls.
		/// </remarks>

		[DefaultValue(null), Description("If set to a valid Control, all event calls are synchronized through it."), Browsable(true)]
		public System.Windows.Forms.Control InvokeThrough {
			// Setting this to null makes events run on whichever thread raised them.
			get { return invoker; }
			set { invoker = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Gets or sets an object that can be used to synchronize access to this component."), Browsable(false)]
		public Object SyncRoot {
			// The lock object comes from the core object, so obj must exist before this property
			// is used.
			get { return obj.et(); }
			set { ((telronex40i0) obj).f(value); }
		}


		#region NotifyOutsideObservers methods

		/// <summary>
		/// Raises OnError. When InvokeThrough belongs to another thread, the handler is posted to
		/// that thread. This thread then polls in 10-unit steps until the handler finishes, so the
		/// call still behaves synchronously.
		/// </summary>
		private void FireError(int errorCode, string description) {
		if (bjb != null) {
				UspsaddressErrorEventArgs e = new UspsaddressErrorEventArgs();
				e._ErrorCode = errorCode;
				e._Description = description;

				try {
					if (invoker != null && invoker.InvokeRequired) { 
						System.IAsyncResult ar;
						// Holding the instance lock while waiting means marshalled events from
						// this component run one at a time.
						lock(this) {
							ar = invoker.BeginInvoke(bjb, new Object[]{this, e});
							while (!ar.IsCompleted) { telronex40h3.a(this, 10); }
							// EndInvoke rethrows any exception from the handler, so the catch
							// below covers marshalled handlers as well as direct ones.
							invoker.EndInvoke(ar);
						}  
					} else bjb(this, e);			
				} catch (Exception exc) {
					// A failure inside an error handler is not routed back to OnError, which
					// avoids recursion. It goes to the core object with code -1.
					telronex40eh obe = new telronex40eh(exc, -1, "External application error: " + exc.Message);
					((telronex40i0) this.obj).d(obe);
				}
			}
		}

		/// <summary>
		/// Raises OnNotification, using the same marshalling and wait pattern as OnError.
		/// </summary>
		private void FireNotification(string message) {
		if (bjc != null) {
				UspsaddressNotificationEventArgs e = new UspsaddressNotificationEventArgs();
				e._Message = message;

				try {
					if (invoker != null && invoker.InvokeRequired) { 
						System.IAsyncResult ar;
						lock(this) {
							ar = invoker.BeginInvoke(bjc, new Object[]{this, e});
							while (!ar.IsCompleted) { telronex40h3.a(this, 10); }
							invoker.EndInvoke(ar);
						}  
					} else bjc(this, e);			
				} catch (Exception exc) {
					// A handler exception is first reported through OnError, which runs directly
					// on the current thread. It is then passed to the core object with code -1.
					telronex40eh obe = new telronex40eh(exc, -1, "External application error: " + exc.Message);

					if (bjb != null) {
						UspsaddressErrorEventArgs errnew = new UspsaddressErrorEventArgs();
						errnew._ErrorCode = obe.a();
						errnew._Description = obe.b();
						bjb(this, errnew);
					}
					((telronex40i0) this.obj).d(obe);
				}

			}
		}

		/// <summary>
		/// Raised during the secure handshake. The one-element array acts as an in/out flag: only
		/// element 0 is read, and the handler's decision is written back into it.
		/// </summary>
		void telronex40bj.b3(byte[] certEncoded, String certSubject, String certIssuer, String status, bool[] accept) {

			if (bjd != null) {
				UspsaddressSSLServerAuthenticationEventArgs __ea = new UspsaddressSSLServerAuthenticationEventArgs();
				__ea._CertEncodedB = certEncoded;
				__ea._CertSubject = certSubject;
				__ea._CertIssuer = certIssuer;
				__ea._Status = status;
				// The handler starts from the core's current verdict and may flip it through the
				// Accept property.
				__ea._Accept = accept[0];

				try {
					if (invoker != null && invoker.InvokeRequired) { 
						System.IAsyncResult ar;
						lock(this) {
							ar = invoker.BeginInvoke(bjd, new Object[]{this, __ea});
							while (!ar.IsCompleted) { telronex40h3.a(this, 10); }
							invoker.EndInvoke(ar);
						}  
					} else bjd(this, __ea);			
				} catch (Exception exc) {
					telronex40eh obe = new telronex40eh(exc, -1, "External application error: " + exc.Message);

					if (bjb != null) {
						UspsaddressErrorEventArgs errnew = new UspsaddressErrorEventArgs();
						errnew._ErrorCode = obe.a();
						errnew._Description = obe.b();
						bjb(this, errnew);
					}
					((telronex40i0) this.obj).d(obe);
				}

				// This runs even when the handler threw, so whatever Accept held at that point is
				// what the core sees.
				accept[0] = __ea._Accept;
			}
		}

		/// <summary>
		/// Raises OnSSLStatus, using the same dispatch and error routing as OnNotification.
		/// </summary>
		void telronex40bj.b2(string message) {
		if (bje != null) {
				UspsaddressSSLStatusEventArgs e = new UspsaddressSSLStatusEventArgs();
				e._Message = message;

				try {
					if (invoker != null && invoker.InvokeRequired) { 
						System.IAsyncResult ar;
						lock(this) {
							ar = invoker.BeginInvoke(bje, new Object[]{this, e});
							while (!ar.IsCompleted) { telronex40h3.a(this, 10); }
							invoker.EndInvoke(ar);
						}  
					} else bje(this, e);			
				} catch (Exception exc) {
					telronex40eh obe = new telronex40eh(exc, -1, "External application error: " + exc.Message);

					if (bjb != null) {
						UspsaddressErrorEventArgs errnew = new UspsaddressErrorEventArgs();
						errnew._ErrorCode = obe.a();
						errnew._Description = obe.b();
						bjb(this, errnew);
					}
					((telronex40i0) this.obj).d(obe);
				}
			}
		}
		#endregion



        /// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.Address"]/*'/>
		[DescriptionAttribute("Identifies the address to be validated."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("USPSAddress")]
        [Browsable(true)]
        public AddressDetail Address  {
			get {
				// Each read wraps the core value in a new AddressDetail object. A null core value
				// stays null.
				telronex40at _retVal = obj.g();
				return _retVal != null ? new AddressDetail(_retVal) : null;
			}

			set {

				try {
					// Assigning null is passed through to the core object rather than rejected
					// here.
					obj.a(value == null ? null : value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipUspsaddressException(e);
				}

			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeAddress() {
			// The designer writes this property only when it is non-null. This method replaces a
			// DefaultValue attribute, which cannot express an object default.
			return !(Address == null);
		}

		/// <summary>
		/// A set of properties related to firewall access.
		/// </summary>
		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.Firewall"]/*'/>

		[Browsable(true), DescriptionAttribute("A set of properties related to firewall access."), Category("USPSAddress"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Firewall Firewall  {
			get {
				telronex40ga _retVal = obj.d7();
				return _retVal != null ? new Firewall(_retVal) : null;
			}

			set {
				try {
					((telronex40g6) obj).a(value == null ? null : value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipUspsaddressException(e);
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall() {
			return !(Firewall == null);
		}






        /// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.Matches"]/*'/>
        [Category("USPSAddress"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Browsable(true), Description("Collection of address candidates that meet the search criteria.")]
        public MatchDetailList Matches  {
            // A new list wrapper is built on every read. Results come from the last
            // ValidateAddress call.
            get { return new MatchDetailList(obj.c(), true); }
        }

		/// <summary>
		/// A set of properties related to proxy access.
		/// </summary>
		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.Proxy"]/*'/>

		[Browsable(true), DescriptionAttribute("A set of properties related to proxy access."), Category("USPSAddress"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Proxy Proxy  {
			get {
				telronex40ea _retVal = obj.c5();
				return _retVal != null ? new Proxy(_retVal) : null;
			}

			set {

				try {
					obj.a(value == null ? null : value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipUspsaddressException(e);
				}

			}
		}

		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.Proxy!WarnOfShouldPersist"]/*'/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy() {
			// This serialization rule applies to Proxy and to each certificate and account
			// property below.
			return !(Proxy == null);
		}
		
		/// <summary>
		/// Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.
		/// </summary>

		[Browsable(true), DescriptionAttribute("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate."), Category("USPSAddress"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
		public Certificate SSLAcceptServerCert  {
			get {
				telronex40a5 _retVal = obj.d4();
				return _retVal != null ? new Certificate(_retVal) : null;
			}

			set {
				try {
					((telronex40g6) obj).a(value == null ? null : value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipUspsaddressException(e);
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert() {
			return !(SSLAcceptServerCert == null);
		}

		/// <summary>
		/// The certificate to be used during SSL negotiation.
		/// </summary>
		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.SSLCert"]/*'/>

		[DescriptionAttribute("The certificate to be used during SSL negotiation."), Category("USPSAddress"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor)), Browsable(true)]
		public Certificate SSLCert  {
			get {
				telronex40a5 _retVal = obj.bp();
				return _retVal != null ? new Certificate(_retVal) : null;
			}

			set {
				try {
					obj.bq(value == null ? null : value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipUspsaddressException(e);
				}
			}
		}

		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.SSLCert!WarnOfShouldPersist"]/*'/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert() {
			return !(SSLCert == null);
		}

		/// <summary>
		/// The server certificate for the last established connection.
		/// </summary>
		/// <remarks>
		/// After the connection is established, this property will contain the server certificate for that connection.
		/// </remarks>		

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content), ReadOnly(true), Category("USPSAddress"), Browsable(true), Description("The server certificate for the last established connection.")]
		public Certificate SSLServerCert  {
			get {
				telronex40a5 _retVal = obj.df();
				return _retVal != null ? new Certificate(_retVal) : null;
			}

		}

		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.SSLServerCert!WarnOfShouldPersist"]/*'/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert() {
			// SSLServerCert is never persisted, because it only reflects the last connection.
			return false;
		}

		/// <summary>
		/// Login information for USPS.
		/// </summary>
		/// <remarks>
		/// This property is used to assign user registration, credential, and user information.
		/// </remarks>
		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.USPSAccount"]/*'/>

		[DescriptionAttribute("Login information for USPS."), Category("USPSAddress"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(true)]
		public USPSAccount USPSAccount  {
			get {
				telronex40bq _retVal = obj.bj();
				return _retVal != null ? new USPSAccount(_retVal) : null;
			}

			set {
				try {
					obj.a(value == null ? null : value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipUspsaddressException(e);
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeUSPSAccount() {
			return !(USPSAccount == null);
		}

		/// <summary>
		/// The name of the Firm/Company.
		/// </summary>
		/// <remarks>
		/// Specifies the name of the company associated with the delivery Address.
		/// </remarks>		

		[Browsable(true), DescriptionAttribute("The name of the Firm/Company."), Category("USPSAddress"), DefaultValueAttribute("")]
		public string Company {
			get { return obj.e(); }
			set {
				try {
					// Core validation errors are rethrown as the component's exception type. The
					// other setters follow the same pattern.
					obj.b(value);
				} catch (telronex40eh e) {
					throw new InShipUspsaddressException(e);
				}
			}
		}

		/// <summary>
		/// Message returned when multiple addresses found.
		/// </summary>

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ReadOnly(true), DefaultValueAttribute(""), Browsable(true), DescriptionAttribute("Message returned when multiple addresses found."), Category("USPSAddress")]
		public string Notes {
			// Read-only text filled by the server response; it is not persisted.
			get { return obj.f(); }
		}

		/// <summary>
		/// A timeout for the component.
		/// </summary>
		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.Timeout"]/*'/>

		[DefaultValueAttribute(60), Category("USPSAddress"), Browsable(true), DescriptionAttribute("A timeout for the component.")]
		public int Timeout  {
			get { return obj.ei(); }
			set {
				try {
					// Range checks, if any, happen in the core object. A rejected value surfaces
					// as InShipUspsaddressException.
					obj.b0(value);
				} catch (telronex40eh e) {
					throw new InShipUspsaddressException(e);
				}
			}
		}

		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.Config"]/*'/>

		public string Config(string configurationString) {
			// If the constructor did not settle licensing, the key check runs on the first method
			// call and is not repeated after that. Reset and ValidateAddress follow the same
			// pattern.
			if (!(rtk_pass)) {
				telronex40g5.a(40, typeof(Uspsaddress), rtk);
				rtk_pass = true;
			}
			// "NodeID" is answered locally and never reaches the core object. The check is exact
			// and case-sensitive.
			if (configurationString == "NodeID")
				return telronex40v.a();
			try {
				return obj.be(configurationString);
			} catch (telronex40eh e) {
				throw new InShipUspsaddressException(e);
			}
		}

		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.Reset"]/*'/>

		public void Reset() {
			if (!(rtk_pass)) {
				telronex40g5.a(40, typeof(Uspsaddress), rtk);
				rtk_pass = true;
			}
			try {
				// Core state is cleared here. Wrappers returned earlier by the property getters
				// are not refreshed.
				obj.dt();
			} catch (telronex40eh e) {
				throw new InShipUspsaddressException(e);
			}
		}

		/// <include file='doc-c/Uspsaddress.xml' path='docs/doc[@for="Uspsaddress.ValidateAddress"]/*'/>

		public void ValidateAddress() {
			if (!(rtk_pass)) {
				telronex40g5.a(40, typeof(Uspsaddress), rtk);
				rtk_pass = true;
			}
			try {
				// This call blocks until the request finishes. Events fire during it, on the
				// caller's thread unless InvokeThrough redirects them.
				obj.d();
			} catch (telronex40eh e) {
				throw new InShipUspsaddressException(e);
			}
		}

		public delegate void OnErrorHandler(object sender, UspsaddressErrorEventArgs e);
		public delegate void OnNotificationHandler(object sender, UspsaddressNotificationEventArgs e);
		public delegate void OnSSLServerAuthenticationHandler(object sender, UspsaddressSSLServerAuthenticationEventArgs e);
		public delegate void OnSSLStatusHandler(object sender, UspsaddressSSLStatusEventArgs e);
	}
}

namespace nsoftware.InShip {   
	/// <summary>
	/// Runtime/design-time license provider for Uspsaddress, with the same flow as the Upstrack
	/// provider but looking up a different product slot.
	/// </summary>
	internal class UspsaddressExtraValues : LicenseProvider {
		public override System.ComponentModel.License GetLicense(LicenseContext context, Type type, Object instance, bool allowExceptions) {
			int lic_stat = 0;
			telronex40ae licBase = null;

			if (null == context) return null;

			if (context.UsageMode == LicenseUsageMode.Runtime) {
				String key = context.GetSavedLicenseKey(type, null);
				
				if (key != null) {
					// The saved key is also pushed into the instance, so RuntimeLicense reports
					// the key that was actually used.
					licBase = new telronex40ae(System.Text.Encoding.Default.GetBytes(key + "\0"));
					Uspsaddress c = (Uspsaddress) instance;
					c.RuntimeLicense = key;
				}

				if (licBase != null)
				return licBase;
			} 
			if (licBase == null) {
				String key = null;
				try {
					// Any exception here is swallowed, so at design time a missing development
					// license still yields a license object below.
					key = telronex40g5.a(40, type, ref lic_stat);
				} catch (Exception e) { 
				}

				if (key != null) {
					context.SetSavedLicenseKey(type, key);
				}
			}
			// Returning a non-null license means Validate does not throw at this point.
			return new telronex40ae(null);
			
		}
	}
}
namespace nsoftware.InShip {
	[ComVisible(false)]
	public class AboutUspsaddressTypeEditor : telronex40av
	{
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value) { return base.a(40, context, provider, value); }
	}
}
namespace nsoftware.InShip {
	[Serializable()]
	public class InShipUspsaddressException : InShipException {
		public InShipUspsaddressException() : base() {}
		public InShipUspsaddressException(string msg) : base(msg) {}
		public InShipUspsaddressException(string msg, Exception e) : base(msg, e) {}
		protected InShipUspsaddressException (System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
					: base(info, context) { }

		[SecurityPermission(SecurityAction.Demand, SerializationFormatter=true)]
		public override void GetObjectData (SerializationInfo info, StreamingContext context)
		{
			base.GetObjectData (info, context);
		}

		internal InShipUspsaddressException(telronex40eh e) : base(e) {}
	}
}

namespace nsoftware.InShip {
	public class UspsaddressErrorEventArgs : EventArgs {
		public int ErrorCode {
			get { return _ErrorCode; }
		}
		internal int _ErrorCode = 0;
		public string Description {
			get { return _Description; }
		}
		internal String _Description = null;
	}
}

namespace nsoftware.InShip {
	public class UspsaddressNotificationEventArgs : EventArgs {
		public string Message {
			get { return _Message; }
		}
		internal String _Message = null;
	}
}

namespace nsoftware.InShip {
	public class UspsaddressSSLServerAuthenticationEventArgs : EventArgs {
		public byte[] CertEncodedB {
			get { return _CertEncodedB; }
		}
		internal byte[] _CertEncodedB = null;
		public string CertEncoded {
			// The encoded text is computed from CertEncodedB on every read. It is not cached.
			get { return telronex40f.a(CertEncodedB); }
		}
		public string CertSubject {
			get { return _CertSubject; }
		}
		internal String _CertSubject = null;
		public string CertIssuer {
			get { return _CertIssuer; }
		}
		internal String _CertIssuer = null;
		public string Status {
			get { return _Status; }
		}
		internal String _Status = null;
		public bool Accept {
			get { return _Accept; }
			// Accept is the only writable member, because it is the value copied back to the
			// handshake.
			set { _Accept = value; }
		}
		internal bool _Accept = false;
	}
}

namespace nsoftware.InShip {
	public class UspsaddressSSLStatusEventArgs : EventArgs {
		public string Message {
			get { return _Message; }
		}
		internal String _Message = null;
	}
}
