/*
 * Validates an address and finds nearby locations through a remote shipping service, presenting an
 * internal engine object as a designer-friendly component. The constructor builds the engine,
 * seeds it through the same calls the Company, Phone and Timeout setters use (empty, empty, 60),
 * and then settles licensing. Each public method repeats the license step once if the constructor
 * skipped it. Property getters wrap engine objects in public types, and setters unwrap them,
 * turning engine exceptions into InShipFedexaddressException. The engine calls back through
 * interface methods that raise the public events, either directly or marshalled onto the
 * InvokeThrough control's thread.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;

using nsoftware.core;
using nsoftware.core.j2cs;

using System.Runtime.CompilerServices;

namespace nsoftware.InShip {
  /// <summary>
  /// License provider that LicenseManager.Validate reaches through the attribute on Fedexaddress.
  /// At runtime, a key saved in the context becomes the license and is copied onto the component.
  /// Otherwise a key is looked up with telronex40g5.a and saved into the context, and a license
  /// built from null is returned.
  /// </summary>
  internal class FedexaddressExtraValues : LicenseProvider {

  /// <summary>
  /// Returns null only when context is null. When a saved key exists, instance must be a non-null
  /// Fedexaddress, because it is cast and written to without a check.
  /// </summary>
  public override License GetLicense(LicenseContext context, Type type, Object instance, bool allowExceptions) {
    telronex40ae license = null;
    string key;
    int _i = 0;

    if (null == context) {
      return null;
    }

    if (context.UsageMode == LicenseUsageMode.Runtime) {
      key = context.GetSavedLicenseKey(type, null);
      if (null != key) {
        // The key is NUL-terminated before encoding with the system default code page, so a key
        // "ABC" becomes 4 bytes.
        license = new telronex40ae(System.Text.Encoding.Default.GetBytes(key + "\0"));
        Fedexaddress comp = (Fedexaddress)instance;
        comp.RuntimeLicense = key;
      }
      if (null != license) {
        return license;
      }
    }

    if (null == license) {
      key = null;
      // A failed lookup is swallowed: key stays null and nothing is saved.
      try {
        key = telronex40g5.a(20, type, ref _i);
      } catch (Exception) {}
      if (null != key) {
        // Saving the key lets a later GetSavedLicenseKey on this context return it.
        context.SetSavedLicenseKey(type, key);
      }
    }

    // A non-null license comes back even without a key, so Validate does not reject the component
    // through this path.
    return new telronex40ae(null);
  }
}
/// <summary>
/// The LicenseProvider attribute is what routes LicenseManager.Validate(typeof(Fedexaddress), ...)
/// to FedexaddressExtraValues.GetLicense.
/// </summary>
[LicenseProvider(typeof(FedexaddressExtraValues))]
[DefaultEvent("OnSSLStatus")]
public class Fedexaddress : System.ComponentModel.Component, telronex40ib {
  /// <summary>
  /// Engine that every property, method and SyncRoot forwards to. It stays null if its own
  /// constructor throws telronex40eh, because that exception is swallowed.
  /// </summary>
  internal telronex40di obj;
  /// <summary>
  /// Runtime key, set from the constructor argument or the RuntimeLicense setter, or filled lazily
  /// by the RuntimeLicense getter.
  /// </summary>
  private string rtk;

  /// <summary>
  /// License returned by LicenseManager.Validate in the default constructor path; MyDispose
  /// releases it.
  /// </summary>
  private License lob;

  public delegate void OnErrorHandler(Object sender, FedexaddressErrorEventArgs e);
  OnErrorHandler errorHandler;
  public delegate void OnNotificationHandler(Object sender, FedexaddressNotificationEventArgs e);
  OnNotificationHandler notificationHandler;
  public delegate void OnSSLServerAuthenticationHandler(Object sender, FedexaddressSSLServerAuthenticationEventArgs e);
  OnSSLServerAuthenticationHandler sslServerAuthenticationHandler;
  public delegate void OnSSLStatusHandler(Object sender, FedexaddressSSLStatusEventArgs e);
  OnSSLStatusHandler sslStatusHandler;
  /// <summary>
  /// When set and InvokeRequired is true, events are marshalled through this control instead of
  /// running on the engine's thread.
  /// </summary>
  private Control invoker;

  private static object GetHttpContextBase() {
    return null;
  }

  /// <summary>
  /// Any exception from the lookup is treated as no HTTP context.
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
  /// Token that LockContext and UnlockContext must receive as the same object to pair up.
  /// </summary>
  private static readonly object licenseManagerLock = new object();

  public Fedexaddress() : this((IContainer) null, (string) null) {
  }
  public Fedexaddress(String rtk) : this((IContainer) null, rtk) {
  }
  public Fedexaddress(System.ComponentModel.IContainer container) : this(container, (string) null) {
  }
  /// <summary>
  /// Becomes true once licensing is handled. Config, FindLocations, Reset and ValidateAddress check
  /// it and register rtk themselves while it is false.
  /// </summary>
  private bool rtk_pass = false;
  /// <summary>
  /// The container is added first so the component is sited before the engine exists. Only
  /// telronex40eh is caught around engine setup; other exceptions escape the constructor.
  /// </summary>
  public Fedexaddress(System.ComponentModel.IContainer container, String rtk) {
    LicenseContext _lc;
    if (container != null) {
      container.Add(this);
    }
    try {
      obj = new telronex40di(this, this);
      obj.a("");
      obj.b("");
      obj.b0(60);
    } catch (telronex40eh) {}

    // Exactly one licensing path runs: telronex40i0.a() returning true, then an explicit key, then
    // the HTTP-context branch, and finally plain Validate.
    if (telronex40i0.a()) {
      this.rtk_pass = true;
    } else if (rtk != null) {
      this.rtk = rtk;
      telronex40g5.a(20, typeof(Fedexaddress), rtk);
      this.rtk_pass = true;
    } else if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
      // The global license context is swapped under a lock on the LicenseManager type, and the
      // finally block restores both the lock and the original context even when Validate throws.
      lock (typeof(LicenseManager)) {
        _lc = LicenseManager.CurrentContext;
        try {
          LicenseManager.CurrentContext = new telronex40ei();
          LicenseManager.LockContext(licenseManagerLock);
          LicenseManager.Validate(typeof(Fedexaddress), this);
        } catch (Exception) {
        }
        finally {
          LicenseManager.UnlockContext(licenseManagerLock);
          LicenseManager.CurrentContext = _lc;
        }
      }
    } else {
      // This calls GetLicense above with this instance, and the result is kept so it can be
      // disposed later.
      this.lob = LicenseManager.Validate(typeof(Fedexaddress), this);
    }
  }

  /// <summary>
  /// The license is nulled after disposal so a second call does not dispose it again; obj is not
  /// nulled, so its Dispose can run more than once.
  /// </summary>
  void MyDispose() {
    if (this.lob != null) { this.lob.Dispose(); this.lob = null; }
    if (obj != null) obj.Dispose();
  }

  [DefaultValue("")]
  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(false)]
  [Description("Runtime license key (derived automatically from the development license).")]
  public string RuntimeLicense {
    // A non-empty cached key wins. Otherwise a lookup is tried and cached, and an empty string
    // stands in for null.
    get {
      if (rtk != null && rtk.Length > 0) return rtk;
      try {
        int _i = 0;
        rtk = telronex40g5.a(20, typeof(Fedexaddress), ref _i);
      } catch (Exception) {}
      return rtk == null ? "" : rtk;
    }
    // Null and empty values are ignored. "-" clears the key: the first statement stores "-", and
    // the second then replaces it with null.
    set {
      if (value != null && value.Length > 0) rtk = value;
      if (value == "-") rtk = null;
    }
  }

  /// <summary>
  /// The finally block makes base.Dispose run even if disposing the engine or license throws.
  /// </summary>
  protected override void Dispose(bool disposing) {
    try {
      MyDispose();
    }
    finally {
      base.Dispose(disposing);
    }
  }

  [DefaultValue("Shipping Integrator V4 - www.shipping-integrator.example")]
  [ParenthesizePropertyName(true)]
  [Description("Information about the component. Click to visit the product web page.")]
  [Editor(typeof(nsoftware.InShip.AboutFedexaddressTypeEditor), typeof(UITypeEditor))]
  public string About {
    // The getter returns a fixed string and the setter discards its value, so designer writes have
    // no effect.
    get { return "Shipping Integrator V4 [Build 4335]"; }
    set { }
  }

  [Description("Information about errors during data delivery.")]
  public event OnErrorHandler OnError {
    // Synchronized accessors lock the instance. This is the same monitor the raise methods hold
    // while waiting on a marshalled call, so subscribing from another thread blocks until that
    // call finishes.
    [MethodImpl(MethodImplOptions.Synchronized)]
    add { errorHandler += value; }
    [MethodImpl(MethodImplOptions.Synchronized)]
    remove { errorHandler -= value; }
  }

  [Description("Notification returned by the server upon successful request (if applicable).")]
  public event OnNotificationHandler OnNotification {
    [MethodImpl(MethodImplOptions.Synchronized)]
    add { notificationHandler += value; }
    [MethodImpl(MethodImplOptions.Synchronized)]
    remove { notificationHandler -= value; }
  }

  [Description("Fired after the server presents its certificate to the client.")]
  public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication {
    [MethodImpl(MethodImplOptions.Synchronized)]
    add { sslServerAuthenticationHandler += value; }
    [MethodImpl(MethodImplOptions.Synchronized)]
    remove { sslServerAuthenticationHandler -= value; }
  }

  [Description("Shows the progress of the secure connection.")]
  public event OnSSLStatusHandler OnSSLStatus {
    [MethodImpl(MethodImplOptions.Synchronized)]
    add { sslStatusHandler += value; }
    [MethodImpl(MethodImplOptions.Synchronized)]
    remove { sslStatusHandler -= value; }
  }

  /// <summary>
  /// Arguments are built before the null-handler check. A handler failure is wrapped with code -1
  /// and the prefix "External application error: " (a throw of "boom" gives "External application
  /// error: boom") and passed to the engine's d. Unlike the other callbacks, this one does not
  /// raise OnError again for that failure.
  /// </summary>
  private void FireError(int errorCode, String description) {
    FedexaddressErrorEventArgs e;
    e = new FedexaddressErrorEventArgs();
    e._ErrorCode = errorCode;
    e._Description = description;
    if (this.errorHandler == null)
      return;
    try {
      if (invoker == null || !invoker.InvokeRequired) {
        this.errorHandler(this, e);
      } else {
        lock (this) {
          // BeginInvoke queues the handler on the control's thread. The loop calls telronex40h3.a
          // between completion checks, and EndInvoke rethrows any exception from the handler, so
          // it reaches the catch below.
          IAsyncResult __i = invoker.BeginInvoke(errorHandler, new object[] { this, e });
          while (!__i.IsCompleted) { telronex40h3.a(this, 10); }
          invoker.EndInvoke(__i);
        }
      }
    } catch (Exception ex) {
      telronex40eh err = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      ((telronex40i0)this.obj).d(err);
    }
  }

  /// <summary>
  /// Engine callback for notifications, using the same dispatch as FireError. On a handler failure
  /// it also calls OnError handlers directly on the current thread, not through invoker, before
  /// passing the wrapped error to the engine.
  /// </summary>
  void telronex40ib.l(String message) {
    FedexaddressNotificationEventArgs e;
    e = new FedexaddressNotificationEventArgs();
    e._Message = message;
    if (this.notificationHandler == null)
      return;
    try {
      if (invoker == null || !invoker.InvokeRequired) {
        this.notificationHandler(this, e);
      } else {
        lock (this) {
          IAsyncResult __i = invoker.BeginInvoke(notificationHandler, new object[] { this, e });
          while (!__i.IsCompleted) { telronex40h3.a(this, 10); }
          invoker.EndInvoke(__i);
        }
      }
    } catch (Exception ex) {
      telronex40eh err = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (this.errorHandler != null) {
        FedexaddressErrorEventArgs errArgs = new FedexaddressErrorEventArgs();
        errArgs._ErrorCode = err.a();
        errArgs._Description = err.b();
        this.errorHandler(this, errArgs);
      }
      ((telronex40i0)this.obj).d(err);
    }
  }

  /// <summary>
  /// accept is a one-element array acting as an in/out flag. Its value seeds e.Accept, and the
  /// handler's choice is written back.
  /// </summary>
  void telronex40bj.b3(byte[] certEncoded, String certSubject, String certIssuer, String status, bool[] accept) {
    FedexaddressSSLServerAuthenticationEventArgs e;
    e = new FedexaddressSSLServerAuthenticationEventArgs();
    e._CertEncodedB = certEncoded;
    e._CertSubject = certSubject;
    e._CertIssuer = certIssuer;
    e._Status = status;
    e._Accept = accept[0];
    // With no handler, the method returns here and accept[0] keeps the engine's value.
    if (this.sslServerAuthenticationHandler == null)
      return;
    try {
      if (invoker == null || !invoker.InvokeRequired) {
        this.sslServerAuthenticationHandler(this, e);
      } else {
        lock (this) {
          IAsyncResult __i = invoker.BeginInvoke(sslServerAuthenticationHandler, new object[] { this, e });
          while (!__i.IsCompleted) { telronex40h3.a(this, 10); }
          invoker.EndInvoke(__i);
        }
      }
    } catch (Exception ex) {
      telronex40eh err = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (this.errorHandler != null) {
        FedexaddressErrorEventArgs errArgs = new FedexaddressErrorEventArgs();
        errArgs._ErrorCode = err.a();
        errArgs._Description = err.b();
        this.errorHandler(this, errArgs);
      }
      ((telronex40i0)this.obj).d(err);
    }
    // This also runs after a handler exception, so a value set before the throw still takes
    // effect.
    accept[0] = e._Accept;
  }

  /// <summary>
  /// Engine callback for SSL progress messages, dispatched and error-handled like the notification
  /// callback.
  /// </summary>
  void telronex40bj.b2(String message) {
    FedexaddressSSLStatusEventArgs e;
    e = new FedexaddressSSLStatusEventArgs();
    e._Message = message;
    if (this.sslStatusHandler == null)
      return;
    try {
      if (invoker == null || !invoker.InvokeRequired) {
        this.sslStatusHandler(this, e);
      } else {
        lock (this) {
          IAsyncResult __i = invoker.BeginInvoke(sslStatusHandler, new object[] { this, e });
          while (!__i.IsCompleted) { telronex40h3.a(this, 10); }
          invoker.EndInvoke(__i);
        }
      }
    } catch (Exception ex) {
      telronex40eh err = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (this.errorHandler != null) {
        FedexaddressErrorEventArgs errArgs = new FedexaddressErrorEventArgs();
        errArgs._ErrorCode = err.a();
        errArgs._Description = err.b();
        this.errorHandler(this, errArgs);
      }
      ((telronex40i0)this.obj).d(err);
    }
  }

  [Description("If set to a valid Control, all event calls are synchronized through it.")]
  [DefaultValue(null)]
  [Browsable(true)]
  public Control InvokeThrough {
    get { return invoker; }
    // Null disables marshalling; handlers then run on whichever thread the engine calls from.
    set { invoker = value; }
  }

  [Description("Gets or sets an object that can be used to synchronize access to this component.")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
  [Browsable(false)]
  public Object SyncRoot {
    // Both directions forward to the engine, so the lock object lives there and not in this
    // wrapper.
    get { return ((telronex40i0)this.obj).et(); }
    set { ((telronex40i0)this.obj).f(value); }
  }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Description("Identifies the address to be validated.")]
  [Browsable(true)]
  public AddressDetail Address {
    // Each read wraps the engine value in a new AddressDetail, and a null engine value gives null.
    get {
      telronex40at _val = this.obj.b();
      return _val != null ? new AddressDetail(_val) : null;
    }
    set {
      try {
        // A null value is passed through to the engine as null, not rejected here.
        this.obj.a(value != null ? value.Unwrap() : null);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }
  /// <summary>
  /// The designer serializes Address only when it is non-null. The check reads the property, which
  /// builds a throwaway wrapper.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeAddress() { return !(Address == null); }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Description("Login information for FedEx.")]
  [Browsable(true)]
  public FedExAccount FedExAccount {
    get {
      // Read and write follow the Address pattern: a new wrapper per read, null passed through,
      // engine errors rethrown as InShipFedexaddressException.
      telronex40i4 _val = this.obj.bg();
      return _val != null ? new FedExAccount(_val) : null;
    }
    set {
      try {
        this.obj.a(value != null ? value.Unwrap() : null);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeFedExAccount() { return !(this.FedExAccount == null); }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Description("A set of properties related to firewall access.")]
  [Browsable(true)]
  public Firewall Firewall {
    get {
      // Same wrap-on-read and unwrap-on-write pattern, but the setter goes through the engine's
      // telronex40g6 interface.
      telronex40ga _val = this.obj.d7();
      return _val != null ? new Firewall(_val) : null;
    }
    set {
      try {
        ((telronex40g6)this.obj).a(value != null ? value.Unwrap() : null);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeFirewall() { return !(this.Firewall == null); }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
  [Description("Collection of location matches in the FedEx server response.")]
  [Browsable(true)]
  public LocationDetailList Locations {
    // Each read builds a new list object over the engine's collection; there is no setter.
    get { return new LocationDetailList(this.obj.e(), true); }
  }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
  [Description("Collection of address candidates that meet the search criteria.")]
  [Browsable(true)]
  public MatchDetailList Matches {
    // Like Locations, a new list per read over the engine's candidate collection.
    get { return new MatchDetailList(this.obj.a(), true); }
  }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Description("A set of properties related to proxy access.")]
  [Browsable(true)]
  public Proxy Proxy {
    get {
      telronex40ea _val = this.obj.c5();
      return _val != null ? new Proxy(_val) : null;
    }
    set {
      try {
        this.obj.a(value != null ? value.Unwrap() : null);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeProxy() { return !(this.Proxy == null); }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Editor(typeof(nsoftware.InShip.CertificateUITypeEditor), typeof(UITypeEditor))]
  [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
  [Browsable(true)]
  public Certificate SSLAcceptServerCert {
    get {
      // The setter reaches the engine through the telronex40g6 interface, and a null value passes
      // through as null.
      telronex40a5 _val = this.obj.d4();
      return _val != null ? new Certificate(_val) : null;
    }
    set {
      try {
        ((telronex40g6)this.obj).a(value != null ? value.Unwrap() : null);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLAcceptServerCert() { return !(this.SSLAcceptServerCert == null); }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Editor(typeof(nsoftware.InShip.CertificateUITypeEditor), typeof(UITypeEditor))]
  [Description("The certificate to be used during SSL negotiation.")]
  [Browsable(true)]
  public Certificate SSLCert {
    get {
      telronex40a5 _val = this.obj.bp();
      return _val != null ? new Certificate(_val) : null;
    }
    set {
      try {
        this.obj.bq(value != null ? value.Unwrap() : null);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLCert() { return !(this.SSLCert == null); }

  [Category("FedExAddress")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Description("The server certificate for the last established connection.")]
  [Browsable(true)]
  [ReadOnly(true)]
  public Certificate SSLServerCert {
    get {
      telronex40a5 _val = this.obj.df();
      return _val != null ? new Certificate(_val) : null;
    }
  }
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLServerCert() { return false; }

  [Category("FedExAddress")]
  [DefaultValue("")]
  [Description("Name of the company that resides at the address to be validated.")]
  [Browsable(true)]
  public String Company {
    get { return this.obj.h(); }
    set {
      try {
        this.obj.a(value);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }

  [Category("FedExAddress")]
  [DefaultValue("")]
  [Description("Phone number for which nearby FedEx locations are to be found.")]
  [Browsable(true)]
  public String Phone {
    get { return this.obj.f(); }
    set {
      try {
        this.obj.b(value);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }

  [Category("FedExAddress")]
  [DefaultValue(60)]
  [Description("A timeout for the component.")]
  [Browsable(true)]
  public int Timeout {
    // Its default of 60 matches the value the constructor gives the engine.
    get { return this.obj.ei(); }
    set {
      try {
        this.obj.b0(value);
      } catch (telronex40eh e) {
        throw new InShipFedexaddressException(e);
      }
    }
  }

  /// <summary>
  /// Only an exact, case-sensitive "NodeID" is answered locally by telronex40v.a(), so "nodeid"
  /// goes to the engine. Every other string is forwarded and engine errors are rethrown.
  /// </summary>
  public String Config(String configurationString) {
    if (!this.rtk_pass) {
      // rtk may still be null here when no key was given or looked up.
      telronex40g5.a(20, typeof(Fedexaddress), rtk);
      rtk_pass = true;
    }
    if (configurationString == "NodeID") {
      return telronex40v.a();
    }
    try {
      return this.obj.be(configurationString);
    } catch (telronex40eh e) {
      throw new InShipFedexaddressException(e);
    }
  }

  /// <summary>
  /// Runs the license step once, then hands off to the engine, converting its exceptions.
  /// </summary>
  public void FindLocations() {
    if (!this.rtk_pass) {
      telronex40g5.a(20, typeof(Fedexaddress), rtk);
      rtk_pass = true;
    }
    try {
      this.obj.g();
    } catch (telronex40eh e) {
      throw new InShipFedexaddressException(e);
    }
  }

  /// <summary>
  /// Same license step and exception conversion as FindLocations.
  /// </summary>
  public void Reset() {
    if (!this.rtk_pass) {
      telronex40g5.a(20, typeof(Fedexaddress), rtk);
      rtk_pass = true;
    }
    try {
      this.obj.dh();
    } catch (telronex40eh e) {
      throw new InShipFedexaddressException(e);
    }
  }

  /// <summary>
  /// Same license step and exception conversion; results are read afterwards through Matches.
  /// </summary>
  public void ValidateAddress() {
    if (!this.rtk_pass) {
      telronex40g5.a(20, typeof(Fedexaddress), rtk);
      rtk_pass = true;
    }
    try {
      this.obj.d();
    } catch (telronex40eh e) {
      throw new InShipFedexaddressException(e);
    }
  }

}
}

namespace nsoftware.InShip {
  [System.Runtime.InteropServices.ComVisible(false)]
  public class AboutFedexaddressTypeEditor: telronex40av 
  {
    /// <summary>
    /// Forwards to the base editor with the same 20 that the licensing calls pass.
    /// </summary>
    public override Object EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value) {
      return base.a(20, context, provider, value);
    }
  }

}
