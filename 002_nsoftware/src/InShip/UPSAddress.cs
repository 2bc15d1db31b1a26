/*
 * Wraps the engine held in obj as a designer-friendly component. Most properties forward to obj
 * getters and setters and turn its telronex40eh errors into InShipUpsaddressException, and
 * ValidateAddress, Reset and Config call into obj. Licensing is settled in the constructor in one
 * of three ways: through telronex40i0, through a supplied runtime key, or through
 * LicenseManager.Validate, which reaches UpsaddressExtraValues.GetLicense via the LicenseProvider
 * attribute. Any check the constructor left undone is run by the first method call, tracked by
 * rtk_pass. The private Fire methods and the explicit telronex40bj members each build an
 * event-args object, raise the matching event directly or through InvokeThrough, and report
 * handler failures to obj.d.
 */
namespace nsoftware.InShip {
	using System;
	using System.Text;
	using System.Runtime.InteropServices;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Runtime.CompilerServices;

    using nsoftware.core;
    using nsoftware.core.j2cs;


	internal class UpsaddressExtraValues : System.ComponentModel.LicenseProvider
	{

		/// <summary>
		/// Same flow as the Shiprequest provider, but passes 30 instead of 50 to telronex40g5. The
		/// instance must be an Upsaddress.
		/// </summary>
		public override System.ComponentModel.License GetLicense(System.ComponentModel.LicenseContext context, System.Type type, object instance, bool allowExceptions)
		{
            int result = 0;
			telronex40ae runtimeLicense = null;
			if (null == context)
				return null;

			// At runtime a key already held by the context is preferred. If it has none, control
			// falls through to the same lookup used at design time.
			if(context.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime)
			{
				string license = context.GetSavedLicenseKey(type, null);
                if (license != null) {
                    // The trailing "\0" gives telronex40ae a NUL-terminated byte buffer in the system
                    // default encoding.
                    runtimeLicense = new telronex40ae(Encoding.Default.GetBytes(license + "\0"));
                    // Storing the key through RuntimeLicense puts it in the component's rtk field,
                    // so the first Config, Reset or ValidateAddress call passes that key to
                    // telronex40g5.a.
                    Upsaddress c = (Upsaddress)instance;
                    c.RuntimeLicense = license;
                }
				if (runtimeLicense != null)
					return runtimeLicense;
			}

			if (runtimeLicense == null)
			{
                string license = null;
                // Any exception from the lookup is dropped and license stays null, in which case
                // nothing is saved to the context.
                try { license = telronex40g5.a(30, type, ref result); }
				catch (Exception e) { }
				// A context that records keys, such as a design-time one, can hand this key back
				// later through GetSavedLicenseKey.
				if (license != null)
					context.SetSavedLicenseKey(type, license);
			}
            // Every non-null context ends here or at the earlier return, so a real context never
            // gets null back; this telronex40ae carries no key bytes.
            return new telronex40ae(null);
		}
	}

