using System;
using System.Drawing;
using System.Drawing.Design;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using nsoftware.InShip;

namespace nsoftware.InShip{
	/// <summary>
	///   <para>USPSShip allows USPS shipping capability with your Windows application.</para>
	/// </summary>
	[DefaultEvent("OnSSLStatus")]
	[LicenseProviderAttribute(typeof(UspsshipExtraValues))]
	public class Uspsship : System.ComponentModel.Component, nsoftware.core.telronex40ef {
		
		internal nsoftware.core.telronex40a obj;
		private string rtk;
		private License license;

		private OnErrorHandler errorHandler;
		private OnNotificationHandler notificationHandler;
		private OnSSLServerAuthenticationHandler sslServerAuthenticationHandler;
		private OnSSLStatusHandler sslStatusHandler;

		private System.Windows.Forms.Control invoker;
		
		private static object GetHttpContextBase() { 
			return null;
		}

		/// <summary>
		/// Any exception from looking up the HTTP context is treated as "no context", which selects
		/// the plain LicenseManager.Validate path.
		/// </summary>
		private static object GetHttpContext() {
			try {
				return GetHttpContextBase();
			} catch { 
				return null;
			}
		}

		#region Constructors
		
		/// <summary>
		///   Creates an instance of the Uspsship class.
		/// </summary>
		public Uspsship() : this(null, null) {}
		/// <summary>
		///   Creates an instance of the Uspsship class with the specified license key.
		/// </summary>
		public Uspsship(string rtk) : this(null, rtk) {}
		/// <summary>
		///   Creates an instance of the Uspsship class within the specified container.
		/// </summary>
		public Uspsship(IContainer container) : this(container, null) {}

