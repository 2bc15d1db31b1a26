/*
 * Upsrates is a designer-friendly .NET component for rating UPS shipments. It forwards every
 * property, event hook and method to one inner telronex40cz instance held in obj, and turns that
 * instance's telronex40eh exceptions into InShipUpsratesException. The constructor creates obj,
 * gives it the same defaults that the DefaultValue attributes advertise, and then takes one of
 * several licensing paths. A path that does not run the key check leaves rtk_pass false, so the
 * first call to Config, GetRates, GetShippingTime or Reset runs that check once. Event callbacks
 * go through the InvokeThrough control when one is set, and Dispose releases the license and obj.
 */
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Threading;
using nsoftware.core;

namespace nsoftware.InShip {
	/// <summary>
	/// LicenseManager.Validate uses LicenseProvider to pick the provider type for this class.
	/// DefaultEvent makes OnSSLStatus the event a designer wires up when the component is
	/// double-clicked.
	/// </summary>
	[LicenseProvider(typeof(UpsratesExtraValues)),
	DefaultEvent("OnSSLStatus")]
	public class Upsrates : System.ComponentModel.Component, telronex40ce
	{
		/// <summary>
		/// Holds all component state; no property keeps its own copy. The casts to telronex40c5,
		/// telronex40g6 and telronex40i0 elsewhere reach members that are not called on
		/// telronex40cz directly.
		/// </summary>
		internal telronex40cz obj;
		/// <summary>
		/// Runtime key. It is set by the string constructor or the RuntimeLicense setter, filled
		/// lazily by the RuntimeLicense getter, and passed to the deferred key check in the public
		/// methods.
		/// </summary>
		private string rtk;
		/// <summary>
		/// Only the last constructor branch assigns this. MyDispose disposes it and sets it back to
		/// null.
		/// </summary>
		private License license;

        /// <summary>
        /// Static, so every instance locks and unlocks the LicenseManager context with the same
        /// key; UnlockContext must receive the same object that LockContext did.
        /// </summary>
        static readonly object licenseManagerLock = new object();

        private static object GetHttpContextBase()
        {
            return null;
        }
        /// <summary>
        /// Turns any exception from the base lookup into null, so the constructor treats a failed
        /// lookup the same as having no context.
        /// </summary>
        private static object GetHttpContext()
        {
            try { return GetHttpContextBase(); }
            catch { return null; }
        }

		/// <summary>
		/// One delegate type per event; each receives the sender and a component-specific args
		/// object.
		/// </summary>
		public delegate void OnErrorHandler(object sender, UpsratesErrorEventArgs e);
		public delegate void OnNotificationHandler(object sender, UpsratesNotificationEventArgs e);
		public delegate void OnSSLServerAuthenticationHandler(object sender, UpsratesSSLServerAuthenticationEventArgs e);
		public delegate void OnSSLStatusHandler(object sender, UpsratesSSLStatusEventArgs e);

		/// <summary>
		/// These backing fields stay null until someone subscribes. Each Fire method checks for
		/// null first and builds no event args when nobody listens.
		/// </summary>
		private OnErrorHandler onErrorHandler;
		private OnNotificationHandler onNotificationHandler;
		private OnSSLServerAuthenticationHandler onSSLServerAuthenticationHandler;
		private OnSSLStatusHandler onSSLStatusHandler;


		/// <summary>
		/// When set and InvokeRequired is true, every event is marshalled to this control's thread
		/// instead of running on the caller's thread.
		/// </summary>
		private System.Windows.Forms.Control invoker;

		/// <summary>
		/// The parameterless, key-only and container-only constructors all chain into the
		/// two-argument constructor, passing null for whatever they lack.
		/// </summary>
		public Upsrates() : this(null, null) {;}

		public Upsrates(string rtk) : this(null, rtk) {;}
		public Upsrates(System.ComponentModel.IContainer container) : this(container, null) {;}