	/// <summary>
	/// Design-time editor for the About property, hidden from COM.
	/// </summary>
	[ComVisibleAttribute(false)]
	public class AboutUpsaddressTypeEditor : telronex40av									
	{
		/// <summary>
		/// Delegates to the inherited a helper, passing the same 30 used by the license calls in
		/// this file, and returns its result as the edited value.
		/// </summary>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			return base.a(30, context, provider, value);
		}
	}

	/// <summary>Errors thrown by UPSAddress.</summary>
	[Serializable] 
	public class InShipUpsaddressException : InShipException
	{
		/// <summary>
		/// The parameterless, message and inner-exception constructors pass straight through to
		/// InShipException.
		/// </summary>
		public InShipUpsaddressException() : base() {}
		
		public InShipUpsaddressException(String msg) : base(msg) { }
		
		public InShipUpsaddressException(String msg, Exception e) : base(msg, e) { }
		
		/// <summary>
		/// Lets a serialized InShipUpsaddressException be rebuilt; the class adds no fields of its
		/// own.
		/// </summary>
		protected InShipUpsaddressException(System.Runtime.Serialization.SerializationInfo info, 
											System.Runtime.Serialization.StreamingContext context) : 
											base(info, context) { }

		/// <summary>
		/// Callers need the serialization-formatter permission, and only what the base class writes
		/// is stored.
		/// </summary>
		[System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand,
																 SerializationFormatter=true)]
		public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, 
										   System.Runtime.Serialization.StreamingContext context)
		{
			base.GetObjectData(info, context);
		}

		// All Exceptions must have a constructor like this for base calls from subclasses
		internal InShipUpsaddressException(telronex40eh e) : base(e) { }
	} // InShipUpsaddressException
	
	#region EventArg Classes
	/// <summary>
	/// Built by FireError for OnError handlers. The internal fields are filled before the handler
	/// runs and are exposed read-only.
	/// </summary>
	public class UpsaddressErrorEventArgs : System.EventArgs
	{

		/// <summary>The error code, as returned by the server.</summary>
		public int ErrorCode
		{
			get { return _ErrorCode; }
		}
		internal int _ErrorCode = 0;

		/// <summary>The error message, as returned by the server.</summary>
		public string Description
		{
			get { return _Description; }
		}
		internal string _Description = null;
	}

	/// <summary>
	/// Built by FireNotification; Message holds whatever text was passed in, possibly null.
	/// </summary>
	public class UpsaddressNotificationEventArgs : System.EventArgs
	{

		/// <summary>The notification message returned by the server (if applicable).</summary>
		public string Message
		{
			get { return _Message; }
		}
		internal string _Message = null;
	}

	/// <summary>
	/// Built by the telronex40bj.b3 member from its certificate arguments. Accept is the only value
	/// handlers may write, and b3 copies it back to its caller.
	/// </summary>
	public class UpsaddressSSLServerAuthenticationEventArgs : System.EventArgs
	{

		/// <summary>The encoded server certificate.</summary>
		public byte[] CertEncodedB
		{
			get { return _CertEncodedB; }
		}
        /// <summary>
        /// Text form of CertEncodedB produced by telronex40f.a. It is computed again on every read.
        /// </summary>
        public string CertEncoded {
             get { return telronex40f.a(CertEncodedB); }
        }
		internal byte[] _CertEncodedB = null;

		/// <summary>The server certificate's subject.</summary>
		public string CertSubject
		{
			get { return _CertSubject; }
		}
		internal string _CertSubject = null;

		/// <summary>The issuer of the server certificate.</summary>
		public string CertIssuer
		{
			get { return _CertIssuer; }
		}
		internal string _CertIssuer = null;

		/// <summary>Status messages may be returned in this optional parameter.</summary>
		public string Status
		{
			get { return _Status; }
		}
		internal string _Status = null;

		/// <summary>Set this to false to terminate the secure connection if the server is not recognized.</summary>
		public bool Accept
		{
			get { return _Accept; }
			set { _Accept = value; }
		}
		/// <summary>
		/// The false default is overwritten in b3 by accept[0] before any handler sees it.
		/// </summary>
		internal bool _Accept = false;
	}

	/// <summary>
	/// Built by telronex40bj.b2 for OnSSLStatus handlers.
	/// </summary>
	public class UpsaddressSSLStatusEventArgs : System.EventArgs
	{

		/// <summary>Message is the text string received from the secure channel.</summary>
		public string Message
		{
			get { return _Message; }
		}
		internal string _Message = null;
	}
	#endregion //EventArg Classes

	/// <summary>
	/// LicenseManager.Validate finds this attribute and calls UpsaddressExtraValues.GetLicense for
	/// this type. OnSSLStatus is the event a designer treats as the default.
	/// </summary>
	[LicenseProvider(typeof(UpsaddressExtraValues))]
    [DefaultEvent("OnSSLStatus")]
	public class Upsaddress : System.ComponentModel.Component, telronex40cq {

        /// <summary>
        /// Holds every property value behind this component; most public members forward to one of
        /// its methods.
        /// </summary>
        internal telronex40ih obj;

        /// <summary>
        /// Runtime key, set by the constructor or the RuntimeLicense setter, or filled lazily by
        /// the RuntimeLicense getter. It is passed to telronex40g5.a on the first method call when
        /// rtk_pass is still false.
        /// </summary>
        private string rtk;
        /// <summary>
        /// License returned by LicenseManager.Validate on the plain constructor path; MyDispose
        /// disposes it.
        /// </summary>
        private System.ComponentModel.License lob;
        /// <summary>
        /// LockContext and UnlockContext must be given the same object, so one static instance is
        /// shared by all components.
        /// </summary>
        private static readonly object licenseManagerLock = new object();

        private static object GetHttpContextBase()
        {
            return null;
        }
        /// <summary>
        /// Any exception from GetHttpContextBase becomes null, so callers only need a null check.
        /// </summary>
        private static object GetHttpContext()
        {
            try
            {
                return GetHttpContextBase();
            }
            catch
            {
                return null;
            }
        }

        /// <summary>Creates a new instance of InShip UPSAddress.</summary>
        public Upsaddress() : this(null, null) { }
        /// <summary>
        /// Supplying rtk takes the direct key path in the main constructor instead of
        /// LicenseManager.Validate.
        /// </summary>
        public Upsaddress(string rtk) : this(null, rtk) { }

        /// <summary>Creates a new instance of InShip UPSAddress.</summary>
        public Upsaddress(System.ComponentModel.IContainer container) : this(container, null) { }

        /// <summary>
        /// Set once licensing has been satisfied, so later method calls skip the telronex40g5 check.
        /// </summary>
        bool rtk_pass = false;

        /// <summary>Creates a new instance of InShip UPSAddress.</summary>
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Reliability", "CA2000:Dispose objects before losing scope")]
        public Upsaddress(System.ComponentModel.IContainer container, string rtk)
        {
            // Once added, the container disposes this component along with its other members.
            if (container != null) container.Add(this);
            // obj.b("") and obj.b0(60) are the calls the Aggregate and Timeout setters make. A new
            // component therefore starts with an empty Aggregate and a Timeout of 60, matching
            // their DefaultValue attributes. A telronex40eh from these calls is caught; obj stays
            // null only if the telronex40ih constructor itself throws.
            try { obj = new telronex40ih(this, this); obj.b(""); obj.b0(60); }
            catch (telronex40eh) { }
            // When telronex40i0.a() is true, no key check is done now or later, because rtk_pass
            // is set.
            if (telronex40i0.a()) {
                rtk_pass = true;
            }
            else {
                if (rtk != null) {
                    this.rtk = rtk;
                    // The key is checked once here and rtk_pass is set, so later method calls skip
                    // the check.
                    telronex40g5.a(30, typeof(Upsaddress), rtk);
                    rtk_pass = true;
                } else if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
                    lock (typeof(LicenseManager))
                    {
                        LicenseContext old = LicenseManager.CurrentContext;
                        try
                        {
                            LicenseManager.CurrentContext = new telronex40ei();
                            // Locking the context stops other code from replacing CurrentContext
                            // while Validate runs with the telronex40ei context.
                            LicenseManager.LockContext(licenseManagerLock);                            
                            LicenseManager.Validate(typeof(Upsaddress), this);
                        }
                        catch (Exception) {

                        }
                        finally
                        {
                            LicenseManager.UnlockContext(licenseManagerLock);
                            LicenseManager.CurrentContext = old;
                        }
                    }
                }
                else
                {
                    // Validate calls UpsaddressExtraValues.GetLicense, which may set rtk through
                    // RuntimeLicense. rtk_pass stays false here, so the first method call still
                    // runs telronex40g5.a with rtk.
                    lob = LicenseManager.Validate(typeof(Upsaddress), this);
                }
            }
        }

        /// <summary>
        /// lob is cleared after disposal, so a second call does not dispose it again; obj is
        /// disposed when present.
        /// </summary>
        private void MyDispose() {
            if (lob != null) {
                lob.Dispose(); lob = null;
            }
			if (obj != null) obj.Dispose();
        }

        #region Design

		[Category("UPSAddress")]
		[Browsable(false)]
		[Description("Runtime license key (derived automatically from the development license).")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DefaultValue("")]
		public string RuntimeLicense {
			get {
				// A non-empty stored key is returned as is. Otherwise the getter looks the key up
				// and keeps the result in rtk, even when that result is null.
				if (rtk != null && rtk.Length > 0)
					return rtk; 
				else
				{
					try
					{
                        int result = 0;
						rtk = telronex40g5.a(30, typeof(Upsaddress), ref result);
					}
					catch (Exception e) { }
					// Callers always get a string: null becomes the empty string, matching
					// DefaultValue("").
					return (rtk == null) ? "" : rtk;
				}
			}
			// Example: setting "abc" stores it, and setting null or "" leaves rtk unchanged.
			// Setting "-" first stores "-", then the second test clears rtk to null, so the next
			// get performs a fresh lookup.
			set {
				if (value != null && value.Length > 0) rtk = value; 
				if (value == "-") rtk = null; 
			}
		}
		
		/// <summary>
		/// MyDispose runs first, and the finally makes base.Dispose run even if MyDispose throws.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			try { MyDispose(); }
			finally { base.Dispose(disposing); }
		}

		/// <summary>Information about the component. Click to visit the product web page.</summary>
		[ParenthesizePropertyName(true)]
		[Description("Information about the component. Click to visit the product web page.")]
		[Editor(typeof(AboutUpsaddressTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[DefaultValue("Shipping Integrator V4 - www.nsoftware.example")]
		public string About
		{
			get { return "Shipping Integrator V4 [Build 4335]"; }
			// The setter discards the value, so the text stays fixed while designers can still
			// assign it.
			set { }
		}

		#endregion //Design

		#region Events

		/// <summary>
		/// Each event has its own delegate type with the matching event-args class, and handlers
		/// receive this component as sender.
		/// </summary>
		public delegate void OnErrorHandler(object sender, UpsaddressErrorEventArgs e);
		[Description("Information about errors during data delivery.")]
		public event OnErrorHandler OnError;

		public delegate void OnNotificationHandler(object sender, UpsaddressNotificationEventArgs e);
		[Description("Notification returned by the server upon successful request (if applicable).")]
		public event OnNotificationHandler OnNotification;

		public delegate void OnSSLServerAuthenticationHandler(object sender, UpsaddressSSLServerAuthenticationEventArgs e);
        [Description("Fired after the server presents its certificate to the client.")]
        public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;

		public delegate void OnSSLStatusHandler(object sender, UpsaddressSSLStatusEventArgs e);
		[Description("Shows the progress of the secure connection.")]
        public event OnSSLStatusHandler OnSSLStatus;
		#endregion //Events
		
		
        /// <summary>
        /// Set this value to a valid control to synchronize when the events are fired.
        /// </summary>
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2213:DisposableFieldsShould Be Disposed")] private Control invoker;

		/// <summary>
		/// If this control reports InvokeRequired on the raising thread, every Fire method marshals
		/// its event onto the control's thread. Otherwise handlers run on the raising thread.
		/// </summary>
		[Browsable(true)]
		[DefaultValue(null)]
		[Description("If set to a valid Control, all event calls are synchronized through it.")]
		public Control InvokeThrough {
            get { return invoker; }
            set { invoker = value; }
        }

		[Browsable(false)]
		[Description("Gets or sets an object that can be used to synchronize access to this component.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public object SyncRoot {
            // Both directions pass straight through to obj, which keeps the synchronization
            // object.
            get { return obj.et(); }
            set { obj.f(value); }
        }
        #region Function invokers

        /// <summary>
        /// Returns at once when nothing is subscribed, so no event-args object is built.
        /// </summary>
        private void FireError(int errorCode, string description)
		{
			if (OnError == null) return;
			UpsaddressErrorEventArgs e = new UpsaddressErrorEventArgs();
			e._ErrorCode = errorCode;
			e._Description = description;
            // A handler exception is wrapped as a telronex40eh with code -1 and the prefix
            // "External application error: ", then handed to obj.d. OnError is not raised again
            // here, since that would re-enter this same path.
            try
            {
                // InvokeRequired is true when the current thread did not create the control.
                if (invoker != null && invoker.InvokeRequired)
                {
                    // All four raising methods lock this same object, so marshaled raises of
                    // different events run one at a time.
                    lock (this)
                    {
                        IAsyncResult ar = invoker.BeginInvoke(OnError, new object[] { this, e });
                        // Polls every 10 units through telronex40h3 instead of blocking on EndInvoke,
                        // so this thread keeps servicing work while waiting. EndInvoke afterwards
                        // rethrows any handler exception.
                        while (!ar.IsCompleted)
                        {
                            telronex40h3.a(this, 10);
                        }
                        invoker.EndInvoke(ar);
                    }
                }
				else OnError(this, e);
            }
            catch (Exception ex) { telronex40eh err = new telronex40eh(ex, -1, "External application error: " + ex.Message); obj.d(err); }
        }

		/// <summary>
		/// Works like FireError, but its catch also raises OnError directly, without InvokeThrough,
		/// with the wrapped code and description before handing the error to obj.d.
		/// </summary>
		private void FireNotification(string message)
		{
			if (OnNotification == null) return;
			UpsaddressNotificationEventArgs e = new UpsaddressNotificationEventArgs();
			e._Message = message;
            try
            {
                if (invoker != null && invoker.InvokeRequired)
                {
                    lock (this)
                    {
                        IAsyncResult ar = invoker.BeginInvoke(OnNotification, new object[] { this, e });
                        while (!ar.IsCompleted)
                        {
                            telronex40h3.a(this, 10);
                        }
                        invoker.EndInvoke(ar);
                    }
                }
				else OnNotification(this, e);
            }
            catch (Exception ex) { telronex40eh err = new telronex40eh(ex, -1, "External application error: " + ex.Message); if (OnError != null) { UpsaddressErrorEventArgs errorArgs = new UpsaddressErrorEventArgs(); errorArgs._ErrorCode=err.a(); errorArgs._Description=err.b(); OnError(this, errorArgs);} obj.d(err); }
        }
        /// <summary>
        /// Explicit telronex40bj member that treats accept as an in-out flag: accept[0] seeds
        /// Accept and then receives the handler's final value.
        /// </summary>
        void telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept)
        {
            // With no subscriber, accept[0] is left as it came in.
            if (OnSSLServerAuthentication == null) return;
            UpsaddressSSLServerAuthenticationEventArgs e = new UpsaddressSSLServerAuthenticationEventArgs();
            e._CertEncodedB = certEncoded;
            e._CertSubject = certSubject;
            e._CertIssuer = certIssuer;
            e._Status = status;
            e._Accept = accept[0];
            try
            {
                if (invoker != null && invoker.InvokeRequired)
                {
                    lock (this)
                    {
                        IAsyncResult ar = invoker.BeginInvoke(OnSSLServerAuthentication, new object[] { this, e });
                        while (!ar.IsCompleted)
                        {
                            telronex40h3.a(this, 10);
                        }
                        invoker.EndInvoke(ar);
                    }
                }
				else OnSSLServerAuthentication(this, e);
            }
            catch (Exception ex) { telronex40eh err = new telronex40eh(ex, -1, "External application error: " + ex.Message); if (OnError != null) { UpsaddressErrorEventArgs errorArgs = new UpsaddressErrorEventArgs(); errorArgs._ErrorCode=err.a(); errorArgs._Description=err.b(); OnError(this, errorArgs);} obj.d(err); }
            // Runs after the try, so the value is copied back even when the handler threw. For
            // example, a handler that sets Accept to true and then throws still leaves accept[0]
            // true.
            accept[0] = e._Accept;
        }
        /// <summary>
        /// Explicit telronex40bj member that raises OnSSLStatus with the same marshaling and error
        /// reporting as b3, but has nothing to copy back.
        /// </summary>
        void telronex40bj.b2(string message)
        {
            if (OnSSLStatus == null) return;
            UpsaddressSSLStatusEventArgs e = new UpsaddressSSLStatusEventArgs();
            e._Message = message;
            try
            {
                if (invoker != null && invoker.InvokeRequired)
                {
                    lock (this)
                    {
                        IAsyncResult ar = invoker.BeginInvoke(OnSSLStatus, new object[] { this, e });
                        while (!ar.IsCompleted)
                        {
                            telronex40h3.a(this, 10);
                        }
                        invoker.EndInvoke(ar);
                    }
                }
				else OnSSLStatus(this, e);
            }
            catch (Exception ex) { telronex40eh err = new telronex40eh(ex, -1, "External application error: " + ex.Message); if (OnError != null) { UpsaddressErrorEventArgs errorArgs = new UpsaddressErrorEventArgs(); errorArgs._ErrorCode=err.a(); errorArgs._Description=err.b(); OnError(this, errorArgs);} obj.d(err); }
        }
        #endregion //FireInvokers


        #region Properties

		/// <summary>Identifies the address to be validated.</summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
        [Category("UPSAddress")]
		[Description("Identifies the address to be validated.")]
		public AddressDetail Address { 
			get {
				// Each read wraps the value from obj.c in a new AddressDetail, or returns null
				// when obj has none.
				telronex40at retVal = obj.c(); 
                return retVal == null ? null : new AddressDetail(retVal);
			}
			set {
				// A null value is passed on as null; otherwise Unwrap hands obj the inner object,
				// and the argument type selects the overload of a.
				try { obj.a((value == null) ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
			} 
		}

		/// <summary>
		/// Designers call ShouldSerializeAddress to decide whether to write Address into generated
		/// code, so a null Address is skipped.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeAddress() {
			return !(Address == null);
		}

		/// <summary>A set of properties related to firewall access.</summary>
		[Description("A set of properties related to firewall access.")]
		[Browsable(true)]
		[Category("UPSAddress")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Firewall Firewall {
			get {
				telronex40ga retVal = obj.d7();
                return retVal == null ? null : new Firewall(retVal);
			}
			set {
				// The cast to telronex40g6 picks the overload of a that takes a firewall value, since
				// several setters share the name a.
				try { ((telronex40g6)obj).a((value == null) ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall() {
			return !(this.Firewall == null);
		}
		
		[Browsable(true)]
        [Category("UPSAddress")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[Description("Collection of address candidates that meet the search criteria.")]
        public MatchDetailList Matches  {
            get {
                // A new MatchDetailList is built around obj.b() on every read, and there is no
                // setter.
                return new MatchDetailList(obj.b(), true);
            }
        }


		/// <summary>A set of properties related to proxy access.</summary>
		[Browsable(true)]
		[Description("A set of properties related to proxy access.")]
		[Category("UPSAddress")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Proxy Proxy {
			get {
				telronex40ea retVal = obj.c5();
                return retVal == null ? null : new Proxy(retVal);
			}
			set {
				// No cast is needed here: the Unwrap result's type alone picks the overload of a.
				try { obj.a((value == null) ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy() {
			return !(this.Proxy == null);
		}

		/// <summary>Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.</summary>
		[Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Category("UPSAddress")]
		[Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
		public Certificate SSLAcceptServerCert {
			get {
				telronex40a5 retVal = obj.d4(); 
                return retVal == null ? null : new Certificate(retVal);
			}
			set {
				// Like the Firewall setter, this goes through telronex40g6 to choose the certificate
				// overload of a.
				try { ((telronex40g6)obj).a((value == null) ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert() {
			return !(SSLAcceptServerCert == null);
		}

		/// <summary>The certificate to be used during SSL negotiation.</summary>
		[Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Category("UPSAddress")]
		[Description("The certificate to be used during SSL negotiation.")]
		public Certificate SSLCert {
			get {
				telronex40a5 retVal = obj.bp(); 
                return retVal == null ? null : new Certificate(retVal);
			}
			set {
				try { obj.bq((value == null) ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert() {
			return !(SSLCert == null);
		}

		/// <summary>The server certificate for the last established connection.</summary>
		[Browsable(true)]
		[Category("UPSAddress")]
		[Description("The server certificate for the last established connection.")]
		[ReadOnly(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Certificate SSLServerCert {
			get {
				telronex40a5 retVal = obj.df(); 
                return retVal == null ? null : new Certificate(retVal);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert() {
            // The server certificate is read-only and comes from the last connection, so the
            // designer never writes it.
            return false;
		}

		/// <summary>Login information for UPS.</summary>
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Category("UPSAddress")]
		[Description("Login information for UPS.")]
		public UPSAccount UPSAccount {
			get {
				telronex40bb retVal = obj.a7(); 
                return retVal == null ? null : new UPSAccount(retVal);
			}
			set {
				try { obj.a((value == null) ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeUPSAccount() {
			return !(this.UPSAccount == null);
		}

		/// <summary>String representing the list of address candidates (if any).</summary>
		[Browsable(true)]
		[DefaultValue("")]
		[Description("String representing the list of address candidates (if any).")]
		[Category("UPSAddress")]
		public string Aggregate {
			get {
				// Reads obj.f() and writes through obj.b, the same call the constructor makes with
				// an empty string.
				return obj.f();
			}
			set {
				try { obj.b(value); }
				catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
			}
		}

		/// <summary>A timeout for the component.</summary>
		[DefaultValue(60)]
		[Browsable(true)]
		[Description("A timeout for the component.")]
		[Category("UPSAddress")]
		public int Timeout {
			get {
				// Reads obj.ei() and writes through obj.b0, the same call the constructor makes
				// with 60.
				return obj.ei();
			}
			set {
				try { obj.b0(value); }
				catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
			}
		}
        #endregion //Properties

        #region Methods

        /*
         * Sets or retrieves a configuration setting.
         */
        public string Config(string configurationString)
        {
            // Runs the key check with rtk on the first call to Config, Reset or ValidateAddress
            // when the constructor left rtk_pass false, so it runs at most once per instance. If
            // the check throws, the flag stays false and the exception reaches the caller
            // unwrapped.
            if (!rtk_pass)
            {
                telronex40g5.a(30, typeof(Upsaddress), rtk);
                rtk_pass = true;
            }
			// "NodeID" is answered locally by telronex40v and never reaches the engine.
			if (configurationString == "NodeID")
			{
				return telronex40v.a();
			}
            // Any other string goes to obj.be, whether it reads or sets a value, and its result is
            // returned.
            try { return obj.be(configurationString); }
            catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
        }

		/// <summary>Resets the component to its original state.</summary>
		public void Reset() {
            if (!rtk_pass)
            {
                telronex40g5.a(30, typeof(Upsaddress), rtk);
                rtk_pass = true;
            }
            // obj.cw() does the reset, and its errors are rewrapped as InShipUpsaddressException.
            try { obj.cw(); }
			catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
		}

		/// <summary>Validates the specified address.</summary>
		public void ValidateAddress() {
            if (!rtk_pass)
            {
                telronex40g5.a(30, typeof(Upsaddress), rtk);
                rtk_pass = true;
            }
            // obj.e() carries out the validation, and a telronex40eh from it becomes
            // InShipUpsaddressException.
            try { obj.e(); }
			catch (telronex40eh e) { throw new InShipUpsaddressException(e); }
		}
        #endregion // Methods
	}
} // nsoftware.InShip
