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
	///   <para>USPSShipIntl gets USPS international labels and customs forms (CN22, CP72) from your Windows application.</para>
	/// </summary>
	[DefaultEvent("OnSSLStatus")]
	[LicenseProviderAttribute(typeof(UspsshipintlExtraValues))]
	public class Uspsshipintl : System.ComponentModel.Component, nsoftware.core.telronex40bj {
		
		internal nsoftware.core.telronex40b5 obj;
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
		///   Creates an instance of the Uspsshipintl class.
		/// </summary>
		public Uspsshipintl() : this(null, null) {}
		/// <summary>
		///   Creates an instance of the Uspsshipintl class with the specified license key.
		/// </summary>
		public Uspsshipintl(string rtk) : this(null, rtk) {}
		/// <summary>
		///   Creates an instance of the Uspsshipintl class within the specified container.
		/// </summary>
		public Uspsshipintl(IContainer container) : this(container, null) {}

		bool rtk_pass = false;
		/// <summary>
		///   Creates an instance of the Uspsshipintl class within the specified container with the specified license key.
		/// </summary>
		/// <exception cref="InvalidLicenseException">Thrown if no valid license is found.</exception>
		/// <param name="container">An IContainer with which to register this instance.</param>
		/// <param name="rtk">The trial or deployment license key.</param>
		public Uspsshipintl(IContainer container, string rtk) {
			// The component is added to the container before the inner object exists. A container
			// that touches the component during Add would see obj as null.
			if(container != null) container.Add(this);
			// These calls set the startup defaults. Those with DefaultValue attributes should keep
			// matching them, for example Timeout 60 from b0(60), or the designer will treat the
			// defaults as changes and serialize them.
			try {
				obj = new nsoftware.core.telronex40b5(this, this);
				obj.b0(60);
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
					nsoftware.core.telronex40g5.a(43, typeof(Uspsshipintl), rtk);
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
								LicenseManager.Validate(typeof(Uspsshipintl),this);
							} catch (Exception) {
							} finally {
								LicenseManager.UnlockContext(licenseManagerLock);    
								LicenseManager.CurrentContext = old; 
							}
							
						}
					}else license = LicenseManager.Validate(typeof(Uspsshipintl), this);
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
		[Category("USPSShipIntl")]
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
						rtk = nsoftware.core.telronex40g5.a(43, typeof(Uspsshipintl), ref state);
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
		[Editor(typeof(AboutUspsshipintlTypeEditor), typeof(UITypeEditor))]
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
		void nsoftware.core.telronex40bj.b3(byte[] certEncoded, String certSubject, String certIssuer, String status, bool[] accept){
			// SSL Server Authentication event dispatcher
			if(sslServerAuthenticationHandler != null){
				UspsshipintlSSLServerAuthenticationEventArgs e = new UspsshipintlSSLServerAuthenticationEventArgs();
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
						UspsshipintlErrorEventArgs e1 = new UspsshipintlErrorEventArgs();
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
				UspsshipintlSSLStatusEventArgs e = new UspsshipintlSSLStatusEventArgs();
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
						UspsshipintlErrorEventArgs e1 = new UspsshipintlErrorEventArgs();
						e1._ErrorCode = eh.a();
						e1._Description = eh.b();
						errorHandler(this, e1);
					}
					((nsoftware.core.telronex40i0)obj).d(eh);
				}
			}
		}
		#endregion

		#region Properties
		/// <summary>
		///    A set of properties related to firewall access.
		/// </summary>
		/// <remarks>
		///   <para>
		///  <see cref="Uspsshipintl.Firewall">Firewall</see> is a collection of properties related to firewall access.  These properties specify the firewall that is being used and the security credentials to use when authenticating to the firewall.
		///   </para>
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShipIntl"),  Description("A set of properties related to firewall access.")]
		public Firewall Firewall {
			// Each get builds a new wrapper around the current inner value, so changes made to a
			// held wrapper affect the component only to the extent the wrapper shares the inner
			// object. Null is returned when the inner value is null.
			get { nsoftware.core.telronex40ga retval = obj.d7(); return (retval != null) ? new Firewall(retval) : null; }
			set {
				try{
					((nsoftware.core.telronex40g6)obj).a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
			}
		}
		/// <summary>
		/// The designer writes the property into generated code only when the getter returns
		/// non-null.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall() { return Firewall != null; }
		/// <summary>
		///    Refers to a collection of USPSShipIntl packages.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(false), Category("USPSShipIntl"), Description("Collection of packages contained in the shipment (the label is for the first).")]
		public PackageDetailList Packages { get { return new PackageDetailList(obj.ax(), false); } }
		/// <summary>
		///    A set of properties related to proxy access.
		/// </summary>
		/// <remarks>
		///   <para>
		///  <see cref="Uspsshipintl.Proxy">Proxy</see> is a collection of properties related to proxy access.  These properties specify the proxy that is being used and the security credentials to use when authenticating to the proxy.
		///   </para>
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShipIntl"),  Description("A set of properties related to proxy access.")]
		public Proxy Proxy {
			get { nsoftware.core.telronex40ea retval = obj.c5(); return (retval != null) ? new Proxy(retval) : null; }
			set {
				try{
					obj.a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy() { return Proxy != null; }
		/// <summary>
		///   Identifies the recipient's address.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShipIntl"), Description("Identifies the recipient's address.")]
		public AddressDetail RecipientAddress {
			get { nsoftware.core.telronex40at retval = obj.az(); return (retval != null) ? new AddressDetail(retval) : null; }
			set {
				try{
					obj.c(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientAddress() { return RecipientAddress != null; }
		/// <summary>
		///   Identifies the recipient's contact info.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShipIntl"), Description("Identifies the recipient's contact info.")]
		public ContactDetail RecipientContact {
			get { nsoftware.core.telronex40hp retval = obj.bb(); return (retval != null) ? new ContactDetail(retval) : null; }
			set {
				try{
					obj.a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientContact() { return RecipientContact != null; }
		/// <summary>
		///   Identifies the sender's address.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShipIntl"), Description("Identifies the sender's address.")]
		public AddressDetail SenderAddress {
			get { nsoftware.core.telronex40at retval = obj.a9(); return (retval != null) ? new AddressDetail(retval) : null; }
			set {
				try{
					obj.d(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderAddress() { return SenderAddress != null; }
		/// <summary>
		///   Identifies the sender's contact info.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShipIntl"), Description("Identifies the sender's contact info.")]
		public ContactDetail SenderContact {
			get { nsoftware.core.telronex40hp retval = obj.bd(); return (retval != null) ? new ContactDetail(retval) : null; }
			set {
				try{
					obj.b(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderContact() { return SenderContact != null; }
		/// <summary>
		///   Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShipIntl"), Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate."), Editor(typeof(CertificateUITypeEditor),typeof(UITypeEditor))]
		public Certificate SSLAcceptServerCert {
			get { nsoftware.core.telronex40a5 retval = obj.d4(); return (retval != null) ? new Certificate(retval) : null; }
			set {
				try{
					((nsoftware.core.telronex40g6)obj).a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert() { return SSLAcceptServerCert != null; }
		/// <summary>
		///   The certificate to be used during SSL negotiation.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true), Category("USPSShipIntl"), Description("The certificate to be used during SSL negotiation."), Editor(typeof(CertificateUITypeEditor),typeof(UITypeEditor))]
		public Certificate SSLCert {
			get { nsoftware.core.telronex40a5 retval = obj.bp(); return (retval != null) ? new Certificate(retval) : null; }
			set {
				try{
					obj.bq(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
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
		[Browsable(true), Category("USPSShipIntl"), Description("The server certificate for the last established connection."), ReadOnly(true)]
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
		[Browsable(true), Category("USPSShipIntl"), Description("Login information for USPS.")]
		public USPSAccount USPSAccount {
			get { nsoftware.core.telronex40bq retval = obj.bj(); return (retval != null) ? new USPSAccount(retval) : null; }
			set {
				try{
					obj.a(value != null ? value.Unwrap() : null);
				}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeUSPSAccount() { return USPSAccount != null; }
		/// <summary>
		///   User-assigned number for internal use.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("User-assigned number for internal use.")]
		public string CustomerId {
			get { return obj.ba(); }
			set { try{ obj.aa(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Indicates type of label the USPS Server will return.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Indicates type of label the USPS Server will return.")]
		public string LabelOption {
			get { return obj.ay(); }
			set { try{ obj.y(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Postal Office Zip Code where the item will be mailed (if different from ZipCode).
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Postal Office Zip Code where the item will be mailed (if different from ZipCode ).")]
		public string MailingLocation {
			get { return obj.bc(); }
			set { try{ obj.z(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Date package will be mailed.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Date package will be mailed.")]
		public string ShipDate {
			get { return obj.a0(); }
			set { try{ obj.ac(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   A timeout for the component.
		/// </summary>
		[DefaultValue(60)]
		[Browsable(true), Category("USPSShipIntl"), Description("A timeout for the component.")]
		public int Timeout {
			get { return obj.ei(); }
			// Defaults to 60, which the constructor applies through b0(60).
			set { try{ obj.b0(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   The transaction Id.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("The transaction Id.")]
		public string TransactionId {
			get { return obj.a5(); }
			set { try{ obj.ad(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}		/// <summary>
		///   The items declared on the customs form.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(false), Category("USPSShipIntl"), Description("The items declared on the customs form.")]
		public CommodityDetailList CustomsItems { get { return new CommodityDetailList(obj.ag(), false); } }
		/// <summary>
		///   Barcode number of the customs form.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Barcode number of the customs form."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string BarcodeNumber {
			get { return obj.s(); }
		}
		/// <summary>
		///   Number of the certificate that goes with the goods.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Number of the certificate that goes with the goods.")]
		public string CertificateNumber {
			get { return obj.at(); }
			set { try{ obj.d(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Comments on the contents.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Comments on the contents.")]
		public string Comments {
			get { return obj.ap(); }
			set { try{ obj.k(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Type of the contents.
		/// </summary>
		[DefaultValue(UspsshipintlContents.ctSample)]
		[Browsable(true), Category("USPSShipIntl"), Description("Type of the contents.")]
		public UspsshipintlContents ContentsType {
			get { return (UspsshipintlContents)obj.v(); }
			set { try{ obj.k((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Country where the goods were made.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Country where the goods were made.")]
		public string CountryOfOrigin {
			get { return obj.ab(); }
			set { try{ obj.e(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Customs forms the destination requires.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Customs forms the destination requires."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string CustomsForms {
			get { return obj.n(); }
		}
		/// <summary>
		///   File the customs form image is written to (pages as <name>.page<N><ext>).
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("File the customs form image is written to (pages as <name>.page<N><ext>).")]
		public string CustomsFormFile {
			get { return obj.i(); }
			set { try{ obj.s(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Airmail or surface delivery.
		/// </summary>
		[DefaultValue(UspsshipintlDeliveryTypes.dtAirmail)]
		[Browsable(true), Category("USPSShipIntl"), Description("Airmail or surface delivery.")]
		public UspsshipintlDeliveryTypes DeliveryType {
			get { return (UspsshipintlDeliveryTypes)obj.ak(); }
			set { try{ obj.m((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Harmonized tariff number of the contents.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Harmonized tariff number of the contents.")]
		public string HSTariffNumber {
			get { return obj.aw(); }
			set { try{ obj.o(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   How the label pages are laid out in the image files.
		/// </summary>
		[DefaultValue(UspsshipintlImageLayouts.ilOnePerFile)]
		[Browsable(true), Category("USPSShipIntl"), Description("How the label pages are laid out in the image files.")]
		public UspsshipintlImageLayouts ImageLayout {
			get { return (UspsshipintlImageLayouts)obj.ae(); }
			set { try{ obj.i((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Instructions that come with the customs form.
		/// </summary>
		[ReadOnly(true)]
		[Browsable(false), Category("USPSShipIntl"), Description("Instructions that come with the customs form."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public byte[] InstructionsB {
			get { return obj.ah(); }
		}
		/// <summary>
		///   File the instructions of the customs form are written to.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("File the instructions of the customs form are written to.")]
		public string InstructionsFile {
			get { return obj.ai(); }
			set { try{ obj.r(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Insurance number of the package.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Insurance number of the package.")]
		public string InsuredNumber {
			get { return obj.aj(); }
			set { try{ obj.n(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Invoice number of the goods.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Invoice number of the goods.")]
		public string InvoiceNumber {
			get { return obj.al(); }
			set { try{ obj.t(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Type of label image.
		/// </summary>
		[DefaultValue(UspsshipintlLabelImageTypes.sitPDF)]
		[Browsable(true), Category("USPSShipIntl"), Description("Type of label image.")]
		public UspsshipintlLabelImageTypes LabelImageType {
			get { return (UspsshipintlLabelImageTypes)obj.a7(); }
			set { try{ obj.p((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Export license number.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Export license number.")]
		public string LicenseNumber {
			get { return obj.l(); }
			set { try{ obj.q(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   What happens to a package that cannot be delivered.
		/// </summary>
		[DefaultValue(UspsshipintlNonDeliveryOptions.ndoReturn)]
		[Browsable(true), Category("USPSShipIntl"), Description("What happens to a package that cannot be delivered.")]
		public UspsshipintlNonDeliveryOptions NonDeliveryOption {
			get { return (UspsshipintlNonDeliveryOptions)obj.w(); }
			set { try{ obj.h((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Notes the service returned.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Notes the service returned."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Notes {
			get { return obj.aq(); }
		}
		/// <summary>
		///   Observations on the destination country.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Observations on the destination country."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Observations {
			get { return obj.h(); }
		}
		/// <summary>
		///   Indemnity coverage of the parcel.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Indemnity coverage of the parcel."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string ParcelIndemnityCoverage {
			get { return obj.af(); }
		}
		/// <summary>
		///   The postage provider to use.
		/// </summary>
		[DefaultValue(UspsshipintlPostageProviders.ppNone)]
		[Browsable(true), Category("USPSShipIntl"), Description("The postage provider to use.")]
		public UspsshipintlPostageProviders PostageProvider {
			get { return (UspsshipintlPostageProviders)obj.bm(); }
			set { try{ obj.w((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Goods the destination country prohibits.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Goods the destination country prohibits."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Prohibitions {
			get { return obj.@as(); }
		}
		/// <summary>
		///   Customs reference of the recipient.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Customs reference of the recipient.")]
		public string RecipientCustomsReference {
			get { return obj.x(); }
			set { try{ obj.a(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Customs regulations of the destination country.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Customs regulations of the destination country."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Regulations {
			get { return obj.ar(); }
		}
		/// <summary>
		///   Restrictions of the destination country.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Restrictions of the destination country."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Restrictions {
			get { return obj.p(); }
		}
		/// <summary>
		///   Insured value in special drawing rights.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Insured value in special drawing rights.")]
		public string SDRInsuredValue {
			get { return obj.r(); }
			set { try{ obj.h(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Value of the contents in special drawing rights.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Value of the contents in special drawing rights."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string SDRValue {
			get { return obj.am(); }
		}
		/// <summary>
		///   Customs reference of the sender.
		/// </summary>
		[DefaultValue("")]
		[Browsable(true), Category("USPSShipIntl"), Description("Customs reference of the sender.")]
		public string SenderCustomsReference {
			get { return obj.k(); }
			set { try{ obj.j(value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Identifies the USPS international service type.
		/// </summary>
		[DefaultValue(ServiceTypes.stUSPSExpressMailInternational)]
		[Browsable(true), Category("USPSShipIntl"), Description("Identifies the USPS international service type.")]
		public ServiceTypes ServiceType {
			get { return (ServiceTypes)obj.au(); }
			set { try{ obj.l((int)value); } catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }}
		}
		/// <summary>
		///   Total value of the contents.
		/// </summary>
		[DefaultValue("")]
		[ReadOnly(true)]
		[Browsable(true), Category("USPSShipIntl"), Description("Total value of the contents."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string TotalValue {
			get { return obj.ad(); }
		}
		#endregion

		#region Methods
		/// <summary>
		///   Configures or retrieves the current component configuration.
		/// </summary>
		public string Config(string configurationString) {
			// "NodeID" is answered locally and never reaches the inner object. Every other string
			// is passed through unchanged.
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(43, typeof(Uspsshipintl), rtk); rtk_pass = true; } if(configurationString == "NodeID") { return nsoftware.core.telronex40v.a(); }
			try{
				return obj.be(configurationString);
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
		}
		/// <summary>
		///   Gets the CN22 customs form (written to CustomsFormFile).
		/// </summary>
		public void GetCN22Form() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(43, typeof(Uspsshipintl), rtk); rtk_pass = true; }
			try{
				obj.g();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
		}
		/// <summary>
		///   Gets the CP72 customs form (written to CustomsFormFile).
		/// </summary>
		public void GetCP72Form() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(43, typeof(Uspsshipintl), rtk); rtk_pass = true; }
			try{
				obj.an();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
		}
		/// <summary>
		///   Gets the international label of the first package.
		/// </summary>
		public void GetPackageLabel() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(43, typeof(Uspsshipintl), rtk); rtk_pass = true; }
			try{
				obj.t();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
		}
		/// <summary>
		///   Resets the component's properties.
		/// </summary>
		public void Reset() {
			if(!rtk_pass){ nsoftware.core.telronex40g5.a(43, typeof(Uspsshipintl), rtk); rtk_pass = true; }
			try{
				obj.dt();
			}catch(nsoftware.core.telronex40eh ex){ throw new InShipUspsshipintlException(ex); }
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
		public delegate void OnErrorHandler(object sender, UspsshipintlErrorEventArgs e);
		public delegate void OnNotificationHandler(object sender, UspsshipintlNotificationEventArgs e);
		public delegate void OnSSLServerAuthenticationHandler(object sender, UspsshipintlSSLServerAuthenticationEventArgs e);
		public delegate void OnSSLStatusHandler(object sender, UspsshipintlSSLStatusEventArgs e);
		#endregion
    }

	#region Event Arg Classes

	/// <summary> Information about errors during data delivery.</summary>
	public class UspsshipintlErrorEventArgs : EventArgs {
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
	public class UspsshipintlNotificationEventArgs : EventArgs {
		private object _AnyData = null;
		/// <summary> Any application data.</summary>
		public object AnyData { get { return _AnyData; } set { _AnyData = value; } } 
		internal string _Message;
		/// <summary> A message sent by the server to provide additional Web service specific information (if any).</summary>
		public string Message { get { return _Message; } set { _Message = value; } } 
	}

	/// <summary> Fired after the server presents its certificate to the client.</summary>
	/// <remarks> The result of the certificate check is passed in Status. To continue the connection, set Accept to true; to close the connection, set Accept to false.</remarks>
	public class UspsshipintlSSLServerAuthenticationEventArgs : EventArgs {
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
	public class UspsshipintlSSLStatusEventArgs : EventArgs {
		private object _AnyData = null;
		/// <summary> Any application data.</summary>
		public object AnyData { get { return _AnyData; } set { _AnyData = value; } } 
		internal string _Message;
		/// <summary> The secure connection's progress message.</summary>
		public string Message { get { return _Message; } set { _Message = value; } } 
	}

	#endregion
}