		/// <summary>
		/// Set to true once a key check has run, whether in the constructor or on the first public
		/// method call, so that later calls skip it.
		/// </summary>
		bool rtk_pass = false;
		public Upsrates(System.ComponentModel.IContainer container, string rtk)
		{
			if (container != null)
			{
				// Adding the component to the container means the container's Dispose will also
				// dispose it.
				container.Add(this);
			}
			
			// Each call here goes through the same member and argument type as a property setter
			// below, so the values match the DefaultValue attributes. For example, u("") matches
			// CODTotalAmount, b0(60) matches Timeout, c("0.00") matches TotalValue and b("1.0")
			// matches TotalWeight. If any call throws telronex40eh, the remaining defaults are
			// skipped and construction goes on.
			try
			{
				// The component is passed twice as constructor arguments, giving obj a reference
				// back to this object.
				obj = new telronex40cz(this, this);
				obj.u("");
				obj.o((int) UpsratesCODTypes.codtsCash);
				obj.c((int) UpsratesCustomerTypes.ccWholesale);
				obj.b((int) 0);
				obj.p((int) UpsratesPickupTypes.ptDailyPickup);
				obj.d((int) ServiceTypes.stUnspecified);
				obj.d("");
				((telronex40c5)obj).a(0L);
				obj.b0(60);
				obj.c("0.00");
				obj.b("1.0");
			}
			catch (telronex40eh) {;}

			// If this check is true, every other licensing path is bypassed and the deferred check
			// in the public methods never runs.
			if (telronex40i0.a())
			{
				rtk_pass = true;
			}
			else
			{
				// An explicit key is stored first so that RuntimeLicense returns it. It is then
				// checked right away, so later method calls skip the check.
				if (rtk != null)
				{
					this.rtk = rtk;
                  	telronex40g5.a((int)31, typeof(Upsrates), rtk);
					rtk_pass = true;
				}
				else if (GetHttpContext() != null && (System.ComponentModel.LicenseManager.CurrentContext.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime))
				{
					// CurrentContext is process-wide. Locking on the LicenseManager type keeps
					// other threads that use the same lock from swapping it concurrently while it
					// is replaced.
					Monitor.Enter(typeof(System.ComponentModel.LicenseManager));
					try
					{
						System.ComponentModel.LicenseContext prevLicenseContext = System.ComponentModel.LicenseManager.CurrentContext;
						try
						{
							// Validation runs against a substituted telronex40ei context.
							// LockContext stops other code from changing CurrentContext until
							// UnlockContext is called with the same key.
							System.ComponentModel.LicenseManager.CurrentContext = new telronex40ei();
							System.ComponentModel.LicenseManager.LockContext(licenseManagerLock);
							// The returned license is not stored, and any failure is swallowed.
							// rtk_pass stays false on this path, so the first public method call
							// still runs the key check.
							System.ComponentModel.LicenseManager.Validate(typeof(Upsrates), this);
						}
						catch (System.Exception){}
						finally 
						{
							// The unlock must come before the restore, because assigning
							// CurrentContext while it is locked throws InvalidOperationException.
							System.ComponentModel.LicenseManager.UnlockContext(licenseManagerLock);
							System.ComponentModel.LicenseManager.CurrentContext = prevLicenseContext;
						}
					}
					finally { Monitor.Exit(typeof(System.ComponentModel.LicenseManager)); }
				}
				else
				{
					// Validate throws LicenseException when the provider grants no license, which
					// makes the constructor itself throw. On success the license is kept for
					// disposal, and rtk_pass stays false.
					license = System.ComponentModel.LicenseManager.Validate(typeof(Upsrates), this);
				}
			}
		}

