/*
 * Exposes an international shipping engine, held in obj, as a designer-friendly component with
 * properties, events and a few request methods. The constructor builds the engine with this
 * instance as its callback target, seeds the engine settings that match the properties'
 * DefaultValue attributes, and then runs one of several licensing paths. Properties forward
 * straight to the engine, wrapping returned engine objects in public detail types and turning
 * telronex40eh failures into InShipUpsshipintlException. The engine calls back through the
 * explicit interface methods, which raise the public events, marshalled through InvokeThrough when
 * it is set. Each public method registers the runtime key once, tracked by rtk_pass, before
 * delegating.
 */
using System;
using System.Security.Permissions;
using nsoftware.core;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.CompilerServices;

namespace nsoftware.InShip {
  /// <summary>
  /// LicenseManager.Validate in the constructor looks up the provider named here, so the direct
  /// validation path depends on UpsshipintlExtraValues; DefaultEvent makes OnSSLStatus the event a
  /// designer wires up on double-click.
  /// </summary>
  [LicenseProvider(typeof(UpsshipintlExtraValues))]
  [DefaultEvent("OnSSLStatus")]
  public class Upsshipintl : System.ComponentModel.Component, telronex40bc {
    /// <summary>
    /// Every property and method goes through this engine; it is created in the constructor and
    /// disposed in MyDispose.
    /// </summary>
    internal telronex40b1 obj;
    /// <summary>
    /// Runtime license key: set by the string constructors or the RuntimeLicense setter, or derived
    /// and cached by its getter; null means no key is known yet.
    /// </summary>
    string rtk;
    /// <summary>
    /// Returns null, so GetHttpContext also yields null and the constructor's context-based
    /// licensing branch is not taken.
    /// </summary>
    private static object GetHttpContextBase() {
      return null;
    }

    /// <summary>
    /// Any exception thrown while looking up the context is treated as no context, so the
    /// constructor's licensing choice cannot fail at this step.
    /// </summary>
    private static object GetHttpContext() {
      try {
        return GetHttpContextBase();
      }
      catch {
        return null;
      }
    }

    /// <summary>
    /// With neither container nor key, licensing relies on the first check or the LicenseManager
    /// paths.
    /// </summary>
    public    Upsshipintl() : this(null,null) {}

    /// <summary>
    /// Supplying the key makes the constructor register it at once and set rtk_pass, so later
    /// method calls skip the lazy registration.
    /// </summary>
    public    Upsshipintl(string rtk) : this (null, rtk) {}

    /// <summary>
    /// Designer form: the container takes the component, so disposing the container disposes it
    /// too.
    /// </summary>
    public    Upsshipintl(System.ComponentModel.IContainer container) : this(container,null) {}

