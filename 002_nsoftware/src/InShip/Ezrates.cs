/*
 * Exposes a shipping-rate component whose properties, methods and events are thin wrappers over
 * one internal telronex40is instance held in obj, which the constructor creates and Dispose
 * releases. Property setters and public methods pass calls through to obj and rethrow its
 * telronex40eh as InShipEzratesException. In the other direction, obj calls back through the
 * telronex40ak and telronex40bj interface members, which build event-argument objects and raise
 * the matching events, optionally marshalled onto the InvokeThrough control's thread. Runtime-key
 * state in rtk and rtk_pass is shared by the constructor, RuntimeLicense and the public methods,
 * and a LicenseProvider class answers LicenseManager.Validate.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using nsoftware.core;
using nsoftware.core.j2cs;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using System.Runtime.Serialization;
using System.Security.Permissions;

namespace nsoftware.InShip {
  /// <summary>
  /// The Ezrates type.
  /// </summary>
  [DefaultEvent("OnSSLStatus")]
  [LicenseProvider(typeof(EzratesExtraValues))]
  public class Ezrates : System.ComponentModel.Component, telronex40ak {
    #region Private Members

    /// <summary>
    /// Backing object for all component state; every property and method reads or writes through
    /// it. It stays null only if its own constructor throws telronex40eh, which the constructor
    /// catches.
    /// </summary>
    internal telronex40is obj;
    /// <summary>
    /// Token passed to LicenseManager.LockContext and UnlockContext; the same object must be given
    /// to both, since UnlockContext only releases a context locked with that object.
    /// </summary>
    private static readonly object licenseManagerLock = new object();

    private static object GetHttpContextBase() {
            return null;
        }

    /// <summary>
    /// Any exception from the lookup is caught and turned into null, so callers only need a null
    /// check.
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
    /// Set once a runtime-key path has run. Config, GetRates and Reset run telronex40g5.a with rtk
    /// themselves while it is still false, then set it, so from those methods the check runs at
    /// most once per instance.
    /// </summary>
    private bool rtk_pass = false;
    [System.ComponentModel.Category("EzRates")]
    [System.ComponentModel.Browsable(false)]
    [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Runtime license key (derived automatically from the development license).")]
    public string RuntimeLicense {
      // Returns the cached key when one is set; otherwise asks telronex40g5.a for one and caches
      // the result. Exceptions during that lookup are swallowed and leave rtk as it was, and null
      // is mapped to an empty string so callers never receive null.
      get {
        if (rtk != null && rtk.Length > 0) {
          return rtk;
        } else {
          try {
            int runtimeKeyStatus = 0;
            rtk = telronex40g5.a(11, typeof(Ezrates), ref runtimeKeyStatus);
          } catch (Exception) {}

          return rtk == null ? "" : rtk;
        }
      }
      // Null or empty values leave the key unchanged, "-" clears it, and any other non-empty value
      // is stored. For example, setting "-" first stores "-" on the first line and then nulls it
      // on the next, so the next get looks the key up again.
      set {
        if (value != null && value.Length > 0) rtk = value;
        if (value == "-") rtk = null;
      }
    }

    private string rtk = null;
    private System.ComponentModel.License lob = null;

    /// <summary>
    /// Creates an instance of Ezrates.
    /// </summary>
    public Ezrates() : this((IContainer)null, (string)null) {}

    /// <summary>
    /// Creates an instance of Ezrates.
    /// </summary>
    public Ezrates(string rtk) : this((IContainer)null, rtk) {}

    /// <summary>
    /// Creates an instance of Ezrates.
    /// </summary>
    public Ezrates(IContainer container) : this(container, (string)null) {}

    /// <summary>
    /// Creates an instance of Ezrates.
    /// </summary>
    public Ezrates(IContainer container, string rtk) {
      // Registering with the container lets container disposal call Dispose on this component,
      // which in turn releases obj.
      if (container != null) container.Add(this);
      try {
        // Settings follow the property defaults: Provider 0, RequestedService 0,
        // ShipmentSpecialServices 0, Timeout 60 and TotalWeight "1.0". An telronex40eh thrown here is
        // swallowed, so the constructor still goes on to licensing.
        this.obj = new telronex40is(this, this);
        this.obj.b(0);
        this.obj.a(0);
        this.obj.a(0L);
        this.obj.b0(60);
        this.obj.a("1.0");
      } catch (telronex40eh) {}

      // The runtime key paths are tried in order: the telronex40i0.a() check first, then an explicit
      // key, then the context-driven validation, then plain validation.
      if (telronex40i0.a()) {
        rtk_pass = true;
      }
      else if (rtk != null)
      {
        // An explicit key is cached and handed to telronex40g5.a before rtk_pass is set; an
        // exception from that call is not caught here and leaves the constructor.
        this.rtk = rtk;
        telronex40g5.a(11, typeof(Ezrates), rtk);
        rtk_pass = true;
      }
      else if (GetHttpContext() != null && System.ComponentModel.LicenseManager.CurrentContext.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime) {
        // The lock on the LicenseManager type, plus LockContext, keeps other code from swapping
        // CurrentContext while it is replaced with telronex40ei and later restored.
        lock(typeof(System.ComponentModel.LicenseManager))
        {
          // The caller's context is saved so the finally block can restore it whether or not
          // validation succeeds.
          System.ComponentModel.LicenseContext currentContext = System.ComponentModel.LicenseManager.CurrentContext;
          try{
            System.ComponentModel.LicenseManager.CurrentContext = new telronex40ei();
            System.ComponentModel.LicenseManager.LockContext(licenseManagerLock);
            // Any exception from validation is caught and ignored, so this path never stops
            // construction.
            System.ComponentModel.LicenseManager.Validate(typeof(Ezrates), this);
          }catch (Exception){
          }finally{
            // Unlocking must come before restoring CurrentContext, because LicenseManager throws
            // when CurrentContext is set while the context is locked.
            System.ComponentModel.LicenseManager.UnlockContext(licenseManagerLock);
            System.ComponentModel.LicenseManager.CurrentContext = currentContext;
          }
        }

      }
      else lob = System.ComponentModel.LicenseManager.Validate(typeof(Ezrates), this);
    }

  /// <summary>
  /// Releases the license kept by the constructor's final branch and then obj; lob is nulled so a
  /// repeated call does not dispose it twice.
  /// </summary>
  private void MyDispose() {
    if (lob != null) { lob.Dispose(); lob = null; }
    if (this.obj != null)
      this.obj.Dispose();
  }

  /// <summary>
  /// Returns information about the current version of the component.
  /// </summary>
  [Editor(typeof(AboutEzratesTypeEditor),typeof(System.Drawing.Design.UITypeEditor))]
  [System.ComponentModel.Description("Information about the component. Click to visit the product web page.")]
  [System.ComponentModel.DefaultValue("Shipping Integrator V4 - www.shipping-components.example")]
  [System.ComponentModel.ParenthesizePropertyName(true)]
  public string About
  {
    // The setter discards any value, so the property always reports the same build text.
    get { return "Shipping Integrator V4 [Build 4335]"; }
    set { }
  }
  // delegate declarations & events
  [Description("Information about errors during data delivery.")]
  public event OnErrorHandler OnError;
  public delegate void OnErrorHandler(object sender, EzratesErrorEventArgs e);

  /// <summary>
  /// Notification returned by the server upon successful request (if applicable).
  ///
  /// </summary>
  [Description("Notification returned by the server upon successful request (if applicable).")]
  public event OnNotificationHandler OnNotification;
  public delegate void OnNotificationHandler(object sender, EzratesNotificationEventArgs e);

  [Description("Fired after the server presents its certificate to the client.")]
  public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;
  public delegate void OnSSLServerAuthenticationHandler(object sender, EzratesSSLServerAuthenticationEventArgs e);
  // delegate declarations & events
  [Description("Shows the progress of the secure connection.")]
  public event OnSSLStatusHandler OnSSLStatus;
  public delegate void OnSSLStatusHandler(object sender, EzratesSSLStatusEventArgs e);

  /// <summary>
  /// Null by default, in which case every event is raised directly on whatever thread obj calls
  /// back on.
  /// </summary>
  private Control invoker = null;
  /// <summary>
  /// If set to a valid Control, all event calls are synchronized through it.
  /// </summary>
  [Browsable(true)]
  [DefaultValue((string)null)]
  [Description("If set to a valid Control, all event calls are synchronized through it.")]
  public System.Windows.Forms.Control InvokeThrough {
    get { return invoker; }
    set { invoker = value; }
  }

  /// <summary>
  /// Gets or sets an object that can be used to synchronize access to this component.
  /// </summary>
  [Browsable(false)]
  [Description("Gets or sets an object that can be used to synchronize access to this component.")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
  public object SyncRoot {
    get {
      // Both accessors delegate to obj, so the synchronization object is whatever obj holds.
      return obj.et();
    }
    set {
      obj.f(value);
    }
  }

  /// <summary>
  /// Called by obj to report an error; does nothing when OnError has no subscribers. When an
  /// invoker is set and the caller is off its thread, the handler is posted with BeginInvoke and
  /// this thread polls IsCompleted, calling telronex40h3.a(this, 10) between checks; EndInvoke then
  /// rethrows any handler exception. Holding lock(this) while waiting makes marshalled events from
  /// different threads run one at a time.
  /// </summary>
  void telronex40ak.b(int errorCode, string description) {
    if (OnError != null) {
      EzratesErrorEventArgs e = new EzratesErrorEventArgs();
      e._ErrorCode = errorCode;
      e._Description = description;

      try {
        if ((invoker != null) && (invoker.InvokeRequired)) {
          System.IAsyncResult ar;
          lock (this) {
            ar = invoker.BeginInvoke(OnError, new object[] { this, e });
            while (!ar.IsCompleted) {
              telronex40h3.a(this, 10);
            }
            invoker.EndInvoke(ar);
          }
        }
        else OnError(this, e);
      }
      catch (Exception ex) {
        // A handler failure is wrapped with code -1 and handed to obj.d instead of being thrown;
        // unlike the other callbacks, it is not reported through OnError again, so the handler
        // that just failed is not re-entered.
        telronex40eh exception = new telronex40eh(ex, -1, "External application error: " + ex.Message);
        obj.d(exception);
      }

    }
  }

  /// <summary>
  /// Seeds Accept from accept[0], raises OnSSLServerAuthentication with the same marshalling as the
  /// error callback, then writes e._Accept back so the caller sees the handler's decision. The
  /// one-element array acts as an in/out flag; with no subscribers accept[0] is left as it came in.
  /// </summary>
  void telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept) {
    if (OnSSLServerAuthentication != null) {
      EzratesSSLServerAuthenticationEventArgs e = new EzratesSSLServerAuthenticationEventArgs();
      e._CertEncodedB = certEncoded;
      e._CertSubject = certSubject;
      e._CertIssuer = certIssuer;
      e._Status = status;
      e._Accept = accept[0];

      try {
        if ((this.invoker != null) && (this.invoker.InvokeRequired)) {
          System.IAsyncResult ar;
          lock (this) {
            ar = this.invoker.BeginInvoke(OnSSLServerAuthentication, new object[] { this, e });
            while (!ar.IsCompleted) {
              telronex40h3.a(this, 10);
            }
            this.invoker.EndInvoke(ar);
          }
        }
        else OnSSLServerAuthentication(this, e);
      }
      catch (Exception ex) {
        // A failing handler is reported to OnError directly on this thread, not marshalled, using
        // the wrapped exception's code and text, and then passed to obj.d; accept[0] still
        // receives whatever e._Accept held when the handler threw.
        telronex40eh exception = new telronex40eh(ex, -1, "External application error: " + ex.Message);
        if (OnError != null) {
          EzratesErrorEventArgs err = new EzratesErrorEventArgs();
          err._ErrorCode = exception.a();
          err._Description = exception.b();
          OnError(this, err);
        }
        obj.d(exception);
      }

      accept[0] = e._Accept;
    }
  }

  /// <summary>
  /// Raises OnSSLStatus with the progress message, using the same marshalling and error path as the
  /// certificate callback.
  /// </summary>
  void telronex40bj.b2(string message) {
    if (OnSSLStatus != null) {
      EzratesSSLStatusEventArgs e = new EzratesSSLStatusEventArgs();
      e._Message = message;

      try {
        if ((this.invoker != null) && (this.invoker.InvokeRequired)) {
          System.IAsyncResult ar;
          lock (this) {
            ar = this.invoker.BeginInvoke(OnSSLStatus, new object[] { this, e });
            while (!ar.IsCompleted) {
              telronex40h3.a(this, 10);
            }
            this.invoker.EndInvoke(ar);
          }
        }
        else OnSSLStatus(this, e);
      }
      catch (Exception ex) {
        telronex40eh exception = new telronex40eh(ex, -1, "External application error: " + ex.Message);
        if (OnError != null) {
          EzratesErrorEventArgs err = new EzratesErrorEventArgs();
          err._ErrorCode = exception.a();
          err._Description = exception.b();
          OnError(this, err);
        }
        obj.d(exception);
      }

    }
  }

  #endregion

  #region Constructors and Destructors
  /// <summary>
  /// Raises OnNotification with the same marshalling and error reporting as the SSL callbacks.
  /// </summary>
  private void FireNotification(string message) {
    if (OnNotification != null) {
      EzratesNotificationEventArgs e = new EzratesNotificationEventArgs();
      e._Message = message;

      try {
        if ((this.invoker != null) && (this.invoker.InvokeRequired)) {
          System.IAsyncResult ar;
          lock (this) {
            ar = this.invoker.BeginInvoke(OnNotification, new object[] { this, e });
            while (!ar.IsCompleted) {
              telronex40h3.a(this, 10);
            }
            this.invoker.EndInvoke(ar);
          }
        }
        else OnNotification(this, e);
      }
      catch (Exception ex) {
        telronex40eh exception = new telronex40eh(ex, -1, "External application error: " + ex.Message);
        if (OnError != null) {
          EzratesErrorEventArgs err = new EzratesErrorEventArgs();
          err._ErrorCode = exception.a();
          err._Description = exception.b();
          OnError(this, err);
        }
        obj.d(exception);
      }
    }
  }

  /// <summary>
  /// MyDispose runs inside try so base.Dispose is still reached if releasing the license or obj
  /// throws.
  /// </summary>
  protected override void Dispose(bool disposing) {
    try { MyDispose(); } finally { base.Dispose(disposing); }
  }

  #endregion

  #region Public Properties

  [Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("Login information for the specified Provider.")]
  public EzAccount Account {
    // Builds a new EzAccount around obj's current value on each read; a null value maps to null.
    get {
      telronex40cj v = obj.e();
      return (v == null) ? null : new EzAccount(v);
    }
    set {
      try {
        // The setter unwraps to the internal type, passes null through unchanged, and turns a
        // rejection from obj into InShipEzratesException.
        obj.a(value == null ? null : (telronex40cj)value.Unwrap());
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  /// <summary>
  /// Tells the designer serializer to write Account only when it is non-null.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeAccount() { return Account == null ? false : true; }

  [Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("A set of properties related to firewall access.")]
  public Firewall Firewall {
    get {
      // Same wrap-on-read, unwrap-on-write pattern as Account, for the firewall settings.
      telronex40ga v = obj.l();
      return (v == null) ? null : new Firewall(v);
    }
    set {
      try {
        obj.a(value == null ? null : (telronex40ga)value.Unwrap());
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeFirewall() { return Firewall == null ? false : true; }

  [Browsable(false)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("Collection of packages contained in the shipment.")]
  public PackageDetailList Packages {
    get {
      // No setter: callers work on the list returned here, which is rebuilt over obj.m() on every
      // read.
      return new PackageDetailList(obj.m(), false);
    }
  }

  [Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("A set of properties related to proxy access.")]
  public Proxy Proxy {
    get {
      // Same wrap and unwrap pattern as Account, for the proxy settings.
      telronex40ea v = obj.d();
      return (v == null) ? null : new Proxy(v);
    }
    set {
      try {
        obj.a(value == null ? null : (telronex40ea)value.Unwrap());
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeProxy() { return Proxy == null ? false : true; }

  [Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("Identifies the recipient's address.")]
  public AddressDetail RecipientAddress {
    get {
      // Recipient and sender addresses both use AddressDetail but reach obj through different
      // getters and setter overloads.
      telronex40at v = obj.g();
      return (v == null) ? null : new AddressDetail(v);
    }
    set {
      try {
        obj.a(value == null ? null : (telronex40at)value.Unwrap());
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeRecipientAddress() { return RecipientAddress == null ? false : true; }

  [Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("Identifies the sender's address.")]
  public AddressDetail SenderAddress {
    get {
      telronex40at v = obj.c();
      return (v == null) ? null : new AddressDetail(v);
    }
    set {
      try {
        obj.b(value == null ? null : (telronex40at)value.Unwrap());
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSenderAddress() { return SenderAddress == null ? false : true; }

  [Browsable(false)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
  [Category("EzRates")]
  [Description("Collection of available services returned for the shipment being rated.")]
  public ServiceDetailList Services {
    get {
      // A new ServiceDetailList is built over obj.a() on every read, passing true where Packages
      // passes false.
      return new ServiceDetailList(obj.a(), true);
    }
  }

  [Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
  [Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
  public Certificate SSLAcceptServerCert {
    get {
      telronex40a5 v = obj.j();
      return (v == null) ? null : new Certificate(v);
    }
    set {
      try {
        // Setting null passes null to obj; otherwise the wrapper's internal certificate is handed
        // over.
        obj.a(value == null ? null : (telronex40a5)value.Unwrap());
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLAcceptServerCert() { return SSLAcceptServerCert == null ? false : true; }

  [Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("The certificate to be used during SSL negotiation.")]
  [Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
  public Certificate SSLCert {
    get {
      telronex40a5 v = obj.f();
      return (v == null) ? null : new Certificate(v);
    }
    set {
      try {
        obj.b(value == null ? null : (telronex40a5)value.Unwrap());
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLCert() { return SSLCert == null ? false : true; }

  [Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Category("EzRates")]
  [Description("The server certificate for the last established connection.")]
  [ReadOnly(true)]
  public Certificate SSLServerCert {
    get {
      // Read-only; reflects obj.p(), which ShouldSerializeSSLServerCert keeps out of designer
      // output.
      telronex40a5 v = obj.p();
      return (v == null) ? null : new Certificate(v);
    }
  }

  /// <summary>
  /// Always false, so this runtime value is never written by the designer.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLServerCert() { return false; }

  [Browsable(true)]
  [DefaultValue(EzratesProviders.pFedEx)]
  [Category("EzRates")]
  [Description("Which provider to use.")]
  public EzratesProviders Provider {
    get {
      // Cast directly from obj's int, so an int with no matching EzratesProviders member comes
      // back as an unnamed enum value rather than being rejected.
      return (EzratesProviders) obj.b();
    }
    set {
      try {
        // The enum is passed as its underlying int; any range check happens in obj, whose
        // telronex40eh becomes InShipEzratesException.
        obj.b((int) value);
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [Browsable(true)]
  [DefaultValue(ServiceTypes.stUnspecified)]
  [Category("EzRates")]
  [Description("Service type for which the shipping rate is requested.")]
  public ServiceTypes RequestedService {
    get {
      // Same unchecked int-to-enum cast as Provider.
      return (ServiceTypes) obj.n();
    }
    set {
      try {
        obj.a((int) value);
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [Browsable(true)]
  [DefaultValue(0L)]
  [Category("EzRates")]
  [Description("Contains the collection of special services offered.")]
  public long ShipmentSpecialServices {
    get {
      return obj.h();
    }
    set {
      try {
        obj.a(value);
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [Browsable(true)]
  [DefaultValue(60)]
  [Category("EzRates")]
  [Description("A timeout for the component.")]
  public int Timeout {
    get {
      // The constructor sets this to 60, matching the DefaultValue attribute so the designer
      // treats 60 as unchanged.
      return obj.ei();
    }
    set {
      try {
        obj.b0(value);
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  [Browsable(true)]
  [DefaultValue("1.0")]
  [Category("EzRates")]
  [Description("Total shipment's weight.")]
  public string TotalWeight {
    get {
      // Kept as a string; the constructor sets "1.0", matching the DefaultValue attribute.
      return obj.o();
    }
    set {
      try {
        obj.a(value);
      } catch (telronex40eh e) {
        throw new InShipEzratesException(e);
      }
    }
  }

  #endregion

  #region Public Methods

  /// <summary>
  /// Get or set configuration settings on the component.
  /// </summary>
  public string Config(string configurationString) {
    // Runs the runtime-key check if no constructor path set rtk_pass; an exception from
    // telronex40g5.a propagates unwrapped and leaves rtk_pass false, so the next call tries again.
    if (!rtk_pass) {
      telronex40g5.a(11, typeof(Ezrates), rtk);
      rtk_pass = true;
    }

    // The exact, case-sensitive "NodeID" query is answered by telronex40v.a() without reaching
    // obj.
    if (configurationString == "NodeID")
      return telronex40v.a();
    try {
      // Every other string goes to obj.be, whose result string is returned as is.
      return obj.be(configurationString);
    } catch (telronex40eh e) {
      throw new InShipEzratesException(e);
    }
  }
  /// <summary>
  /// Perform the rate request.
  /// </summary>
  public void GetRates() {
    if (!rtk_pass) {
      telronex40g5.a(11, typeof(Ezrates), rtk);
      rtk_pass = true;
    }

    try {
      // Delegates the request to obj; failures come back wrapped as InShipEzratesException.
      obj.k();
    } catch (telronex40eh e) {
      throw new InShipEzratesException(e);
    }
  }


  /// <summary>
  /// Resets the state of the control.
  /// </summary>
  public void Reset() {
    if (!rtk_pass) {
      telronex40g5.a(11, typeof(Ezrates), rtk);
      rtk_pass = true;
    }

    try {
      // Delegates to obj.i after the same one-time key check as GetRates.
      obj.i();
    } catch (telronex40eh e) {
      throw new InShipEzratesException(e);
    }
  }


  #endregion
 }

  #region Event Arg Classes

  #region ErrorEventArgs

  /// <summary>
  /// Values are set only through the internal fields, so handlers outside this assembly see
  /// read-only properties.
  /// </summary>
  public class EzshipErrorEventArgs : EventArgs {
    #region Properties

    public int ErrorCode {
      get { return _ErrorCode; }
    }
    internal int _ErrorCode = 0;

    public string Description {
      get { return _Description; }
    }
    internal string _Description = null;


    #endregion
  }
  #endregion

  #region NotificationEventArgs

  public class EzshipNotificationEventArgs : EventArgs {
    #region Properties

    /// <summary>
    /// A description of the notification.
    ///
    /// </summary>
    public string Message {
      get { return _Message; }
    }
    internal string _Message = null;

    #endregion
  }
  #endregion

  #region SSLServerAuthenticationEventArgs

  public class EzshipSSLServerAuthenticationEventArgs : EventArgs {
    #region Properties

    /// <summary>
    /// DER Certificate
    /// </summary>
    public byte[] CertEncodedB {
      get { return _CertEncodedB; }
    }
    internal byte[] _CertEncodedB = null;

    public string CertEncoded
    {
      // Converts the DER bytes with telronex40f.a on every read; nothing is cached.
      get { return telronex40f.a(CertEncodedB);}
    }

    /// <summary>
    /// Server certificate subject.
    /// </summary>
    public string CertSubject {
      get { return _CertSubject; }
    }
    internal string _CertSubject = null;

    /// <summary>
    /// Issuer of the server certificate.
    /// </summary>
    public string CertIssuer {
      get { return _CertIssuer; }
    }
    internal string _CertIssuer = null;

    /// <summary>
    /// Status of the server certificate.
    /// </summary>
    public string Status {
      get { return _Status; }
    }
    internal string _Status = null;

    /// <summary>
    /// Whether the server certificate is acceptable.
    /// </summary>
    public bool Accept {
      // Accept is the only settable member, letting a handler change the value that the callback
      // copies back to its caller.
      get { return _Accept; }
      set { _Accept = value; }
    }
    internal bool _Accept = false;

    #endregion
  }
  #endregion

  #region SSLStatusEventArgs

  public class EzshipSSLStatusEventArgs : EventArgs {
    #region Properties

    public string Message {
      get { return _Message; }
    }
    internal string _Message = null;

    #endregion
  }
  #endregion

  #endregion

  internal class EzratesExtraValues : LicenseProvider {
    /// <summary>
    /// Returns null when there is no context. At runtime, a saved key becomes a telronex40ae over
    /// its bytes in the system default encoding plus a trailing zero character, and is also stored
    /// on the instance's RuntimeLicense. Otherwise a key from telronex40g5.a is saved into the
    /// context when available, and a telronex40ae built from null is returned.
    /// </summary>
    public override System.ComponentModel.License GetLicense(System.ComponentModel.LicenseContext context, System.Type type, object instance, bool allowExceptions) {
      int status = 0;
      telronex40ae lob = null;
      string rtk;

      if (null == context) {
        return null;
      }
      if (context.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime) {
        rtk = context.GetSavedLicenseKey(type, null);
        if (null != rtk) {
          lob = new telronex40ae(System.Text.Encoding.Default.GetBytes(rtk + "\0"));
          // instance is the object given to LicenseManager.Validate, which in this file is the
          // Ezrates under construction.
          Ezrates c = (Ezrates) instance;
          c.RuntimeLicense = rtk;
        }
        if (null != lob) {
          return lob;
        }
      }
      if (null == lob) {
        rtk = null;
        try {
          // Exceptions from the lookup leave rtk null, so nothing is saved.
          rtk = telronex40g5.a(11, type, ref status);
        } catch (System.Exception) {
        }
        if (null != rtk) {
          // Saving the key into the context lets a later runtime request read it back through
          // GetSavedLicenseKey above.
          context.SetSavedLicenseKey(type, rtk);
        }
      }

      return new telronex40ae(null);
    }
  }
  [System.Runtime.InteropServices.ComVisible(false)]
  public class AboutEzratesTypeEditor : telronex40av {
    public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, System.IServiceProvider provider, object value) {
      // Delegates to the base helper with the same identifier 11 used in the licensing calls.
      return a(11, context, provider, value);
    }
  }

  /// <summary>
  /// The exception that is thrown when an Ezship error occurs.
  /// </summary>
  [System.Serializable]
  public class InShipEzshipException : InShipException {
    /// <summary>
    /// Initializes a new InShipEzshipException with no message.
    /// </summary>
    public InShipEzshipException() : base() {}

    /// <summary>
    /// Initializes a new InShipEzshipException with a specified message.
    /// </summary>
    public InShipEzshipException(string msg) : base(msg) {}

    /// <summary>
    /// Initializes a new InShipEzshipException with a specified message and inner exception.
    /// </summary>
    public InShipEzshipException(string msg, Exception e) : base(msg, e) {}

    /// <summary>
    /// Initializes a new InShipEzshipException from serialized data.
    /// </summary>
    protected InShipEzshipException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) {}

    /// <summary>
    /// See Exception.GetObjectData.
    /// </summary>
    [System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
    public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) {
      // The class adds no fields, so serialization only forwards to the base.
      base.GetObjectData(info, context);
    }

    /// <summary>
    /// Internal, so only library code converts telronex40eh into this type.
    /// </summary>
    internal InShipEzshipException(telronex40eh e) : base(e) {}
  }
}
