/*
 * Wraps an internal engine object as a designer-friendly .NET component. The constructor creates
 * the engine with a 60-second timeout and then runs one of several license paths. The public
 * properties convert between engine objects and public wrapper types, while RegisterCSPUser,
 * Subscribe and Config forward to the engine after a one-time key step guarded by rtk_pass. The
 * engine calls back through explicit interface methods, which copy its data into event-args
 * objects and raise the public events, marshalled through the InvokeThrough control when it needs
 * it. The file also holds the license provider, the About editor, and an exception and event-args
 * types for Fedexrates.
 */
using System;
using System.Text;
using System.Runtime.InteropServices;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
	/// <summary>
	/// Fedexmgr Component
	/// <p>The Fedexmgr component is intended for use as a tool or account management module for components of the FedEx family, which currently comprises Fedexsvc and Fedexrates.</p>
	/// <p>Fedexmgr offers an easy interface to the tasks of configuring and retrieving information about subscriber or user accounts.</p>
	/// </summary>
	
	[DefaultEvent("OnSSLStatus")]
	[LicenseProviderAttribute(typeof(FedexmgrExtraValues))]
	public class  Fedexmgr : System.ComponentModel.Component, telronex40co {


		// Private logic.
		internal telronex40o obj;
		
		// Runtime license 
		private string rtk;
		/// <summary>
		/// License returned by LicenseManager.Validate in the last constructor branch only;
		/// MyDispose releases it and sets it to null.
		/// </summary>
		private License lob;

		/// <summary>
		/// Backing field for InvokeThrough; when it is set and InvokeRequired is true, every event
		/// is queued on this control with BeginInvoke instead of being called directly.
		/// </summary>
		private System.Windows.Forms.Control invoker;

		#region Event declarations
		
		[Description("Information about errors during data delivery.")]
		public event OnErrorHandler OnError;

		public delegate void OnErrorHandler(object sender, FedexmgrErrorEventArgs e);
				
		[Description("Notification returned by the server upon successful request (if applicable).")]
		public event OnNotificationHandler OnNotification;

		public delegate void OnNotificationHandler(object sender, FedexmgrNotificationEventArgs e);
				
		[Description("Fired after the server presents its certificate to the client.")]
		public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;

		public delegate void OnSSLServerAuthenticationHandler(object sender, FedexmgrSSLServerAuthenticationEventArgs e);
				
		[Description("Shows the progress of the secure connection.")]
		public event OnSSLStatusHandler OnSSLStatus;

		public delegate void OnSSLStatusHandler(object sender, FedexmgrSSLStatusEventArgs e);
		
		
		#endregion
	
        /// <summary>
        /// Private key for LockContext and UnlockContext, so other code cannot swap out the
        /// temporary license context while Validate runs under it.
        /// </summary>
        static readonly object licenseManagerLock = new object();
		/// <summary>
		/// Returns null, and GetHttpContext passes that on, so the constructor's web-form test sees
		/// no context and moves on to the next branch.
		/// </summary>
		static object GetHttpContextBase() {
			return null;
		}

		/// <summary>
		/// Any exception from the lookup yields null, so a failed context probe cannot abort
		/// construction.
		/// </summary>
		static object GetHttpContext() {
			try {
				return GetHttpContextBase();
			} catch {
				return null;
			}
		}

		// Constructors.
		public Fedexmgr() : this(null,(string) null) {
		}

		public Fedexmgr(String rtk) : this(null,rtk) {
		}
		
		public Fedexmgr(System.ComponentModel.IContainer container) : this(container,null){
		}
		
		private bool rtk_pass = false;
		/// <summary>
		/// All other constructors funnel here, passing null for whichever of container and rtk they
		/// lack.
		/// </summary>
		public Fedexmgr(System.ComponentModel.IContainer container, String rtk)
		{
			// Adding to the container lets the container dispose this component, which reaches
			// MyDispose through Dispose(bool).
			if (container != null) container.Add(this);

				try {
				// The engine gets this component twice and calls back into the interface methods
				// below to raise events; b0(60) is the same call the Timeout setter makes,
				// matching its DefaultValue of 60.
				obj = new telronex40o(this, this);
				obj.b0(60);
				} catch (telronex40eh) { } // Not likely.
			
			// Branches are tried in order: telronex40i0.a() returning true, then an explicit rtk,
			// then a web runtime context, then plain Validate. Only the first two set rtk_pass, so
			// after the last two the first operation still runs the key step.
			if (telronex40i0.a()) {
				rtk_pass = true;
			} else		
			if (rtk != null) {
				this.rtk = rtk;
	            telronex40g5.a(25, typeof(Fedexmgr), rtk);
				rtk_pass = true;
			} else
			if ((GetHttpContext() != null) && (LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime)) {
				//app is a Web Form, and shouldn't use a design-time lic
				lock(typeof(LicenseManager)) {
					// The old context is saved so finally can restore it, and locking
					// typeof(LicenseManager) keeps two constructors from swapping the global
					// context at once.
					LicenseContext currentContext = LicenseManager.CurrentContext;
					try {
						LicenseManager.CurrentContext = new telronex40ei();
						LicenseManager.LockContext(licenseManagerLock);
						// Failures here are caught and ignored, and the License result is not kept
						// in lob, unlike the final branch.
						LicenseManager.Validate(typeof(Fedexmgr), this);
					}
					catch (Exception) { }
					finally {
						// Unlock must come before restoring the context, because CurrentContext
						// cannot be set while the context is locked.
						LicenseManager.UnlockContext(licenseManagerLock);
						LicenseManager.CurrentContext = currentContext;
					}
				}
			} else {
				// LicenseManager finds FedexmgrExtraValues through the class's
				// LicenseProviderAttribute, and the License it returns is held until disposal.
				lob = LicenseManager.Validate(typeof(Fedexmgr), this);
			}
		}

		/// <summary>
		/// Releases the license, then the engine; clearing lob keeps a repeated call from disposing
		/// the same license twice.
		/// </summary>
		private void MyDispose() {
			if (lob != null) {
				lob.Dispose();
				lob = null;
			}
			if (obj != null)
				obj.Dispose();
		}
		
		// Runtime License 
		[DefaultValue(""), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("FedExMgr") ,Description("Runtime license key (derived automatically from the development license).")]
		public string RuntimeLicense
		{
			// A non-empty stored key is returned as is; otherwise telronex40g5.a is asked with 25
			// and this type, the status it reports is ignored, and the result is cached in rtk.
			// Null or an exception yields "".
			get {
				if ((rtk != null) && (rtk.Length > 0)) return rtk;
				try { int status = 0; rtk = telronex40g5.a(25, typeof(Fedexmgr), ref status); } catch (Exception) { } 
				return (rtk == null) ? "" : rtk;
			}
			// Null or empty values leave rtk unchanged. Setting "-" first stores "-", then clears
			// rtk to null, so the next get asks telronex40g5.a again.
			set {
				if ((value != null) && (value.Length > 0)) rtk = value;
				if (value == "-") rtk = null;
			}
		}
		
		
		/// <summary>
		/// The finally makes base disposal run even if releasing the license or the engine throws.
		/// </summary>
		protected override void Dispose(bool disposing) {
			try {
				MyDispose();
			} finally {
				base.Dispose(disposing);
			}
		}
	    

		// Properties.
		[Editor(typeof(AboutFedexmgrTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Description("Information about the component. Click to visit the product web page.")]
		[ParenthesizePropertyName(true)]
		[DefaultValue("Shipping Integrator V4 - www.nsoftware.com")]
		public string About
		{
			// The setter discards any value, so reads always return this fixed build string.
			get {
				return "Shipping Integrator V4 [Build 4335]";
			}
			set { }

		}

		[Browsable(true)]
		[DefaultValue((string)null)]
		[Description("If set to a valid Control, all event calls are synchronized through it.")]
		public System.Windows.Forms.Control InvokeThrough
		{
			get { return invoker; }
			set { invoker = value; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Gets or sets an object that can be used to synchronize access to this component.")]
		public object SyncRoot
		{
			// Both directions delegate to the engine; the setter goes through the telronex40i0
			// view of obj.
			get { return obj.et(); }
			set { ((telronex40i0) obj).f(value); }
		}

		// Events.

		void telronex40co.b(string message) {
			// With no subscriber, nothing is built or raised. With a cross-thread invoker, the
			// handler is queued and this thread repeatedly calls telronex40h3.a(this, 10) until
			// IsCompleted, then calls EndInvoke.
			if (OnNotification == null) return;
			FedexmgrNotificationEventArgs e = new FedexmgrNotificationEventArgs();
			e._Message = message;
			try {
				if (invoker != null && invoker.InvokeRequired) {
					System.Windows.Forms.Control days;
					// lock(this) makes engine threads raising events through one invoker wait
					// their turn. Copying invoker into days keeps BeginInvoke and EndInvoke on the
					// same control even if InvokeThrough changes meanwhile.
					lock (this) {
						days = invoker;
						IAsyncResult nitely = days.BeginInvoke(OnNotification, new object[] {this, e});
						while (!nitely.IsCompleted)
							telronex40h3.a(this, 10);
						days.EndInvoke(nitely);
					}
				} else
					OnNotification(this, e);
			} catch (Exception ex) {
				// A handler exception is wrapped with code -1 and an "External application error"
				// text. Its code and text are raised as OnError, then the wrapper is passed to the
				// engine through the telronex40i0 view.
				telronex40eh ee = new telronex40eh(ex, -1, "External application error: " + ex.Message);
				{
					if (OnError != null) {
						FedexmgrErrorEventArgs ee2 = new FedexmgrErrorEventArgs();
						ee2._ErrorCode = ee.a();
						ee2._Description = ee.b();
						OnError(this, ee2);
					}
				}
				((telronex40i0) obj).d(ee);
			}
		}

		/// <summary>
		/// Same dispatch, waiting and error handling as the notification callback, carrying the SSL
		/// status message.
		/// </summary>
		void telronex40bj.b2(string message) {
			if (OnSSLStatus == null) return;
			FedexmgrSSLStatusEventArgs e = new FedexmgrSSLStatusEventArgs();
			e._Message = message;
			try {
				if (invoker != null && invoker.InvokeRequired) {
					System.Windows.Forms.Control days;
					lock (this) {
						days = invoker;
						IAsyncResult nitely = days.BeginInvoke(OnSSLStatus, new object[] {this, e});
						while (!nitely.IsCompleted)
							telronex40h3.a(this, 10);
						days.EndInvoke(nitely);
					}
				} else
					OnSSLStatus(this, e);
			} catch (Exception ex) {
				telronex40eh ee = new telronex40eh(ex, -1, "External application error: " + ex.Message);
				{
					if (OnError != null) {
						FedexmgrErrorEventArgs ee2 = new FedexmgrErrorEventArgs();
						ee2._ErrorCode = ee.a();
						ee2._Description = ee.b();
						OnError(this, ee2);
					}
				}
				((telronex40i0) obj).d(ee);
			}
		}

		/// <summary>
		/// accept is a one-element in/out slot: its value seeds e.Accept, the handler may change
		/// it, and the final statement copies it back. This copy also runs after a handler
		/// exception, so the engine still sees any change made before the throw.
		/// </summary>
		void telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept) {
			if (OnSSLServerAuthentication == null) return;
			FedexmgrSSLServerAuthenticationEventArgs e = new FedexmgrSSLServerAuthenticationEventArgs();
			e._CertEncodedB = certEncoded;
			e._CertSubject = certSubject;
			e._CertIssuer = certIssuer;
			e._Status = status;
			e._Accept = accept[0];
			try {
				if (invoker != null && invoker.InvokeRequired) {
					System.Windows.Forms.Control days;
					lock (this) {
						days = invoker;
						IAsyncResult nitely = days.BeginInvoke(OnSSLServerAuthentication, new object[] {this, e});
						while (!nitely.IsCompleted)
							telronex40h3.a(this, 10);
						days.EndInvoke(nitely);
					}
				} else
					OnSSLServerAuthentication(this, e);
			} catch (Exception ex) {
				telronex40eh ee = new telronex40eh(ex, -1, "External application error: " + ex.Message);
				{
					if (OnError != null) {
						FedexmgrErrorEventArgs ee2 = new FedexmgrErrorEventArgs();
						ee2._ErrorCode = ee.a();
						ee2._Description = ee.b();
						OnError(this, ee2);
					}
				}
				((telronex40i0) obj).d(ee);
			}
			accept[0] = e._Accept;
		}

		// Events firing methods.
		void telronex40co.c(int errorCode, string description) {
			// Unlike the other callbacks, an exception from the OnError handler is not reported
			// through OnError again, so it cannot recurse. It goes only to the engine.
			if (OnError == null) return;
			FedexmgrErrorEventArgs e = new FedexmgrErrorEventArgs();
			e._ErrorCode = errorCode;
			e._Description = description;
			try {
				if (invoker != null && invoker.InvokeRequired) {
					System.Windows.Forms.Control days;
					lock (this) {
						days = invoker;
						IAsyncResult nitely = days.BeginInvoke(OnError, new object[] {this, e});
						while (!nitely.IsCompleted)
							telronex40h3.a(this, 10);
						days.EndInvoke(nitely);
					}
				} else
					OnError(this, e);
			} catch (Exception ex) {
				telronex40eh ee = new telronex40eh(ex, -1, "External application error: " + ex.Message);
				((telronex40i0) obj).d(ee);
			}
		}
		

		// Properties.
		
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Description("Login information for FedEx.")]
		public FedExAccount FedExAccount
		{
			// Each get wraps the engine's current object in a new FedExAccount, or returns null.
			// The setter unwraps the value or passes null, and engine errors surface as
			// InShipFedexmgrException.
			get {
				telronex40i4 r = obj.bg();
				return (r == null) ? null : new FedExAccount(r);
			}
			set {
				try {
					obj.a((value == null) ? null : (nsoftware.core.telronex40i4) value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipFedexmgrException(e);
				}
			}
		}
		/// <summary>Determines whether the FedExAccount property should be serialized at design-time.</summary>
		/// <remarks>This method is related to the FedExAccount property and should not be
		/// called directly in code.</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFedExAccount()
		{
		  // Serialized whenever the engine currently holds an account object, since the getter
		  // returns null only when it does not.
		  return (FedExAccount != null);
		}
				
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Description("A set of properties related to firewall access.")]
		public Firewall Firewall
		{
			// Same pattern as FedExAccount, but the setter reaches the engine through its
			// telronex40g6 view.
			get {
				telronex40ga r = obj.d7();
				return (r == null) ? null : new Firewall(r);
			}
			set {
				try {
					((telronex40g6) obj).a((value == null) ? null : (nsoftware.core.telronex40ga) value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipFedexmgrException(e);
				}
			}
		}
		/// <summary>Determines whether the Firewall property should be serialized at design-time.</summary>
		/// <remarks>This method is related to the Firewall property and should not be
		/// called directly in code.</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall()
		{
		  return (Firewall != null);
		}
				
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Description("A set of properties related to proxy access.")]
		public Proxy Proxy
		{
			// Same wrap-on-get and unwrap-on-set pattern, with null passed straight through to the
			// engine.
			get {
				telronex40ea r = obj.c5();
				return (r == null) ? null : new Proxy(r);
			}
			set {
				try {
					obj.a((value == null) ? null : (nsoftware.core.telronex40ea) value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipFedexmgrException(e);
				}
			}
		}
		/// <summary>Determines whether the Proxy property should be serialized at design-time.</summary>
		/// <remarks>This method is related to the Proxy property and should not be
		/// called directly in code.</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy()
		{
		  return (Proxy != null);
		}
				
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Description("Identifies the subscriber's address associated with the FedEx account.")]
		public AddressDetail SenderAddress
		{
			// The sender address lives in the engine; each read builds a fresh AddressDetail over
			// it.
			get {
				telronex40at r = obj.b();
				return (r == null) ? null : new AddressDetail(r);
			}
			set {
				try {
					obj.a((value == null) ? null : (nsoftware.core.telronex40at) value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipFedexmgrException(e);
				}
			}
		}
		/// <summary>Determines whether the SenderAddress property should be serialized at design-time.</summary>
		/// <remarks>This method is related to the SenderAddress property and should not be
		/// called directly in code.</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderAddress()
		{
		  return (SenderAddress != null);
		}
				
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Description("Identifies the subscriber's contact info.")]
		public ContactDetail SenderContact
		{
			// Same pattern for contact details; errors from the engine become
			// InShipFedexmgrException.
			get {
				telronex40hp r = obj.d();
				return (r == null) ? null : new ContactDetail(r);
			}
			set {
				try {
					obj.a((value == null) ? null : (nsoftware.core.telronex40hp) value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipFedexmgrException(e);
				}
			}
		}
		/// <summary>Determines whether the SenderContact property should be serialized at design-time.</summary>
		/// <remarks>This method is related to the SenderContact property and should not be
		/// called directly in code.</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderContact()
		{
		  return (SenderContact != null);
		}
				
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
		public Certificate SSLAcceptServerCert
		{
			// Reads the engine's accepted-certificate object; the setter, like Firewall, goes
			// through the telronex40g6 view.
			get {
				telronex40a5 r = obj.d4();
				return (r == null) ? null : new Certificate(r);
			}
			set {
				try {
					((telronex40g6) obj).a((value == null) ? null : (telronex40a5) value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipFedexmgrException(e);
				}
			}
		}
		/// <summary>Determines whether the SSLAcceptServerCert property should be serialized at design-time.</summary>
		/// <remarks>This method is related to the SSLAcceptServerCert property and should not be
		/// called directly in code.</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert()
		{
		  return (SSLAcceptServerCert != null);
		}
				
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Description("The certificate to be used during SSL negotiation.")]
		public Certificate SSLCert
		{
			// The setter uses the engine's bq rather than an overload of a, with the same null and
			// error handling.
			get {
				telronex40a5 r = obj.bp();
				return (r == null) ? null : new Certificate(r);
			}
			set {
				try {
					obj.bq((value == null) ? null : (telronex40a5) value.Unwrap());
				} catch (telronex40eh e) {
					throw new InShipFedexmgrException(e);
				}
			}
		}
		/// <summary>Determines whether the SSLCert property should be serialized at design-time.</summary>
		/// <remarks>This method is related to the SSLCert property and should not be
		/// called directly in code.</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert()
		{
		  return (SSLCert != null);
		}
				
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[ReadOnly(true)]
		[Description("The server certificate for the last established connection.")]
		public Certificate SSLServerCert
		{
			// Read-only: there is no setter, so this only reflects what the engine reports.
			get {
				telronex40a5 r = obj.df();
				return (r == null) ? null : new Certificate(r);
			}
		}
		/// <summary>Determines whether the SSLServerCert property should be serialized at design-time.</summary>
		/// <remarks>This method is related to the SSLServerCert property and should not be
		/// called directly in code.</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert()
		{
		  // Never written by the designer, because the value comes from a live connection rather
		  // than from configuration.
		  return (false);
		}
				
		[Category("FedExMgr")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("Identifies the FedEx shipping service type(s) that the caller has been registered to use.")]
		[ReadOnly(true)]
		public String RegisteredServices
		{
			// Read from the engine on every access. Hidden serialization keeps it out of
			// designer-generated code.
			get { return obj.g(); }
		}
		

		[Category("FedExMgr")]
		[Browsable(true)]
		[DefaultValue(60)]
		[Description("A timeout for the component.")]
		public int Timeout
		{
			// The getter and setter map to separate engine calls; the setter is the same b0 used
			// with 60 in the constructor.
			get { return obj.ei(); }
			set {
				try {
					obj.b0(value);
				} catch (telronex40eh e) {
					throw new InShipFedexmgrException(e);
				}
			}
		}
		
		public void RegisterCSPUser()
		{
			// When the constructor did not set rtk_pass, the first operation calls telronex40g5.a
			// with 25 and the stored rtk, which may be null. It then sets the flag, so later
			// operations skip this step.
			if (rtk_pass == false) { telronex40g5.a(25, typeof(Fedexmgr), rtk); rtk_pass = true; }
			try {
				obj.f();
			} catch (telronex40eh e) {
				throw new InShipFedexmgrException(e);
			}
		}
		
		public void Subscribe()
		{
			// Same one-time key step as RegisterCSPUser, then the engine's e call, with engine
			// errors rethrown as InShipFedexmgrException.
			if (rtk_pass == false) { telronex40g5.a(25, typeof(Fedexmgr), rtk); rtk_pass = true; }
			try {
				obj.e();
			} catch (telronex40eh e) {
				throw new InShipFedexmgrException(e);
			}
		}
		
		public string 
		Config(string configurationString) 
		{
			if (rtk_pass == false) { telronex40g5.a(25, typeof(Fedexmgr), rtk); rtk_pass = true; }
			// "NodeID" is answered by telronex40v.a() without the engine. Any other string goes to
			// the engine's be, and its result is returned.
			if (configurationString == "NodeID") return telronex40v.a();
			try {
				return obj.be(configurationString);
			} catch (telronex40eh e) {
				throw new InShipFedexmgrException(e);
			}
		}
		
	}

	/// <summary>
	/// License provider named by Fedexmgr's LicenseProviderAttribute, and so the one
	/// LicenseManager.Validate uses in the constructor.
	/// </summary>
	internal class FedexmgrExtraValues : LicenseProvider
	{
    public override License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions)
    {
			int status = 0;
		telronex40ae license = null;
		// A null context yields no license.
		if (null == context) return null;
		if (context.UsageMode == LicenseUsageMode.Runtime)
		{
		 // At runtime, a saved key is turned into default-encoding bytes with a trailing NUL and
		 // wrapped as the license. It is also pushed into the instance's RuntimeLicense, which
		 // assumes instance is a Fedexmgr.
		 string key = context.GetSavedLicenseKey(type, null);
		 if (key != null) {
			 license = new telronex40ae(System.Text.Encoding.Default.GetBytes(key + "\0"));
		   Fedexmgr c = (Fedexmgr) instance;
		   c.RuntimeLicense = key;
		 }
		 if (license != null) return license;
		}
		// At design time, or at runtime with no saved key, a key is requested from telronex40g5.a
		// with 25. When one is obtained, it is saved in the context. An exception leaves the key
		// null and saves nothing.
		if (license == null)
		{
			string key = null;
			try { key = telronex40g5.a(25, type, ref status); } catch (Exception) { }
			if (key != null) context.SetSavedLicenseKey(type, key);
		}
		// For any non-null context, some license object is returned, so Validate receives a
		// license even when no key was found.
		return new telronex40ae(null);
    }
	}

	/// <summary>
	/// Designer editor attached to About; ComVisible(false) hides it from COM, and editing is
	/// handed to the base class's a with 25.
	/// </summary>
	[ComVisible(false)]
	public class AboutFedexmgrTypeEditor : telronex40av
	{
		public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, System.IServiceProvider provider, object value)
		{ return a(25, context, provider, value); }
	}	
	
	/// <summary>
	/// Exception type for the Fedexrates component. Every constructor defers to InShipException, so
	/// it stores no extra state of its own.
	/// </summary>
	[SerializableAttribute()]
	public class InShipFedexratesException : InShipException
	{
		public InShipFedexratesException() : base()
		{}
		public InShipFedexratesException(string msg) : base(msg)
		{}
		public InShipFedexratesException(string msg,
			System.Exception e) : base(msg, e)
		{}
		protected InShipFedexratesException(
				System.Runtime.Serialization.SerializationInfo info, 
				System.Runtime.Serialization.StreamingContext context) 
				: base(info, context) {}

		/// <summary>
		/// Serializing the exception requires callers to hold SerializationFormatter permission;
		/// the data written is exactly the base class's.
		/// </summary>
		[System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand,SerializationFormatter=true)]
		public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
		{
			base.GetObjectData(info, context);
		}		
		/// <summary>
		/// Internal bridge from the engine's exception type, so callers see only the public InShip
		/// hierarchy.
		/// </summary>
		internal InShipFedexratesException(telronex40eh e) : base(e) {}
	}
	
	
	/// <summary>
	/// Read-only to handlers; the internal fields are filled by the firing code in this assembly
	/// before the event is raised.
	/// </summary>
	public class FedexratesErrorEventArgs : EventArgs
	{
		public int ErrorCode { get { return _ErrorCode; } }
		public string Description { get { return _Description; } }
		internal int _ErrorCode = 0;
		internal string _Description = null;	    
	}
		
	/// <summary>
	/// Holds the message text for the Fedexrates notification event.
	/// </summary>
	public class FedexratesNotificationEventArgs : EventArgs
	{
		public string Message { get { return _Message; } }
		internal string _Message = null;	    
	}
		
	public class FedexratesSSLServerAuthenticationEventArgs : EventArgs
	{
		public byte[] CertEncodedB { get { return _CertEncodedB; } }
		/// <summary>
		/// Recomputed from CertEncodedB by telronex40f.a on every read rather than cached.
		/// </summary>
		public string CertEncoded { get { return nsoftware.core.j2cs.telronex40f.a(CertEncodedB); } }
		public string CertSubject { get { return _CertSubject; } }
		public string CertIssuer { get { return _CertIssuer; } }
		public string Status { get { return _Status; } }
		/// <summary>
		/// Accept is the only writable member; it carries the handler's decision back to the code
		/// that raised the event.
		/// </summary>
		public bool Accept { get { return _Accept; } set { _Accept = value; } }
		internal byte[] _CertEncodedB = null;
		internal string _CertSubject = null;
		internal string _CertIssuer = null;
		internal string _Status = null;
		internal bool _Accept = false;
	}
		
	/// <summary>
	/// Holds one SSL status message for the Fedexrates SSLStatus event.
	/// </summary>
	public class FedexratesSSLStatusEventArgs : EventArgs
	{
		public string Message { get { return _Message; } }
		internal string _Message = null;	    
	}
		
}