    /// <summary>
    /// True once the key has been registered or the first licensing check passed; CancelPackage,
    /// CancelShipment, Config, GetShipmentLabels and Reset test it and register rtk themselves
    /// while it is still false, then set it so that happens only once.
    /// </summary>
    private bool rtk_pass = false;
    public    Upsshipintl(System.ComponentModel.IContainer container, string rtk)
	: base()
     {
      // With a null container the caller alone owns disposal.
      if (container != null)
        container.Add(this);

      // Each call here is the same engine overload a property setter uses, so this seeds, in
      // order, CODReportFile, CODTotalAmount, CODType, FormTypes, InternationalFormsFile,
      // LabelImageType, NAFTABlanketPeriod, NAFTAPreferenceCriteria, NAFTAProducerInfo,
      // ServiceType, ShipDate, ShipmentDescription, ShipmentReference, ShipmentSpecialServices,
      // Timeout and TotalCustomsValue. Keep each value in step with that property's DefaultValue
      // attribute, since the designer skips serializing a property whose value equals the
      // attribute.
      try {
        // The engine receives this as both arguments, which is how its callbacks land in the
        // explicit interface methods below.
        obj = new telronex40b1(this, this);
        obj.y("");
        obj.u("");
        obj.o(0);
        obj.g(0);
        obj.b("");
        obj.k(0);
        obj.i("");
        obj.a("");
        obj.f(0);
        obj.c(40);
        obj.q("");
        obj.f("");
        obj.h("");
        obj.a(0L);
        obj.b0(60);
        obj.d("1");
      }
      catch (telronex40eh e) {}

      // Licensing is tried in order: a true telronex40i0.a() alone sets rtk_pass; a supplied key
      // is stored and registered; with a context present in runtime usage mode, validation runs
      // under a temporary context; otherwise LicenseManager.Validate runs directly, throwing
      // LicenseException on failure and keeping the returned License in lob.
      if (telronex40i0.a()) {
        rtk_pass = true;
      } else if (rtk != null) {
        // The same registration call the public methods make lazily; setting rtk_pass here stops
        // them repeating it.
        this.rtk = rtk; telronex40g5.a(33, typeof(Upsshipintl), rtk); rtk_pass = true;
      } else if ((GetHttpContext() != null) && (System.ComponentModel.LicenseManager.CurrentContext.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime)) {
        // Locking on the LicenseManager type serializes instances that swap the process-wide
        // CurrentContext, so one thread's temporary context is not restored by another midway.
        lock (typeof(System.ComponentModel.LicenseManager)) {
        System.ComponentModel.LicenseContext oldContext = System.ComponentModel.LicenseManager.CurrentContext;
        try {
          // Validation runs against a telronex40ei context instead of the caller's current one.
          System.ComponentModel.LicenseManager.CurrentContext =
               new telronex40ei();
          // LockContext stops other code changing CurrentContext until UnlockContext is called
          // with this same static object.
          System.ComponentModel.LicenseManager.LockContext(licenseManagerLock);
          // Any failure here, including LicenseException, is swallowed, so on this path the
          // component is created with lob left null.
          System.ComponentModel.LicenseManager.Validate(typeof(Upsshipintl), this);
        }
        catch (Exception ) {
        }
        finally {
          // Unlocking must come before restoring, because setting CurrentContext while it is
          // locked throws InvalidOperationException.
          System.ComponentModel.LicenseManager.UnlockContext(licenseManagerLock);
          System.ComponentModel.LicenseManager.CurrentContext = oldContext;
        }
        }
      }
      else lob = System.ComponentModel.LicenseManager.Validate(typeof(Upsshipintl), this);

    }

    /// <summary>
    /// Releases the license first and nulls lob so a later call skips it, then disposes the engine.
    /// </summary>
    private void MyDispose() {
      if (lob != null) { lob.Dispose(); lob = null; }
      if (obj != null) obj.Dispose();
    }

	/// <summary>
	/// Static so every instance uses the same key object for LockContext and the matching
	/// UnlockContext.
	/// </summary>
	private static readonly object licenseManagerLock = new object(); 
	/// <summary>
	/// The License returned by the direct Validate path; null on the other licensing paths, and
	/// released in MyDispose.
	/// </summary>
	System.ComponentModel.License lob;