		bool rtk_pass = false;
		/// <summary>
		///   Creates an instance of the Uspsship class within the specified container with the specified license key.
		/// </summary>
		/// <exception cref="InvalidLicenseException">Thrown if no valid license is found.</exception>
		/// <param name="container">An IContainer with which to register this instance.</param>
		/// <param name="rtk">The trial or deployment license key.</param>
		public Uspsship(IContainer container, string rtk) {
			// The component is added to the container before the inner object exists. A container
			// that touches the component during Add would see obj as null.
			if(container != null) container.Add(this);
			// These calls set the startup defaults. Those with DefaultValue attributes should keep
			// matching them, for example Timeout 60 from b0(60), or the designer will treat the
			// defaults as changes and serialize them.
			try {
				obj = new nsoftware.core.telronex40a(this, this);
				obj.e(false);
				obj.k(0);
				obj.i(0);
				obj.l(0);
				obj.j(0);
				obj.aa("");
				obj.w("");
				obj.p(0);
				obj.y("");
				obj.z("");
				obj.m(0);
				obj.d("");
				obj.w(0);
				obj.a(false);
				obj.b("");
				((nsoftware.core.telronex40i8)obj).f(false);
				obj.o(70);
				obj.ac("");
				((nsoftware.core.telronex40b6)obj).a(0L);
				obj.c(false);
				obj.b0(60);
				obj.n(0);
				obj.ad("");
			}catch(nsoftware.core.telronex40eh){
			}

			// A key check is skipped when a license is already in effect, or when an explicit key
			// is given. Otherwise the LicenseManager validates the type.
			if(nsoftware.core.telronex40i0.a()) { rtk_pass = true; }
			else{ 
				if (rtk != null) {
					this.rtk = rtk; 
					// Passing an explicit key registers it right away, so later method calls skip
					// the deferred check.
					nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk);
					rtk_pass = true;
				} else {
					// This branch runs only when GetHttpContext returns non-null and the usage
					// mode is Runtime. As shown, GetHttpContextBase always returns null, so the
					// else branch is the one taken.
					if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode==LicenseUsageMode.Runtime) {
						// Locking on the LicenseManager type is meant to keep the temporary
						// context from leaking into other threads' validations. The finally block
						// always unlocks and restores the previous context, even when validation
						// throws.
						lock(typeof(LicenseManager)) {
							LicenseContext old = LicenseManager.CurrentContext;
							try { LicenseManager.CurrentContext = new nsoftware.core.telronex40ei();
								LicenseManager.LockContext(licenseManagerLock);
								LicenseManager.Validate(typeof(Uspsship),this);
							} catch (Exception) {
							} finally {
								LicenseManager.UnlockContext(licenseManagerLock);    
								LicenseManager.CurrentContext = old; 
							}
							
						}
					}else license = LicenseManager.Validate(typeof(Uspsship), this);
				}
			}
		}
		
		/// <summary>
		/// The license is nulled after disposal so that a second Dispose skips it. obj is not
		/// nulled, so a repeated call disposes it again.
		/// </summary>
		private void MyDispose() {
			if(license != null){
				license.Dispose();
				license = null;
			}
			if(obj != null)
				obj.Dispose();
		}
		
		#endregion

		#region RuntimeLicense
		
		/// <summary>Runtime license key (derived automatically from the development license).</summary>
		[DefaultValue("")]
		[Category("USPSShip")]
		[Description("Runtime license key (derived automatically from the development license).")]
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public string RuntimeLicense { 
			get {
				// A non-empty key is returned as stored. Otherwise one is derived once and cached
				// in rtk, and any failure falls back to "".
				if(rtk != null && rtk.Length > 0) return rtk;
				else{
					try{
						int state = 0;
						rtk = nsoftware.core.telronex40g5.a(42, typeof(Uspsship), ref state);
					}catch(Exception){}
					return rtk == null ? "" : rtk;
				}
			} 
			set { 
				// Null or empty values are ignored. "-" is first stored, because it is non-empty,
				// and then cleared on the next line, which resets the key so it is derived again
				// on the next get.
				if(value != null && value.Length > 0) rtk = value;
				if(value == "-") rtk = null;
			} 
		}
		
		#endregion
		
		#region IDisposable Implementation (677)
		protected override void Dispose(bool disposing) {
			// The finally block runs base disposal even if releasing the license or the inner
			// object throws.
			try{
				MyDispose();
			}finally{
				base.Dispose(disposing);	
			}
		}
		#endregion
		
		#region About (172)
		/// <summary> Information about the component. Click to visit the product web page.</summary>
		[DefaultValue("Shipping Integrator V4 - www.shipping-integrator.example")]
		[Description("Information about the component. Click to visit the product web page.")]
		[ParenthesizePropertyName(true)]
		[Editor(typeof(AboutUspsshipTypeEditor), typeof(UITypeEditor))]
		public string About {
			// The value is constant and the setter ignores input. The setter exists only so the
			// property grid can show the About editor.
			get { return "Shipping Integrator V4 [Build 4335]"; } 
			set { }
		}
		#endregion

		#region Events (131)
		/// <summary> Information about errors during data delivery.</summary>
		[Description("Information about errors during data delivery.")]
		public event OnErrorHandler OnError {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { errorHandler += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { errorHandler -= value; }
		}
		/// <summary> Notification returned by the server upon successful request (if applicable).</summary>
		[Description("Notification returned by the server upon successful request (if applicable).")]
		public event OnNotificationHandler OnNotification {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { notificationHandler += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { notificationHandler -= value; }
		}
		/// <summary> Fired after the server presents its certificate to the client.</summary>
		/// <remarks> The result of the certificate check is passed in Status. To continue the connection, set Accept to true; to close the connection, set Accept to false.</remarks>
		[Description("Fired after the server presents its certificate to the client.")]
		public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { sslServerAuthenticationHandler += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { sslServerAuthenticationHandler -= value; }
		}
		/// <summary> Shows the progress of the secure connection.</summary>
		/// <remarks> This event is fired for informational purposes to give the user insight into the progress of the secure connection.</remarks>
		[Description("Shows the progress of the secure connection.")]
		public event OnSSLStatusHandler OnSSLStatus {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { sslStatusHandler += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { sslStatusHandler -= value; }
		}
		#endregion

		#region InvokeThrough (16)
		/// <summary><para>This property allows the programmer to process events by synchronizing them with the main GUI thread. 
		///   If set to a non-null value the component will raise its events through the control specified, allowing the programmer to interact with the GUI more easily.</para></summary>
		[DefaultValue(null), Description("If set to a valid Control, all event calls are synchronized through it.")]
		[Browsable(true)]
		public Control InvokeThrough {
			get { return this.invoker; }
			set { this.invoker = value; }
		}
		#endregion

		#region SyncRoot Implementation (1019)
		/// <summary> Gets or sets an object that can be used to synchronize access to this component.</summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Gets or sets an object that can be used to synchronize access to this component.")]
		public object SyncRoot { 
			// This returns the inner object's sync object. Setting it changes what the inner
			// object synchronizes on, not the lock(this) used by the event dispatchers.
			get { return obj.et(); } 
			set { ((nsoftware.core.telronex40i0)obj).f(value); } 
		}
		#endregion

		#region Event dispatchers (902)
		void nsoftware.core.telronex40ef.a14(int errorCode, String description){
			// error dispatcher
			if(errorHandler != null){
				UspsshipErrorEventArgs e = new UspsshipErrorEventArgs();
				e._ErrorCode = errorCode;
				e._Description = description;
				try{
				// When InvokeThrough is null, or when the caller is already on the control's
				// thread, the handler runs synchronously on the current thread.
				if(invoker != null && invoker.InvokeRequired){
					lock(this){
						IAsyncResult ar  = invoker.BeginInvoke(errorHandler, new object[]{this, e});
						// The calling thread polls here until the handler has finished on the
						// control's thread, so the event args are read only after the handler has
						// set them. The lock on this instance also serializes marshalled events,
						// and it is the same lock the Synchronized add and remove accessors take,
						// so subscribing from another thread waits while a marshalled event is
						// running.
						while (!ar.IsCompleted) { nsoftware.core.telronex40h3.a(this, 10); }
						invoker.EndInvoke(ar);
					}
				}else
				errorHandler(this, e);
				}catch(Exception ex){
					// A failing error handler is not reported back through OnError, which avoids
					// re-entering the same handler. The wrapped exception goes only to the inner
					// object.
					nsoftware.core.telronex40eh eh = new nsoftware.core.telronex40eh(ex, -1, "External application error: "+ex.Message);
					((nsoftware.core.telronex40i0)obj).d(eh);
				}
			}
		}
		void nsoftware.core.telronex40ef.b6(String message){
			// Notification event dispatcher
			if(notificationHandler != null){
				UspsshipNotificationEventArgs e = new UspsshipNotificationEventArgs();
				e._Message = message;
				try{
				if(invoker != null && invoker.InvokeRequired){
					lock(this){
						IAsyncResult ar  = invoker.BeginInvoke(notificationHandler, new object[]{this, e});
						while (!ar.IsCompleted) { nsoftware.core.telronex40h3.a(this, 10); }
						invoker.EndInvoke(ar);
					}
				}else
				notificationHandler(this, e);
				}catch(Exception exc){
					// An exception from the application's handler does not escape to the caller
					// here. It is raised as OnError with code -1 and a description prefixed
					// "External application error: ", then passed to the inner object.
					nsoftware.core.telronex40eh eh = new nsoftware.core.telronex40eh(exc, -1, "External application error: "+exc.Message);
					if(errorHandler != null){
						UspsshipErrorEventArgs e1 = new UspsshipErrorEventArgs();
						e1._ErrorCode = eh.a();
						e1._Description = eh.b();
						// The error handler is called directly on the current thread, not through
						// InvokeThrough, so it can run off the UI thread in this path even when
						// InvokeThrough is set.
						errorHandler(this, e1);
					}
					((nsoftware.core.telronex40i0)obj).d(eh);
				}
			}
		}
		void nsoftware.core.telronex40bj.b3(byte[] certEncoded, String certSubject, String certIssuer, String status, bool[] accept){
			// SSL Server Authentication event dispatcher
			if(sslServerAuthenticationHandler != null){
				UspsshipSSLServerAuthenticationEventArgs e = new UspsshipSSLServerAuthenticationEventArgs();
				e._CertEncodedB = certEncoded;
				e._CertSubject = certSubject;
				e._CertIssuer = certIssuer;
				e._Status = status;
				// Accept starts from the value the caller passed in, so a handler that does not
				// touch it leaves that decision unchanged.
				e._Accept = accept[0];
				try{
				if(invoker != null && invoker.InvokeRequired){
					lock(this){
						IAsyncResult ar  = invoker.BeginInvoke(sslServerAuthenticationHandler, new object[]{this, e});
						while (!ar.IsCompleted) { nsoftware.core.telronex40h3.a(this, 10); }
						invoker.EndInvoke(ar);
					}
				}else
				sslServerAuthenticationHandler(this, e);
				}catch(Exception exc){
					nsoftware.core.telronex40eh eh = new nsoftware.core.telronex40eh(exc, -1, "External application error: "+exc.Message);
					if(errorHandler != null){
						UspsshipErrorEventArgs e1 = new UspsshipErrorEventArgs();
						e1._ErrorCode = eh.a();
						e1._Description = eh.b();
						errorHandler(this, e1);
					}
					((nsoftware.core.telronex40i0)obj).d(eh);
				}
				// The caller reads the decision back from element 0 of the array, so Accept is
				// copied out after the handler runs. This happens even when the handler threw, in
				// which case it carries whatever value Accept held at that point.
				accept[0] = e._Accept;
			}
		}
		void nsoftware.core.telronex40bj.b2(String message){
			// SSL Status event dispatcher
			if(sslStatusHandler != null){
				UspsshipSSLStatusEventArgs e = new UspsshipSSLStatusEventArgs();
				e._Message = message;
				try{
				if(invoker != null && invoker.InvokeRequired){
					lock(this){
						IAsyncResult ar  = invoker.BeginInvoke(sslStatusHandler, new object[]{this, e});
						while (!ar.IsCompleted) { nsoftware.core.telronex40h3.a(this, 10); }
						invoker.EndInvoke(ar);
					}
				}else
				sslStatusHandler(this, e);
				}catch(Exception exc){
					nsoftware.core.telronex40eh eh = new nsoftware.core.telronex40eh(exc, -1, "External application error: "+exc.Message);
					if(errorHandler != null){
						UspsshipErrorEventArgs e1 = new UspsshipErrorEventArgs();
						e1._ErrorCode = eh.a();
						e1._Description = eh.b();
						errorHandler(this, e1);
					}
					((nsoftware.core.telronex40i0)obj).d(eh);
				}
			}
		}
		#endregion

		#region Properties (83)
		/// <summary>
		///    A set of properties related to firewall access.
		/// </summary>
		/// <remarks>
		///   <para>
		///  <see cref="Uspsship.Firewall">Firewall</see> is a collection of properties related to firewall access.  These properties specify the firewall that is being used and the security credentials to use when authenticating to the firewall.
		///   </para>
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"),  Description("A set of properties related to firewall access.")]
		public Firewall Firewall {
			// Each get builds a new wrapper around the current inner value, so changes made to a
			// held wrapper affect the component only to the extent the wrapper shares the inner
			// object. Null is returned when the inner value is null.
			get { nsoftware.core.telronex40ga retval = obj.d7(); return (retval != null) ? new Firewall(retval) : null; }
			set {
				try{
					((nsoftware.core.telronex40g6)obj).a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		/// <summary>
		/// The designer writes the property into generated code only when the getter returns
		/// non-null.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall() { return Firewall != null; }
		/// <summary>
		///   Notify details list.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(false), Category("USPSShip"),  Description("Collection of e-mail notifications to be sent.")]
		public NotifyDetailList Notify { get { return new NotifyDetailList(obj.a2(), false); } }
		/// <summary>
		///    Refers to a collection of USPSShip packages.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(false), Category("USPSShip"), Description("Collection of packages contained in the shipment.")]
		public PackageDetailList Packages { get { return new PackageDetailList(obj.ax(), false); } }
		/// <summary>
		///   Address of the Post Office that issued the permit.
		/// </summary>
		/// <remarks>Where PostageDueAddress is  a representation of the Postage Due Unit (on the delivery address), PermitIssuingPOAddress is the office that issued the permit.  Use this address if you have been issued a PermitNumber by the USPS.</remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("Address of the Post Office that issued the permit.")]
		public AddressDetail PermitIssuingPOAddress {
			get { nsoftware.core.telronex40at retval = obj.i(); return (retval != null) ? new AddressDetail(retval) : null; }
			set {
				try{
					obj.b(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializePermitIssuingPOAddress() { return PermitIssuingPOAddress != null; }
		/// <summary>
		///   Address of the Postage Due Unit (on the delivery address).
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("Address of the Postage Due Unit (on the delivery address).")]
		public AddressDetail PostageDueAddress {
			get { nsoftware.core.telronex40at retval = obj.f(); return (retval != null) ? new AddressDetail(retval) : null; }
			set {
				try{
					obj.a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializePostageDueAddress() { return PostageDueAddress != null; }
		/// <summary>
		///    A set of properties related to proxy access.
		/// </summary>
		/// <remarks>
		///   <para>
		///  <see cref="Uspsship.Proxy">Proxy</see> is a collection of properties related to proxy access.  These properties specify the proxy that is being used and the security credentials to use when authenticating to the proxy.
		///   </para>
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"),  Description("A set of properties related to proxy access.")]
		public Proxy Proxy {
			get { nsoftware.core.telronex40ea retval = obj.c5(); return (retval != null) ? new Proxy(retval) : null; }
			set {
				try{
					obj.a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy() { return Proxy != null; }
		/// <summary>
		///   Identifies the recipient's address.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("Identifies the recipient's address.")]
		public AddressDetail RecipientAddress {
			get { nsoftware.core.telronex40at retval = obj.az(); return (retval != null) ? new AddressDetail(retval) : null; }
			set {
				try{
					obj.c(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientAddress() { return RecipientAddress != null; }
		/// <summary>
		///   Identifies the recipient's contact info.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("Identifies the recipient's contact info.")]
		public ContactDetail RecipientContact {
			get { nsoftware.core.telronex40hp retval = obj.bb(); return (retval != null) ? new ContactDetail(retval) : null; }
			set {
				try{
					obj.a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientContact() { return RecipientContact != null; }
		/// <summary>
		///   Identifies the sender's address.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("Identifies the sender's address.")]
		public AddressDetail SenderAddress {
			get { nsoftware.core.telronex40at retval = obj.a9(); return (retval != null) ? new AddressDetail(retval) : null; }
			set {
				try{
					obj.d(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderAddress() { return SenderAddress != null; }
		/// <summary>
		///   Identifies the sender's contact info.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("Identifies the sender's contact info.")]
		public ContactDetail SenderContact {
			get { nsoftware.core.telronex40hp retval = obj.bd(); return (retval != null) ? new ContactDetail(retval) : null; }
			set {
				try{
					obj.b(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderContact() { return SenderContact != null; }
		/// <summary>
		///   Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate."), Editor(typeof(CertificateUITypeEditor),typeof(UITypeEditor))]
		public Certificate SSLAcceptServerCert {
			get { nsoftware.core.telronex40a5 retval = obj.d4(); return (retval != null) ? new Certificate(retval) : null; }
			set {
				try{
					((nsoftware.core.telronex40g6)obj).a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert() { return SSLAcceptServerCert != null; }
		/// <summary>
		///   The certificate to be used during SSL negotiation.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("The certificate to be used during SSL negotiation."), Editor(typeof(CertificateUITypeEditor),typeof(UITypeEditor))]
		public Certificate SSLCert {
			get { nsoftware.core.telronex40a5 retval = obj.bp(); return (retval != null) ? new Certificate(retval) : null; }
			set {
				try{
					obj.bq(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert() { return SSLCert != null; }
		/// <summary>
		///   The server certificate for the last established connection.
		/// </summary>
		/// <remarks>
		///   <para>After a connection is established, this property can be accessed to inspect the details of the server certificate.</para>
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("The server certificate for the last established connection."), ReadOnly(true)]
		public Certificate SSLServerCert {
			get { nsoftware.core.telronex40a5 retval = obj.df(); return (retval != null) ? new Certificate(retval) : null; }
		}
		/// <summary>
		/// A read-only value from the last connection, so the designer never serializes it.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert() { return false; }
		/// <summary>
		///   Login information for USPS.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShip"), Description("Login information for USPS.")]
		public USPSAccount USPSAccount {
			get { nsoftware.core.telronex40bq retval = obj.bj(); return (retval != null) ? new USPSAccount(retval) : null; }
			set {
				try{
					obj.a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeUSPSAccount() { return USPSAccount != null; }
		/// <summary>
		///   Indicates if an address service request is made.
		/// </summary>
		[DefaultValue(false)]
		[Browsable(true), Category("USPSShip"), Description("Indicates if an address service request is made.")]
		public bool AddressServiceRequest {
			get { return obj.k(); }
			set { try{ obj.e(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///    Postnet Barcode number associated with label's barcode.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShip"), Description("Postnet Barcode number associated with label's barcode.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string BarcodeNumber {
			// Read-only, filled in by the inner object after a label request. It starts empty.
			get { return obj.m(); }
		}
		/// <summary>
		///   The number of Express Mail packages to be picked up.
		/// </summary>
		[DefaultValue(0)]
		[Browsable(true), Category("USPSShip"), Description("The number of Express Mail packages to be picked up.")]
		public int CountExpress {
			get { return obj.r(); }
			set { try{ obj.k(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   The number of International Mail packages to be picked up.
		/// </summary>
		[DefaultValue(0)]
		[Browsable(true), Category("USPSShip"), Description("The number of International Mail packages to be picked up.")]
		public int CountInternational {
			get { return obj.x(); }
			set { try{ obj.i(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   The number of packages to be picked up for a service type other than Priority/Express/International Mail.
		/// </summary>
		[DefaultValue(0)]
		[Browsable(true), Category("USPSShip"), Description("The number of packages to be picked up for a service type other than Priority/Express/International Mail.")]
		public int CountOther {
			get { return obj.n(); }
			set { try{ obj.l(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   The number of Priority Mail packages to be picked up.
		/// </summary>
		[DefaultValue(0)]
		[Browsable(true), Category("USPSShip"), Description("The number of Priority Mail packages to be picked up.")]
		public int CountPriority {
			get { return obj.z(); }
			set { try{ obj.j(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   User-assigned number for internal use.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("User-assigned number for internal use.")]
		public string CustomerId {
			get { return obj.ba(); }
			set { try{ obj.aa(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Image of the Customer Online Record.
		/// </summary>
		[ReadOnly(true)]
		[Browsable(false), Category("USPSShip"), Description("Image of the Customer Online Record."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public byte[] CustomerReceiptB {
			// These are the raw bytes of the record. CustomerReceipt gives the same data converted
			// to a string.
			get { return obj.a6(); }
		}
		/// <summary>
		///   Image of the Customer Online Record.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("Image of the Customer Online Record."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string CustomerReceipt {
			// The conversion runs on every get, so callers that need the bytes should read
			// CustomerReceiptB instead of converting back.
			get { return nsoftware.core.j2cs.telronex40f.a(obj.a6()); }
		}
		/// <summary>
		///   Filename for CustomerReceipt (optional).
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("Filename for CustomerReceipt (optional).")]
		public string CustomerReceiptFile {
			get { return obj.a1(); }
			set { try{ obj.w(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Insurance fee for the package being shipped.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShip"), Description("Insurance fee for the package being shipped."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string InsuranceCost {
			get { return obj.p(); }
		}
		/// <summary>
		///   Type of label image.
		/// </summary>
		[DefaultValue(UspsshipLabelImageTypes.sitNone)]
		[Browsable(true), Category("USPSShip"), Description("Type of label image.")]
		public UspsshipLabelImageTypes LabelImageType {
			// The enum is cast from and to the inner int with no range check. An int outside the
			// enum's members still round-trips as an unnamed value.
			get { return (UspsshipLabelImageTypes)obj.a7(); }
			set { try{ obj.p((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Indicates type of label the USPS Server will return.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("Indicates type of label the USPS Server will return.")]
		public string LabelOption {
			get { return obj.ay(); }
			set { try{ obj.y(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Postal Office Zip Code where the item will be mailed (if different from ZipCode).
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("Postal Office Zip Code where the item will be mailed (if different from ZipCode ).")]
		public string MailingLocation {
			get { return obj.bc(); }
			set { try{ obj.z(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   The location of pickup.
		/// </summary>
		[DefaultValue(UspsshipPackageLocations.plNotSet)]
		[Browsable(true), Category("USPSShip"), Description("The location of pickup.")]
		public UspsshipPackageLocations PackageLocation {
			get { return (UspsshipPackageLocations)obj.y(); }
			set { try{ obj.m((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Permit number to print Postage Due labels.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("Permit number to print Postage Due labels.")]
		public string PermitNumber {
			get { return obj.aa(); }
			set { try{ obj.d(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   The postage provider to use.
		/// </summary>
		[DefaultValue(UspsshipPostageProviders.ppNone)]
		[Browsable(true), Category("USPSShip"), Description("The postage provider to use.")]
		public UspsshipPostageProviders PostageProvider {
			get { return (UspsshipPostageProviders)obj.bm(); }
			set { try{ obj.w((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Indicates the number of postal rate zones between the origin and destination zip codes.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShip"), Description("Indicates the number of postal rate zones between the origin and destination zip codes.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string PostalZone {
			get { return obj.e(); }
		}
		/// <summary>
		///   Indicates whether to print the RMANumber as a barcode on the label.
		/// </summary>
		[DefaultValue(false)]
		[Browsable(true), Category("USPSShip"), Description("Indicates whether to print the RMANumber as a barcode on the label.")]
		public bool RMABarcode {
			get { return obj.q(); }
			set { try{ obj.a(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Return Materials Authorization number.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("Return Materials Authorization number.")]
		public string RMANumber {
			get { return obj.u(); }
			set { try{ obj.b(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Indicates whether you want the shipping label and Customer Online Label  Record be printed on two separate pages.
		/// </summary>
		[DefaultValue(false)]
		[Browsable(true), Category("USPSShip"), Description("Indicates whether you want the shipping label and Customer Online Label  Record be printed on two separate pages.")]
		public bool SeparateReceipt {
			get { return obj.a4(); }
			// The cast selects the boolean overload on that interface, which the constructor also
			// uses to clear this flag.
			set { try{ ((nsoftware.core.telronex40i8)obj).f(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Identifies the USPS service type (applicable to US domestic shipments) to use in a ship request.
		/// </summary>
		[DefaultValue(ServiceTypes.stUSPSExpress)]
		[Browsable(true), Category("USPSShip"), Description("Identifies the USPS service type (applicable to US domestic shipments) to use in a ship request.")]
		public ServiceTypes ServiceType {
			get { return (ServiceTypes)obj.h(); }
			set { try{ obj.o((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Date package will be mailed.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("Date package will be mailed.")]
		public string ShipDate {
			get { return obj.a0(); }
			set { try{ obj.ac(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///    Contains the collection of special services offered by USPS on shipment level.
		/// </summary>
		[DefaultValue(0L)]
		[Browsable(true), Category("USPSShip"), Description("Contains the collection of special services offered by USPS on shipment level.")]
		public long ShipmentSpecialServices {
			get { return obj.b0(); }
			// The cast selects the long overload; the constructor sets the same value to 0.
			set { try{ ((nsoftware.core.telronex40b6)obj).a(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   Checks the delivery address against the USPS Address Matching System.
		/// </summary>
		[DefaultValue(false)]
		[Browsable(true), Category("USPSShip"), Description("Checks the delivery address against the USPS Address Matching System.")]
		public bool StandardizeAddress {
			get { return obj.t(); }
			set { try{ obj.c(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   A timeout for the component.
		/// </summary>
		[DefaultValue(60)]
		[Browsable(true), Category("USPSShip"), Description("A timeout for the component.")]
		public int Timeout {
			get { return obj.ei(); }
			// Defaults to 60, which the constructor applies through b0(60).
			set { try{ obj.b0(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   The estimated weight for the package to be picked up.
		/// </summary>
		[DefaultValue(0)]
		[Browsable(true), Category("USPSShip"), Description("The estimated weight for the package to be picked up.")]
		public int TotalWeight {
			get { return obj.ad(); }
			set { try{ obj.n(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		/// <summary>
		///   The transaction Id.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShip"), Description("The transaction Id.")]
		public string TransactionId {
			get { return obj.a5(); }
			set { try{ obj.ad(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }}
		}
		#endregion

		#region Methods (29)
		/// <summary>
		///   Cancels a scheduled pickup.
		/// </summary>
		public string CancelPickup(string confirmationNumber) {
			// A key check that was skipped during construction is done once, on the first method
			// call, and rtk_pass then stops it from repeating. If rtk is still null at that point,
			// it is passed as null.
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; }
			try{
				return obj.e(confirmationNumber);
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}
		/// <summary>
		///   Changes a scheduled pickup.
		/// </summary>
		public string ChangePickup(string confirmationNumber) {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; }
			try{
				return obj.g(confirmationNumber);
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}
		/// <summary>
		///   Configures or retrieves the current component configuration.
		/// </summary>
		public string Config(string configurationString) {
			// "NodeID" is answered locally and never reaches the inner object. Every other string
			// is passed through unchanged.
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; } if(configurationString == "NodeID") { return nsoftware.core.telronex40v.a(); }
			try{
				return obj.be(configurationString);
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}
		/// <summary>
		///   Gets the package label.
		/// </summary>
		public void GetPackageLabel() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; }
			try{
				// Results come back through properties such as BarcodeNumber, InsuranceCost,
				// PostalZone and CustomerReceiptB rather than a return value.
				obj.l();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}
		/// <summary>
		///   Obtains the tracking number for a particular package.
		/// </summary>
		public string GetTrackingNumber() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; }
			try{
				return obj.j();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}
		/// <summary>
		///   Determines availability and range of pickup lead days and estimated costs.
		/// </summary>
		public void PickupAvailability() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; }
			try{
				obj.ac();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}
		/// <summary>
		///   Obtains a list of current schedules and a list of archived pickups.
		/// </summary>
		public void PickupInquiry(string confirmationNumber) {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; }
			try{
				obj.f(confirmationNumber);
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}
		/// <summary>
		///   Resets the component's properties.
		/// </summary>
		public void Reset() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; }
			try{
				// The inner object handles the reset. Event subscriptions, InvokeThrough and the
				// stored runtime key are fields of this class and are not passed to it.
				obj.dt();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}
		/// <summary>
		///   Schedules a Package Pickup.
		/// </summary>
		public string SchedulePickup() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(42, typeof(Uspsship), rtk); rtk_pass = true; }
			try{
				return obj.w();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipException(ex); }
		}

		#endregion

		#region Lic Methods
		/// <summary>
		/// One static lock is shared by all instances, so license context swaps in different
		/// instances never overlap.
		/// </summary>
		private static readonly object licenseManagerLock = new object();
		#endregion

		#region Delegates
		public delegate void OnErrorHandler(object sender, UspsshipErrorEventArgs e);
		public delegate void OnNotificationHandler(object sender, UspsshipNotificationEventArgs e);
		public delegate void OnSSLServerAuthenticationHandler(object sender, UspsshipSSLServerAuthenticationEventArgs e);
		public delegate void OnSSLStatusHandler(object sender, UspsshipSSLStatusEventArgs e);
		#endregion
    }

	#region Event Arg Classes

	/// <summary> Information about errors during data delivery.</summary>
	public class UspsshipErrorEventArgs : EventArgs {
		/// <summary>
		/// Free for the application's use. The component never reads it.
		/// </summary>
		private object _AnyData = null;
		/// <summary> Any application data.</summary>
		public object AnyData { get { return _AnyData; } set { _AnyData = value; } } 
		/// <summary>
		/// Set by the dispatcher. It is -1 when the error came from an exception in an application
		/// handler.
		/// </summary>
		internal int _ErrorCode;
		/// <summary> Code of the occurred error.</summary>
		public int ErrorCode { get { return _ErrorCode; } set { _ErrorCode = value; } } 
		internal string _Description;
		/// <summary> Description of the error.</summary>
		public string Description { get { return _Description; } set { _Description = value; } } 
	}

	/// <summary> Notification returned by the server upon successful request (if applicable).</summary>
	public class UspsshipNotificationEventArgs : EventArgs {
		private object _AnyData = null;
		/// <summary> Any application data.</summary>
		public object AnyData { get { return _AnyData; } set { _AnyData = value; } } 
		internal string _Message;
		/// <summary> A message sent by the server to provide additional Web service specific information (if any).</summary>
		public string Message { get { return _Message; } set { _Message = value; } } 
	}

	/// <summary> Fired after the server presents its certificate to the client.</summary>
	/// <remarks> The result of the certificate check is passed in Status. To continue the connection, set Accept to true; to close the connection, set Accept to false.</remarks>
	public class UspsshipSSLServerAuthenticationEventArgs : EventArgs {
		private object _AnyData = null;
		/// <summary> Any application data.</summary>
		public object AnyData { get { return _AnyData; } set { _AnyData = value; } } 
		/// <summary>
		/// The bytes are stored as given by the dispatcher. CertEncoded converts them to a string
		/// on each read.
		/// </summary>
		internal byte[] _CertEncodedB;
		/// <summary> Certificate (PEM/Base64 encoded).</summary>
		public byte[] CertEncodedB {
			get {
				return _CertEncodedB;
			}
			set { _CertEncodedB = value; }
		}
		/// <summary>
		/// <para>Certificate (PEM/Base64 encoded).</para>
		/// </summary>
		public string CertEncoded {
			get {
				// This stays null when no certificate bytes were supplied, rather than becoming an
				// empty string.
				string ret = null;
				if(_CertEncodedB != null)
					ret = nsoftware.core.j2cs.telronex40f.a(_CertEncodedB);
				return ret;
			}
		}
		internal string _CertSubject;
		/// <summary> The full subject of the certificate.</summary>
		public string CertSubject { get { return _CertSubject; } set { _CertSubject = value; } } 
		internal string _CertIssuer;
		/// <summary> The full issuer of the certificate.</summary>
		public string CertIssuer { get { return _CertIssuer; } set { _CertIssuer = value; } } 
		internal string _Status;
		/// <summary> The status of the certificate.</summary>
		public string Status { get { return _Status; } set { _Status = value; } } 
		/// <summary>
		/// Defaults to true, but the dispatcher overwrites it with the caller's incoming value
		/// before any handler runs.
		/// </summary>
		internal bool _Accept = true;
		/// <summary> Should be set to <i>false</i> to not accept the certificate.</summary>
		public bool Accept { get { return _Accept; } set { _Accept = value; } } 
	}

	/// <summary> Shows the progress of the secure connection.</summary>
	/// <remarks> This event is fired for informational purposes to give the user insight into the progress of the secure connection.</remarks>
	public class UspsshipSSLStatusEventArgs : EventArgs {
		private object _AnyData = null;
		/// <summary> Any application data.</summary>
		public object AnyData { get { return _AnyData; } set { _AnyData = value; } } 
		internal string _Message;
		/// <summary> The secure connection's progress message.</summary>
		public string Message { get { return _Message; } set { _Message = value; } } 
	}

	#endregion
}