		/// <summary>
		/// Called from Dispose(bool) for both disposing values. The license is set to null after
		/// disposal so a repeat call does not dispose it again.
		/// </summary>
		void MyDispose()
		{
			if (license != null)
			{
				license.Dispose();
				license = null;
			}
			if (obj != null) obj.Dispose();
		}

    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
     Category("UPSRates"),
     DefaultValue(""),
		 Description("Runtime license key (derived automatically from the development license)."),
     Browsable(false)]
		public string RuntimeLicense
		{
			get 
			{
				// A non-empty stored key always wins. Otherwise the getter tries to derive one and
				// caches the result in rtk.
				if ((rtk != null) && (rtk.Length > 0)) return rtk;
				// attempt to derive a valid key from this assembly
				try {
					int nReserved = 0;
          // This is the ref-int overload of telronex40g5.a; the other call sites pass the key
          // string instead. Any exception leaves rtk unchanged.
          rtk = telronex40g5.a((int)31, typeof(Upsrates), ref nReserved);
				}
				catch (System.Exception){}
				// Callers never get null back: with no stored or derived key the result is an
				// empty string.
				return (rtk == null) ? "" : rtk;
			}
			// Null and "" leave the stored key alone. "-" first becomes the key and is then
			// cleared to null, so the next get tries to derive a key again.
			set {if ((value != null) && (value.Length > 0)) rtk = value; if (value == "-") rtk = null;}
		}

		///<summary>Cleans up any resources being used by the component.</summary>
		protected override void Dispose(bool disposing)
		{
			// The finally block runs base.Dispose even if releasing the license or obj throws.
			try {MyDispose();} finally {base.Dispose(disposing);}
		}


#region Event wrappers
		
		/// <summary>
		/// Information about errors during data delivery.
		/// </summary>
		[Description("Information about errors during data delivery.")]
		public event OnErrorHandler OnError
		{
			// Synchronized on an instance method locks this object. That is the same monitor the
			// Fire methods take with lock(this), so subscribing waits while a marshalled event is
			// being delivered.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onErrorHandler = (OnErrorHandler)System.Delegate.Combine(onErrorHandler, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onErrorHandler = (OnErrorHandler)System.Delegate.Remove(onErrorHandler, value); }
		}
		