    [DefaultValue("")]
    [Description("Runtime license key (derived automatically from the development license).")]
    [Category("UPSShipIntl")]
    [Browsable(false)]
    [DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    public string RuntimeLicense {
      get {
        // A non-empty cached key is returned without any lookup.
        if (rtk != null && rtk.Length > 0) return rtk;

        try {
          int rtke = 0;
          // The ref status filled by this call is not used afterwards; if the call throws, rtk
          // keeps its old value, otherwise the result is cached for the next read.
          rtk = nsoftware.core.telronex40g5.a(33, typeof(Upsshipintl), ref rtke);
        } catch (Exception ) { }
        // A null result reads as an empty string rather than null.
        if (rtk == null) return "";
        else return rtk;
      }
      set {
        if (value != null && value.Length > 0) { rtk = value; }
        // Setting "-" clears the key: its length is 1, so the check above first stores "-", and
        // this line then resets rtk to null.
        if (value == "-" ) { rtk = null; }
      }
    }

    /// <summary>
    /// The finally makes base.Dispose run even when disposing the license or engine throws, so the
    /// component still leaves its container.
    /// </summary>
    protected override void Dispose(bool disposing) {
      try {
        MyDispose();
      }
      finally {
        base.Dispose(disposing);
      }
    }

    [System.ComponentModel.ParenthesizePropertyName(true), 
     System.ComponentModel.Editor(typeof(AboutUpsshipintlTypeEditor), typeof(System.Drawing.Design.UITypeEditor)), 
     System.ComponentModel.Description("Information about the component. Click to visit the product web page."), 
     DefaultValue("Shipping Integrator V4 - www.nsoftware.com")]
    public string About {
      // Returns a fixed string and ignores writes, so this value never reaches the engine.
      get {
      return "Shipping Integrator V4 [Build 4335]";
      }
      set {}
    }

    /// <summary>
    /// Raised through telronex40bc.f0 when the engine reports an error, and directly by the other
    /// callbacks when a handler they invoke throws.
    /// </summary>
    public delegate void OnErrorHandler(object sender, UpsshipintlErrorEventArgs e);
    [Description("Information about errors during data delivery.")]
    public event OnErrorHandler OnError;
    /// <summary>
    /// Raised through telronex40bc.f1 with the message the engine passes.
    /// </summary>
    public delegate void OnNotificationHandler(object sender, UpsshipintlNotificationEventArgs e);
    [Description("Notification returned by the server upon successful request (if applicable).")]
    public event OnNotificationHandler OnNotification;
    /// <summary>
    /// Raised through b3; a handler's final Accept value is copied back to the engine's array.
    /// </summary>
    public delegate void OnSSLServerAuthenticationHandler(object sender, UpsshipintlSSLServerAuthenticationEventArgs e);
    [Description("Fired after the server presents its certificate to the client.")]
    public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;
    /// <summary>
    /// Raised through b2 for each status message the engine passes.
    /// </summary>
    public delegate void OnSSLStatusHandler(object sender, UpsshipintlSSLStatusEventArgs e);
    [Description("Shows the progress of the secure connection.")]
    public event OnSSLStatusHandler OnSSLStatus;

    /// <summary>
    /// Null by default, which makes every event run inline on the engine's calling thread.
    /// </summary>
    Control invoker;

    [DefaultValue(null), 
    Description("If set to a valid Control, all event calls are synchronized through it."), 
    Browsable(true)]
    public Control InvokeThrough
    {
      get
      {
          return invoker;
      }
      set
      {
          invoker = value;
      }
    }

    [Browsable(false)]
    [Description("Gets or sets an object that can be used to synchronize access to this component.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public Object SyncRoot {
      // The synchronization object is held by the inner object; setting it goes through the
      // telronex40i0 view of that object.
      get { return obj.et();  }
      set { ((telronex40i0)this.obj).f(value); }
    }
     
    /// <summary>
    /// Nothing is built or raised when no OnError handler is attached. Unlike the other callbacks,
    /// a throwing error handler is not reported through OnError again; its exception is only
    /// wrapped with code -1 and the "External application error: " prefix and handed to the engine,
    /// so this method never re-enters the handler that just failed.
    /// </summary>
    void telronex40bc.f0(int errorCode, string description) {
		UpsshipintlErrorEventArgs e = null;
		if (OnError != null) {
		  e = new UpsshipintlErrorEventArgs();
		    e._ErrorCode = errorCode;
		    e._Description = description;
		    try {
		        // Marshalling is used only when a control is set and the caller is off its thread;
		        // otherwise the handler runs inline.
		        if(this.invoker != null && this.invoker.InvokeRequired)
		        {
		          // lock(this) lets one marshalled event wait at a time per component, so
		          // callbacks arriving from several threads queue here.
		          lock(this) {
		            // BeginInvoke posts the handler to the control's thread and returns at once.
		            IAsyncResult r = this.invoker.BeginInvoke(OnError, new object[] {this, e});
		            // Waits through repeated telronex40h3.a calls until the posted handler
		            // finishes, instead of blocking inside EndInvoke.
		            while (!r.IsCompleted) {
		              telronex40h3.a(this, 10);
		            }
		            // EndInvoke rethrows any exception from the marshalled handler on this thread,
		            // which sends it to the catch below.
		            invoker.EndInvoke(r);
		          } 
		        } 
		        else this.OnError(this, e); 
		    } catch (Exception ex0) {
		      telronex40eh ex = new telronex40eh(ex0, -1, "External application error: " + ex0.Message);
        obj.d(ex);
      }
    }
  }

    /// <summary>
    /// Same marshalling as the error callback; when the handler throws, the wrapped error is first
    /// raised as OnError on the current thread, not through the invoker, and then handed to the
    /// engine.
    /// </summary>
    void telronex40bc.f1(string message) {
		UpsshipintlNotificationEventArgs e = null;
		if (OnNotification != null) {
		  e = new UpsshipintlNotificationEventArgs();
		    e._Message = message;
		    try {
		        if(this.invoker != null && this.invoker.InvokeRequired)
		        {
		          lock(this) {
		            IAsyncResult r = this.invoker.BeginInvoke(OnNotification, new object[] {this, e});
		            while (!r.IsCompleted) {
		              telronex40h3.a(this, 10);
		            }
		            invoker.EndInvoke(r);
		          } 
		        } 
		        else this.OnNotification(this, e); 
		    } catch (Exception ex0) {
		      telronex40eh ex = new telronex40eh(ex0, -1, "External application error: " + ex0.Message);
if (OnError != null) {
		  UpsshipintlErrorEventArgs e1 = new UpsshipintlErrorEventArgs();
		  e1._ErrorCode = ex.a();
		  e1._Description = ex.b();
		  OnError(this, e1);
}
        obj.d(ex);
      }
    }
  }
    /// <summary>
    /// accept is a one-element array used as an in-out flag: its current value seeds Accept, and
    /// the handler's final choice is copied back after the call, even when the handler threw.
    /// Without a handler, accept[0] stays as the engine set it.
    /// </summary>
    void telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept) {
		UpsshipintlSSLServerAuthenticationEventArgs e = null;
		if (OnSSLServerAuthentication != null) {
		  e = new UpsshipintlSSLServerAuthenticationEventArgs();
		    // The array passed in is stored as is; no copy is made here.
		    e._CertEncodedB = certEncoded;
		    e._CertSubject = certSubject;
		    e._CertIssuer = certIssuer;
		    e._Status = status;
		    e._Accept = accept[0];
		    try {
		        if(this.invoker != null && this.invoker.InvokeRequired)
		        {
		          lock(this) {
		            IAsyncResult r = this.invoker.BeginInvoke(OnSSLServerAuthentication, new object[] {this, e});
		            while (!r.IsCompleted) {
		              telronex40h3.a(this, 10);
		            }
		            invoker.EndInvoke(r);
		          } 
		        } 
		        else this.OnSSLServerAuthentication(this, e); 
		    } catch (Exception ex0) {
		      telronex40eh ex = new telronex40eh(ex0, -1, "External application error: " + ex0.Message);
if (OnError != null) {
		  UpsshipintlErrorEventArgs e1 = new UpsshipintlErrorEventArgs();
		  e1._ErrorCode = ex.a();
		  e1._Description = ex.b();
		  OnError(this, e1);
}
        obj.d(ex);
      }
      // Reached only when a handler exists, since e is null otherwise.
      accept[0] = e._Accept;
    }
  }
    /// <summary>
    /// Same pattern for status messages: with no handler nothing is raised, and a throwing handler
    /// is reported through OnError and then to the engine.
    /// </summary>
    void telronex40bj.b2(string message) {
		UpsshipintlSSLStatusEventArgs e = null;
		if (OnSSLStatus != null) {
		  e = new UpsshipintlSSLStatusEventArgs();
		    e._Message = message;
		    try {
		        if(this.invoker != null && this.invoker.InvokeRequired)
		        {
		          lock(this) {
		            IAsyncResult r = this.invoker.BeginInvoke(OnSSLStatus, new object[] {this, e});
		            while (!r.IsCompleted) {
		              telronex40h3.a(this, 10);
		            }
		            invoker.EndInvoke(r);
		          } 
		        } 
		        else this.OnSSLStatus(this, e); 
		    } catch (Exception ex0) {
		      telronex40eh ex = new telronex40eh(ex0, -1, "External application error: " + ex0.Message);
if (OnError != null) {
		  UpsshipintlErrorEventArgs e1 = new UpsshipintlErrorEventArgs();
		  e1._ErrorCode = ex.a();
		  e1._Description = ex.b();
		  OnError(this, e1);
}
        obj.d(ex);
      }
    }
  }

    /// <summary>
    /// Each read builds a new AddressDetail around the engine's result, or null when the engine
    /// returns none; writes pass the unwrapped value, or null, to the engine.
    /// </summary>
    [Description("Identifies the UPS AccountNumber holder's address, if different from the sender's address."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public AddressDetail AccountAddress {
      get {
        telronex40at ret = obj.bf();
        return ret != null ? new AddressDetail(ret) : null;
      }
      set {
        try {
          // Which d overload runs is fixed at compile time by the type Unwrap returns;
          // AccountContact also calls d, with its own unwrapped type.
          obj.d(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          // Engine failures surface as InShipUpsshipintlException, the pattern every setter and
          // method here follows.
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    /// <summary>
    /// Designer convention: the property is written out only when the engine holds a value, which
    /// costs one engine read per check.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeAccountAddress() {
      return (AccountAddress != null);
    }

    [Description("Identifies the UPS AccountNumber holder's contact info if different from SenderContact."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public ContactDetail AccountContact {
      get {
        telronex40hp ret = obj.y();
        return ret != null ? new ContactDetail(ret) : null;
      }
      set {
        try {
          obj.d(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeAccountContact() {
      return (AccountContact != null);
    }

    [Description("Contains specific details on Commercial Invoice (when this form is requested)."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public CommercialInvoiceDetail CommercialInvoice {
      get {
        telronex40ej ret = obj.q();
        return ret != null ? new CommercialInvoiceDetail(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeCommercialInvoice() {
      return (CommercialInvoice != null);
    }

    /// <summary>
    /// No setter: each read wraps the engine's result in a new CommodityDetailList, so items are
    /// changed through that list rather than by assignment.
    /// </summary>
    [Description("Collection of commodity line items."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(false)]
    [Category("UPSShipIntl")]
    public CommodityDetailList Commodities {
      get { return new CommodityDetailList(obj.k(), false); }
    }

    [Description("Identifies the payor of duty and tax charges for the requested shipment."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public PayorDetail DutiesPayor {
      get {
        telronex40ax ret = obj.n();
        return ret != null ? new PayorDetail(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeDutiesPayor() {
      return (DutiesPayor != null);
    }

    [Description("A set of properties related to firewall access."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public Firewall Firewall {
      get {
        telronex40ga ret = obj.d7();
        return ret != null ? new Firewall(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeFirewall() {
      return (Firewall != null);
    }

    [Description("Collection of e-mail notifications to be sent."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(false)]
    [Category("UPSShipIntl")]
    public NotifyDetailList Notify {
      // Read-only like Commodities; each read returns a fresh NotifyDetailList around the engine's
      // result.
      get { return new NotifyDetailList(obj.v(), false); }
    }

    [Description("Collection of packages contained in the shipment."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(false)]
    [Category("UPSShipIntl")]
    public PackageDetailList Packages {
      // Read-only like Commodities; each read returns a fresh PackageDetailList around the
      // engine's result.
      get { return new PackageDetailList(obj.t(), false); }
    }

    [Description("Identifies the payor of transportation charges for the requested shipment."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public PayorDetail Payor {
      get {
        telronex40ax ret = obj.am();
        return ret != null ? new PayorDetail(ret) : null;
      }
      set {
        try {
          obj.b(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializePayor() {
      return (Payor != null);
    }

    [Description("A set of properties related to proxy access."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public Proxy Proxy {
      get {
        telronex40ea ret = obj.c5();
        return ret != null ? new Proxy(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeProxy() {
      return (Proxy != null);
    }

    [Description("Identifies the recipient's address."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public AddressDetail RecipientAddress {
      get {
        telronex40at ret = obj.az();
        return ret != null ? new AddressDetail(ret) : null;
      }
      set {
        try {
          obj.b(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeRecipientAddress() {
      return (RecipientAddress != null);
    }

    [Description("Identifies the recipient's contact info."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public ContactDetail RecipientContact {
      get {
        telronex40hp ret = obj.ae();
        return ret != null ? new ContactDetail(ret) : null;
      }
      set {
        try {
          obj.b(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeRecipientContact() {
      return (RecipientContact != null);
    }

    [Description("Contains specific details on SED (when this form is requested)."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public SEDDetail SED {
      get {
        telronex40es ret = obj.h();
        return ret != null ? new SEDDetail(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeSED() {
      return (SED != null);
    }

    [Description("Identifies the sender's address."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public AddressDetail SenderAddress {
      get {
        telronex40at ret = obj.bk();
        return ret != null ? new AddressDetail(ret) : null;
      }
      set {
        try {
          obj.c(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeSenderAddress() {
      return (SenderAddress != null);
    }

    [Description("Identifies the sender's contact info."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public ContactDetail SenderContact {
      get {
        telronex40hp ret = obj.an();
        return ret != null ? new ContactDetail(ret) : null;
      }
      set {
        try {
          obj.c(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeSenderContact() {
      return (SenderContact != null);
    }

    [Description("Identifies the address of the party who imports and pays any duties due on the current shipment, or the end-user of the goods."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public AddressDetail SoldToAddress {
      get {
        telronex40at ret = obj.r();
        return ret != null ? new AddressDetail(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeSoldToAddress() {
      return (SoldToAddress != null);
    }

    [Description("Identifies the contact info of the party who imports and pays any duties due on the current shipment."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public ContactDetail SoldToContact {
      get {
        telronex40hp ret = obj.m();
        return ret != null ? new ContactDetail(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeSoldToContact() {
      return (SoldToContact != null);
    }

    [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate."), 
    Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor)), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public Certificate SSLAcceptServerCert {
      get {
        telronex40a5 ret = obj.d4();
        return ret != null ? new Certificate(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeSSLAcceptServerCert() {
      return (SSLAcceptServerCert != null);
    }

    [Description("The certificate to be used during SSL negotiation."), 
    Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor)), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public Certificate SSLCert {
      get {
        telronex40a5 ret = obj.bp();
        return ret != null ? new Certificate(ret) : null;
      }
      set {
        try {
          obj.bq(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeSSLCert() {
      return (SSLCert != null);
    }

    [Description("The server certificate for the last established connection."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [ReadOnly(true)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public Certificate SSLServerCert {
      get {
        telronex40a5 ret = obj.df();
        return ret != null ? new Certificate(ret) : null;
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeSSLServerCert() {
      return false;
    }

    [Description("Login information for UPS."), 
    DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    public UPSAccount UPSAccount {
      get {
        telronex40bb ret = obj.a7();
        return ret != null ? new UPSAccount(ret) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    bool ShouldSerializeUPSAccount() {
      return (UPSAccount != null);
    }

    [Description("Image of a COD Turn In Page."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(false)]
    [Category("UPSShipIntl")]
    [ReadOnly(true)]
    public byte[] CODReportB {
      get { return obj.bg(); }
    }

    [Description("Image of a COD Turn In Page."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string CODReport {
      get { return nsoftware.core.j2cs.telronex40f.a(obj.bg()); }
    }

    [Description("Filename and location to save the CODReport to."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string CODReportFile {
      get { return obj.a0(); }
      set {
        try {
          obj.y(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("The total amount to be collected on shipment level."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string CODTotalAmount {
      get { return obj.ay(); }
      set {
        try {
          obj.u(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("The code that indicates the type of funds that will be used for the COD payment."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue(UpsshipintlCODTypes.codtsCash)]
    public UpsshipintlCODTypes CODType {
      get { return (UpsshipintlCODTypes) obj.ba(); }
      set {
        try {
          obj.o((int) value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Contains the collection of types for international forms that can associate an international shipment."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue(0)]
    public int FormTypes {
      get { return obj.b(); }
      set {
        try {
          obj.g(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Image of the international forms."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(false)]
    [Category("UPSShipIntl")]
    [ReadOnly(true)]
    public byte[] InternationalFormsB {
      get { return obj.d(); }
    }

    [Description("Image of the international forms."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string InternationalForms {
      get { return nsoftware.core.j2cs.telronex40f.a(obj.d()); }
    }

    [Description("Filename and location to save the InternationalForms to."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string InternationalFormsFile {
      get { return obj.p(); }
      set {
        try {
          obj.b(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Type of image or printer commands the shipping label is to be formatted in."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue(UpsshipintlLabelImageTypes.uitGIF)]
    public UpsshipintlLabelImageTypes LabelImageType {
      get { return (UpsshipintlLabelImageTypes) obj.af(); }
      set {
        try {
          obj.k((int) value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Tracking number assigned to the whole MPS shipment."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    [ReadOnly(true)]
    public string MasterTrackingNumber {
      get { return obj.u(); }
    }

    [Description("Contains specific details on NAFTA CO (when this form is requested)."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string NAFTABlanketPeriod {
      get { return obj.g(); }
      set {
        try {
          obj.i(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Preference Criteria for NAFTA Certificate of Origin documents."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string NAFTAPreferenceCriteria {
      get { return obj.s(); }
      set {
        try {
          obj.a(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Producer information for NAFTA Certificate of Origin documents."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue(UpsshipintlNAFTAProducerInfos.piYes)]
    public UpsshipintlNAFTAProducerInfos NAFTAProducerInfo {
      get { return (UpsshipintlNAFTAProducerInfos) obj.j(); }
      set {
        try {
          obj.f((int) value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Identifies the UPS service type (applicable to international shipments) to use in a ship request."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue(ServiceTypes.stUPSNextDayAir)]
    public ServiceTypes ServiceType {
      get { return (ServiceTypes) obj.aw(); }
      set {
        try {
          obj.c((int) value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("The date the user requests UPS to pickup the package from the origin."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string ShipDate {
      get { return obj.w(); }
      set {
        try {
          obj.q(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("A textual description of goods for the whole shipment."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string ShipmentDescription {
      get { return obj.i(); }
      set {
        try {
          obj.f(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Customer-defined number (that may or may not be unique) used to identify the whole shipment."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    public string ShipmentReference {
      get { return obj.c(); }
      set {
        try {
          obj.h(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Contains the collection of special services offered by UPS on shipment level."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue(0L)]
    public long ShipmentSpecialServices {
      get { return obj.bj(); }
      set {
        try {
          obj.a(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("Status description of shipment void request."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    [ReadOnly(true)]
    public string ShipmentVoidStatus {
      get { return obj.ak(); }
    }

    [Description("A timeout for the component."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue(60)]
    public int Timeout {
      get { return obj.ei(); }
      set {
        try {
          obj.b0(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("The total base charge (transportation charges) applied to the whole shipment (specific to the AccountNumber )."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    [ReadOnly(true)]
    public string TotalBaseCharge {
      get { return obj.x(); }
    }

    [Description("Total customs value for the shipment."), 
    Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("1")]
    public string TotalCustomsValue {
      get { return obj.l(); }
      set {
        try {
          obj.d(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipintlException(e);
        }
      }
    }

    [Description("The total net charge (transport charges + options charges) applied to the whole shipment (specific  to the AccountNumber )."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    [ReadOnly(true)]
    public string TotalNetCharge {
      get { return obj.ai(); }
    }

    [Description("The total surcharges (on all options) applied to the whole shipment (specific to the AccountNumber )."), 
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(true)]
    [Category("UPSShipIntl")]
    [DefaultValue("")]
    [ReadOnly(true)]
    public string TotalSurcharges {
      get { return obj.aj(); }
    }

    /// <summary>
    /// Registers the key on first use when the constructor did not, then passes both tracking
    /// numbers to the engine.
    /// </summary>
    public void CancelPackage(string masterTrackingNumber, string packageTrackingNumber) {
      // When rtk is still null this registers with null; if the call throws, the exception
      // propagates unwrapped and rtk_pass stays false, so the next method call tries again.
      if (!rtk_pass) {
        telronex40g5.a(33, typeof(Upsshipintl), rtk); rtk_pass = true;
      }
      try {
        obj.a(masterTrackingNumber, packageTrackingNumber);
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipintlException(e);
      }
    }

    /// <summary>
    /// Same lazy registration and exception translation as CancelPackage, with only the master
    /// tracking number passed on.
    /// </summary>
    public void CancelShipment(string masterTrackingNumber) {
      if (!rtk_pass) {
        telronex40g5.a(33, typeof(Upsshipintl), rtk); rtk_pass = true;
      }
      try {
        obj.l(masterTrackingNumber);
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipintlException(e);
      }
    }

    /// <summary>
    /// NodeID is answered locally by telronex40v.a without reaching the engine; the match is exact
    /// and case-sensitive, so "nodeid" goes to the engine's be instead.
    /// </summary>
    public string Config(string configurationString) {
      if (!rtk_pass) {
        telronex40g5.a(33, typeof(Upsshipintl), rtk); rtk_pass = true;
      }
      if (configurationString == "NodeID") {
        return telronex40v.a();
      }
      else {
      try {
        return obj.be(configurationString);
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipintlException(e);
      }
      }
    }

    /// <summary>
    /// The engine call takes no arguments, so whatever it uses comes from state already set through
    /// the properties above.
    /// </summary>
    public void GetShipmentLabels() {
      if (!rtk_pass) {
        telronex40g5.a(33, typeof(Upsshipintl), rtk); rtk_pass = true;
      }
      try {
        obj.o();
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipintlException(e);
      }
    }

    /// <summary>
    /// Delegates to the engine's cw; the component-side fields rtk, rtk_pass and invoker are left
    /// untouched.
    /// </summary>
    public void Reset() {
      if (!rtk_pass) {
        telronex40g5.a(33, typeof(Upsshipintl), rtk); rtk_pass = true;
      }
      try {
        obj.cw();
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipintlException(e);
      }
    }
  }
}