		/// <summary>
		/// Notification returned by the server upon successful request (if applicable).
		/// </summary>
		[Description("Notification returned by the server upon successful request (if applicable).")]
		public event OnNotificationHandler OnNotification
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onNotificationHandler = (OnNotificationHandler)System.Delegate.Combine(onNotificationHandler, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onNotificationHandler = (OnNotificationHandler)System.Delegate.Remove(onNotificationHandler, value); }
		}
		
		/// <summary>
		/// Fired after the server presents its certificate to the client.
		/// </summary>
		[Description("Fired after the server presents its certificate to the client.")]
		public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onSSLServerAuthenticationHandler = (OnSSLServerAuthenticationHandler)System.Delegate.Combine(onSSLServerAuthenticationHandler, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onSSLServerAuthenticationHandler = (OnSSLServerAuthenticationHandler)System.Delegate.Remove(onSSLServerAuthenticationHandler, value); }
		}
		
		/// <summary>
		/// Shows the progress of the secure connection.
		/// </summary>
		[Description("Shows the progress of the secure connection.")]
		public event OnSSLStatusHandler OnSSLStatus
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onSSLStatusHandler = (OnSSLStatusHandler)System.Delegate.Combine(onSSLStatusHandler, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onSSLStatusHandler = (OnSSLStatusHandler)System.Delegate.Remove(onSSLStatusHandler, value); }
		}
		#region Event firing methods

		/// <summary>
		/// FireError only passes a failing handler's exception on to obj, wrapped; unlike the other
		/// Fire methods, it does not raise OnError again.
		/// </summary>
		private void FireError(int errorCode, string description)
		{
		  UpsratesErrorEventArgs e;
		  if (onErrorHandler != null)
			{
				e = new UpsratesErrorEventArgs();
				e._ErrorCode = errorCode;
				e._Description = description;
				try
				{
					// BeginInvoke queues the handler on the control's thread. This thread polls
					// IsCompleted, calling telronex40h3.a with 10 between polls, then calls
					// EndInvoke, which rethrows any exception the handler threw. While this thread
					// waits, lock(this) keeps the other marshalled events from this instance out.
					if (invoker != null && invoker.InvokeRequired)
					{
						lock(this)
						{	
							IAsyncResult result = invoker.BeginInvoke(onErrorHandler, new object[] {this, e});
							while (!result.IsCompleted) telronex40h3.a((Object) this, 10);
							invoker.EndInvoke(result);
						}
					}
					else onErrorHandler(this, e);
				}
				catch (Exception ex)
				{
					// Handler exceptions are wrapped with code -1 and the prefix "External
					// application error: ", then handed to obj through the telronex40i0 cast
					// instead of being thrown back to the caller here.
					telronex40eh newEx = new telronex40eh(ex, -1, "External application error: " + ex.Message);
					((telronex40i0)obj).d(newEx);
				}
			}
		}

		/// <summary>
		/// Follows the same delivery path as FireError.
		/// </summary>
		private void FireNotification(string message)
		{
		  UpsratesNotificationEventArgs e;
		  if (onNotificationHandler != null)
			{
				e = new UpsratesNotificationEventArgs();
				e._Message = message;
				try
				{
					if (invoker != null && invoker.InvokeRequired)
					{
						lock(this)
						{	
							IAsyncResult result = invoker.BeginInvoke(onNotificationHandler, new object[] {this, e});
							while (!result.IsCompleted) telronex40h3.a((Object) this, 10);
							invoker.EndInvoke(result);
						}
					}
					else onNotificationHandler(this, e);
				}
				catch (Exception ex)
				{
					telronex40eh newEx = new telronex40eh(ex, -1, "External application error: " + ex.Message);
					// Before the wrapped exception goes to obj, OnError is raised directly on the
					// current thread, bypassing the invoker. It carries the code and text read
					// back from the wrapper through a() and b().
					if (onErrorHandler != null)
					{
						UpsratesErrorEventArgs er = new UpsratesErrorEventArgs();
						er._ErrorCode = newEx.a();
						er._Description = newEx.b();
						onErrorHandler(this, er);
					}
					((telronex40i0)obj).d(newEx);
				}
			}
		}

		/// <summary>
		/// Raises OnSSLServerAuthentication. accept is a one-element in/out array: element 0 seeds
		/// e.Accept and receives the handler's decision.
		/// </summary>
		void telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept)
		{
		  UpsratesSSLServerAuthenticationEventArgs e;
		  if (onSSLServerAuthenticationHandler != null)
			{
				e = new UpsratesSSLServerAuthenticationEventArgs();
				e._CertEncodedB = certEncoded;
				e._CertSubject = certSubject;
				e._CertIssuer = certIssuer;
				e._Status = status;
				// With no subscriber this whole block is skipped and accept[0] keeps the value the
				// caller put in.
				e._Accept = accept[0];
				try
				{
					if (invoker != null && invoker.InvokeRequired)
					{
						lock(this)
						{	
							IAsyncResult result = invoker.BeginInvoke(onSSLServerAuthenticationHandler, new object[] {this, e});
							while (!result.IsCompleted) telronex40h3.a((Object) this, 10);
							invoker.EndInvoke(result);
						}
					}
					else onSSLServerAuthenticationHandler(this, e);
				}
				catch (Exception ex)
				{
					telronex40eh newEx = new telronex40eh(ex, -1, "External application error: " + ex.Message);
					if (onErrorHandler != null)
					{
						UpsratesErrorEventArgs er = new UpsratesErrorEventArgs();
						er._ErrorCode = newEx.a();
						er._Description = newEx.b();
						onErrorHandler(this, er);
					}
					((telronex40i0)obj).d(newEx);
				}
				// The write-back comes after the try/catch, so a value the handler set before
				// throwing is still returned once the catch block completes.
				accept[0] = e._Accept;
			}
		}

		/// <summary>
		/// Raises OnSSLStatus, using the same marshalling and error path as FireNotification.
		/// </summary>
		void telronex40bj.b2(string message)
		{
		  UpsratesSSLStatusEventArgs e;
		  if (onSSLStatusHandler != null)
			{
				e = new UpsratesSSLStatusEventArgs();
				e._Message = message;
				try
				{
					if (invoker != null && invoker.InvokeRequired)
					{
						lock(this)
						{	
							IAsyncResult result = invoker.BeginInvoke(onSSLStatusHandler, new object[] {this, e});
							while (!result.IsCompleted) telronex40h3.a((Object) this, 10);
							invoker.EndInvoke(result);
						}
					}
					else onSSLStatusHandler(this, e);
				}
				catch (Exception ex)
				{
					telronex40eh newEx = new telronex40eh(ex, -1, "External application error: " + ex.Message);
					if (onErrorHandler != null)
					{
						UpsratesErrorEventArgs er = new UpsratesErrorEventArgs();
						er._ErrorCode = newEx.a();
						er._Description = newEx.b();
						onErrorHandler(this, er);
					}
					((telronex40i0)obj).d(newEx);
				}
			}
		}

		#endregion //event firing
				
#endregion

#region Public properties
		
		/// <summary>
		/// Identifies the UPS account holder's address, if different from the sender's address.
		/// </summary>
		[Description("Identifies the UPS account holder's address, if different from the sender's address."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Category("UPSRates"),
		Browsable(true)]
		public AddressDetail AccountAddress {
			// Each read builds a new AddressDetail around the value obj returns, so two reads give
			// two different objects; null from obj comes back as null. Assigning null passes null
			// through to obj.
			get { telronex40at v = obj.bf(); return (v == null) ? null : new AddressDetail(v); }
			set {
				try { obj.d(value == null ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		/// <summary>
		/// Designers call ShouldSerialize&lt;Name&gt; by convention to decide whether to write a
		/// property into generated code. Here that happens whenever the getter returns non-null.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeAccountAddress() { return !(AccountAddress == null); }
		
		/// <summary>
		/// A set of properties related to firewall access.
		/// </summary>
		[Description("A set of properties related to firewall access."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Category("UPSRates"),
		Browsable(true)]
		public Firewall Firewall {
			// The setter goes through the telronex40g6 cast. SSLAcceptServerCert's setter uses the
			// same cast and member name a, and the argument type picks the overload.
			get { telronex40ga v = obj.d7(); return (v == null) ? null : new Firewall(v); }
			set {
				try { ((telronex40g6)obj).a(value == null ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeFirewall() { return !(Firewall == null); }
		
		/// <summary>
		/// Collection of packages contained in the shipment being rated.
		/// </summary>
		[Description("Collection of packages contained in the shipment being rated."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Category("UPSRates"),
		Browsable(false)]
		public PackageDetailList Packages {
			// There is no setter, so callers change packages through the returned list. Each read
			// wraps obj.o() in a new list with false as the second argument, while Services passes
			// true.
			get { return new PackageDetailList(obj.o(), false); }
		}
		
		/// <summary>
		/// A set of properties related to proxy access.
		/// </summary>
		[Description("A set of properties related to proxy access."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Category("UPSRates"),
		Browsable(true)]
		public Proxy Proxy {
			// Follows the same wrap-on-read and unwrap-on-write pattern as AccountAddress. The
			// setter uses obj.a, the same name as UPSAccount's setter, and the argument type picks
			// the overload.
			get { telronex40ea v = obj.c5(); return (v == null) ? null : new Proxy(v); }
			set {
				try { obj.a(value == null ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeProxy() { return !(Proxy == null); }
		
		/// <summary>
		/// Identifies the recipient's address.
		/// </summary>
		[Description("Identifies the recipient's address."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Category("UPSRates"),
		Browsable(true)]
		public AddressDetail RecipientAddress {
			// Same wrap and unwrap pattern; the getter reads obj.az() and the setter writes
			// through obj.b.
			get { telronex40at v = obj.az(); return (v == null) ? null : new AddressDetail(v); }
			set {
				try { obj.b(value == null ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientAddress() { return !(RecipientAddress == null); }
		
		/// <summary>
		/// Identifies the sender's address from which the shipment is originating.
		/// </summary>
		[Description("Identifies the sender's address from which the shipment is originating."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Category("UPSRates"),
		Browsable(true)]
		public AddressDetail SenderAddress {
			// Same wrap and unwrap pattern; the getter reads obj.bk() and the setter writes
			// through obj.c.
			get { telronex40at v = obj.bk(); return (v == null) ? null : new AddressDetail(v); }
			set {
				try { obj.c(value == null ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderAddress() { return !(SenderAddress == null); }
		
		/// <summary>
		/// Collection of available services returned.
		/// </summary>
		[Description("Collection of available services returned."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		Category("UPSRates"),
		Browsable(true)]
		public ServiceDetailList Services {
			// Read-only. Each read wraps obj.v() in a new list.
			get { return new ServiceDetailList(obj.v(), true); }
		}
		
		/// <summary>
		/// Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.
		/// </summary>
		[Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor)),
		Category("UPSRates"),
		Browsable(true)]
		public Certificate SSLAcceptServerCert {
			// Both reads and writes go through telronex40a5 wrapped in Certificate. A null
			// assignment is passed on as null.
			get { telronex40a5 v = obj.d4(); return (v == null) ? null : new Certificate(v); }
			set {
				try { ((telronex40g6)obj).a(value == null ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert() { return !(SSLAcceptServerCert == null); }
		
		/// <summary>
		/// The certificate to be used during SSL negotiation.
		/// </summary>
		[Description("The certificate to be used during SSL negotiation."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor)),
		Category("UPSRates"),
		Browsable(true)]
		public Certificate SSLCert {
			// Reads obj.bp() and writes obj.bq, again wrapping in Certificate.
			get { telronex40a5 v = obj.bp(); return (v == null) ? null : new Certificate(v); }
			set {
				try { obj.bq(value == null ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert() { return !(SSLCert == null); }
		
		/// <summary>
		/// The server certificate for the last established connection.
		/// </summary>
		[Description("The server certificate for the last established connection."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Category("UPSRates"),
		ReadOnly(true),
		Browsable(true)]
		public Certificate SSLServerCert {
			// Read-only, wrapping obj.df().
			get { telronex40a5 v = obj.df(); return (v == null) ? null : new Certificate(v); }
		}
		/// <summary>
		/// Returns false unconditionally, so designers never persist this read-only certificate.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert() { return false; }
		
		/// <summary>
		/// Login information for UPS.
		/// </summary>
		[Description("Login information for UPS."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Category("UPSRates"),
		Browsable(true)]
		public UPSAccount UPSAccount {
			// Same wrap and unwrap pattern, using telronex40bb wrapped in UPSAccount.
			get { telronex40bb v = obj.a7(); return (v == null) ? null : new UPSAccount(v); }
			set {
				try { obj.a(value == null ? null : value.Unwrap()); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeUPSAccount() { return !(UPSAccount == null); }
		
		/// <summary>
		/// The total amount to be collected on shipment level.
		/// </summary>
		[DefaultValue("")]
		[Description("The total amount to be collected on shipment level."),
		Category("UPSRates"),
		Browsable(true)]
		public string CODTotalAmount
		{
			// Strings pass straight through. The constructor's u("") call uses this setter's
			// member, which is why the default is empty.
			get { return obj.ay(); }
			set
			{
				try { obj.u(value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// The code that indicates the type of funds that will be used for the COD payment.
		/// </summary>
		[DefaultValue(UpsratesCODTypes.codtsCash)]
		[Description("The code that indicates the type of funds that will be used for the COD payment."),
		Category("UPSRates"),
		Browsable(true)]
		public UpsratesCODTypes CODType
		{
			// The enum is stored in obj as an int. Casting back does not check range, so an
			// out-of-range int read from obj comes back as an unnamed enum value.
			get { return (UpsratesCODTypes) obj.ba(); }
			set
			{
				try { obj.o((int) value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// Customer classification code.
		/// </summary>
		[DefaultValue(UpsratesCustomerTypes.ccWholesale)]
		[Description("Customer classification code."),
		Category("UPSRates"),
		Browsable(true)]
		public UpsratesCustomerTypes CustomerType
		{
			// Stored as an int, like CODType.
			get { return (UpsratesCustomerTypes) obj.i(); }
			set
			{
				try { obj.c((int) value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// Disclaimer text.
		/// </summary>
		[DefaultValue("")]
		[Description("Disclaimer text."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Category("UPSRates"),
		ReadOnly(true),
		Browsable(true)]
		public string Disclaimer
		{
			// Read-only, with no setter. The value comes entirely from obj.b().
			get { return obj.b(); }
		}
		
		/// <summary>
		/// Auto duty type applicable for requests outside the US.
		/// </summary>
		[DefaultValue("Dutiable")]
		[Description("Auto duty type applicable for requests outside the US."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Category("UPSRates"),
		ReadOnly(true),
		Browsable(true)]
		public string DutyType
		{
			// Read-only. The "Dutiable" DefaultValue only guides the designer; the constructor
			// sets nothing here, and the value always comes from obj.q().
			get { return obj.q(); }
		}
		
		/// <summary>
		/// The service index in the list of available services returned.
		/// </summary>
		[DefaultValue(0)]
		[Description("The service index in the list of available services returned."),
		Category("UPSRates"),
		Browsable(true)]
		public int PackageServiceIndex
		{
			// Stored through obj.b(int); the constructor's b(0) call gives the default of 0.
			get { return obj.t(); }
			set
			{
				try { obj.b(value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// Pickup type used for the shipment that rate is requested for.
		/// </summary>
		[DefaultValue(UpsratesPickupTypes.ptDailyPickup)]
		[Description("Pickup type used for the shipment that rate is requested for."),
		Category("UPSRates"),
		Browsable(true)]
		public UpsratesPickupTypes PickupType
		{
			// Stored as an int, like CODType.
			get { return (UpsratesPickupTypes) obj.a5(); }
			set
			{
				try { obj.p((int) value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// String representing the list of destination address candidates (if any).
		/// </summary>
		[DefaultValue("")]
		[Description("String representing the list of destination address candidates (if any)."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Category("UPSRates"),
		ReadOnly(true),
		Browsable(true)]
		public string RecipientCandidateAggregate
		{
			// Read-only, with the value taken from obj.c().
			get { return obj.c(); }
		}
		
		/// <summary>
		/// Service type for which the shipping rate is requested.
		/// </summary>
		[DefaultValue(ServiceTypes.stUnspecified)]
		[Description("Service type for which the shipping rate is requested."),
		Category("UPSRates"),
		Browsable(true)]
		public ServiceTypes RequestedService
		{
			// Stored as an int; the getter's d() and the setter's d(int) share one name.
			get { return (ServiceTypes) obj.d(); }
			set
			{
				try { obj.d((int) value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// String representing the list of origin address candidates (if any).
		/// </summary>
		[DefaultValue("")]
		[Description("String representing the list of origin address candidates (if any)."),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Category("UPSRates"),
		ReadOnly(true),
		Browsable(true)]
		public string SenderCandidateAggregate
		{
			// Read-only, with the value taken from obj.k().
			get { return obj.k(); }
		}
		
		/// <summary>
		/// The date the user requests UPS to pickup the package from the origin.
		/// </summary>
		[DefaultValue("")]
		[Description("The date the user requests UPS to pickup the package from the origin."),
		Category("UPSRates"),
		Browsable(true)]
		public string ShipDate
		{
			// The setter uses the string overload of obj.d, the same name the RequestedService
			// setter uses with an int.
			get { return obj.f(); }
			set
			{
				try { obj.d(value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// Contains the collection of special services offered by UPS on shipment level.
		/// </summary>
		[DefaultValue((long) 0)]
		[Description("Contains the collection of special services offered by UPS on shipment level."),
		Category("UPSRates"),
		Browsable(true)]
		public long ShipmentSpecialServices
		{
			// The value is a long. The setter needs the telronex40c5 cast, while the getter uses
			// obj.bj() directly.
			get { return obj.bj(); }
			set
			{
				try { ((telronex40c5)obj).a(value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// A timeout for the component.
		/// </summary>
		[DefaultValue(60)]
		[Description("A timeout for the component."),
		Category("UPSRates"),
		Browsable(true)]
		public int Timeout
		{
			// Reads obj.ei() and writes obj.b0, which the constructor calls with 60.
			get { return obj.ei(); }
			set
			{
				try { obj.b0(value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// Monetary value of shipment contents.
		/// </summary>
		[DefaultValue("0.00")]
		[Description("Monetary value of shipment contents."),
		Category("UPSRates"),
		Browsable(true)]
		public string TotalValue
		{
			// Reads obj.u(); writes through the string overload c, matching the constructor's
			// c("0.00").
			get { return obj.u(); }
			set
			{
				try { obj.c(value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		/// <summary>
		/// Total shipment's weight.
		/// </summary>
		[DefaultValue("1.0")]
		[Description("Total shipment's weight."),
		Category("UPSRates"),
		Browsable(true)]
		public string TotalWeight
		{
			// Reads obj.h(); writes through the string overload b, matching the constructor's
			// b("1.0").
			get { return obj.h(); }
			set
			{
				try { obj.b(value); }
				catch (telronex40eh e) { throw new InShipUpsratesException(e); }
			}
		}
		
		
		/// <summary>If set to a valid Control, all event calls are synchronized through it.</summary>
		[DefaultValue((string)null)]
		[Description("If set to a valid Control, all event calls are synchronized through it."),
		Browsable(true)]
		public System.Windows.Forms.Control InvokeThrough 
		{
			// Only a reference is kept. The Fire methods check InvokeRequired each time an event
			// fires.
			get { return invoker; }
			set { invoker = value; }
		}
    [Browsable(false), Description("Gets or sets an object that can be used to synchronize access to this component."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public object SyncRoot
    {
	    // Both directions delegate to obj; reads and writes go through different members, the
	    // write via the telronex40i0 cast.
	    get { return obj.et(); }
	    set { ((telronex40i0)obj).f(value); }
    }

		///<summary> Information about the component.
		///</summary> 
		///<remarks> Click to visit the product web page.
		///</remarks>
		[Description("Information about the component. Click to visit the product web page."),
		DefaultValue("Shipping Integrator V4 - www.nsoftware.com"),
		ParenthesizePropertyName(true),
		Editor(typeof(AboutUpsratesTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		public string About
		{
			// Returns a constant build string. The setter discards whatever it is given.
			get { return "Shipping Integrator V4 [Build 4335]"; }
			set { }
		}

#endregion //Public Properties

#region Public Methods

		///<summary>Sets or retrieves configuration settings.</summary>
		public string Config(string configurationString)
		{
			// Deferred key check: if no constructor path ran it, it runs once here with the
			// current rtk, which may be null. rtk_pass is set to true afterwards.
			if (!rtk_pass)
			{
				telronex40g5.a((int)31, typeof(Upsrates), rtk);
				rtk_pass = true;
			}
			// The exact, case-sensitive string "NodeID" is answered by telronex40v.a() and never
			// reaches obj. Every other setting string is passed to obj.be.
			if (configurationString == "NodeID") return telronex40v.a();
			try
			{
				return obj.be(configurationString);
			}
			catch (telronex40eh e)
			{
				throw new InShipUpsratesException(e);
			}
		}
		
		/// <summary>Gets quotes for all the available services and stores them in the
    ///Services collection</summary>
		public void GetRates()
		{
			if (!rtk_pass)
			{
				telronex40g5.a((int)31, typeof(Upsrates), rtk);
				rtk_pass = true;
			}
			try
			{
				// Runs the same deferred key check first, then hands the request to obj.l(). A
				// telronex40eh from obj is rethrown wrapped as InShipUpsratesException.
				obj.l();
			}
			catch (telronex40eh e)
			{
				throw new InShipUpsratesException(e);
			}
		}
		
		/// <summary>Gets the transit time by connecting to the UPS Time in Transit server
    ///over a secure connection using the supplied credentials.</summary>
		public void GetShippingTime()
		{
			if (!rtk_pass)
			{
				telronex40g5.a((int)31, typeof(Upsrates), rtk);
				rtk_pass = true;
			}
			try
			{
				// Same key-check and exception-translation wrapper, calling obj.r().
				obj.r();
			}
			catch (telronex40eh e)
			{
				throw new InShipUpsratesException(e);
			}
		}

		/// <summary>Resets the upsrates class.</summary>
		public void Reset()
		{
			if (!rtk_pass)
			{
				telronex40g5.a((int)31, typeof(Upsrates), rtk);
				rtk_pass = true;
			}
			try
			{
				// Same key-check and exception-translation wrapper, calling obj.cw().
				obj.cw();
			}
			catch (telronex40eh e)
			{
				throw new InShipUpsratesException(e);
			}
		}
#endregion
		
	}
}
