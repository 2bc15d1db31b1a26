/*
 * Uspstrack is a designer Component that exposes a tracking engine, held in obj as a telronex40by,
 * through public properties, events and three methods. The constructor builds the engine, gives it
 * starting values and settles licensing, recording in rtk_pass whether the check with code 44 has
 * already run; Config, Reset and TrackShipment run that check once before calling the engine.
 * Property getters wrap engine objects in fresh public wrappers, and guarded setters and methods
 * turn telronex40eh into InShipUspstrackException. The engine reports back through the explicit
 * telronex40bj members, which raise events directly or through InvokeThrough and route handler
 * exceptions to OnError and the engine.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Runtime.CompilerServices;
using System.Threading;
using nsoftware.core;

namespace nsoftware.InShip {
  /// <summary>
  /// LicenseManager.Validate in the constructor finds UspstrackExtraValues through this attribute,
  /// and DefaultEvent makes OnSSLStatus the event a designer opens by default.
  /// </summary>
  [LicenseProviderAttribute(typeof(UspstrackExtraValues))]
  [DefaultEvent("OnSSLStatus")]
  public class Uspstrack : System.ComponentModel.Component, telronex40f2 {
    /// <summary>
    /// The engine behind every property, method and callback; it is created once in the constructor
    /// and disposed in MyDispose.
    /// </summary>
    internal telronex40by obj;
    /// <summary>
    /// Runtime license key, either passed to the constructor, set through RuntimeLicense, or
    /// fetched lazily by its getter.
    /// </summary>
    private string rtk;
    /// <summary>
    /// License returned by LicenseManager.Validate in the constructor's last branch and released in
    /// MyDispose; it stays null in the other branches.
    /// </summary>
    private System.ComponentModel.License lob;
    private static object GetHttpContextBase() {
      return null;
    }
    /// <summary>
    /// Turns any exception from GetHttpContextBase into null, so the constructor can test the
    /// result without its own try block.
    /// </summary>
    private static object GetHttpContext() {
      try {
        return GetHttpContextBase();
      } catch {
        return null;
      }
    }
    /// <summary>
    /// The three short constructors chain to the full one, passing null for whichever of container
    /// and key they lack.
    /// </summary>
    public Uspstrack() : this (null, null) {}
    public Uspstrack(string rtk) : this (null, rtk) {}
    public Uspstrack(IContainer container) : this(container, null) {}
    /// <summary>
    /// Set once the license check with code 44 has run or is not needed; Config, Reset and
    /// TrackShipment test it, so after construction the check runs at most once per instance.
    /// </summary>
    private bool rtk_pass = false;
    public Uspstrack(IContainer container, string rtk) {
      // Adding to the container lets the container dispose this component along with the others it
      // holds.
      if (null != container) container.Add(this);
      try {
        // The engine receives this instance for both of its arguments. A telronex40eh from it or
        // from the three settings below is swallowed, so construction goes on with whatever was
        // set before the failure.
        obj = new telronex40by(this, this);
        // These calls use the same setters as PostageProvider (w), RequestType (a) and Timeout
        // (b0), giving 0, 0 and 60; 60 matches the DefaultValue of Timeout.
        obj.w(0);
        obj.a(0);
        obj.b0(60);
      } catch (telronex40eh ex) {
      }
      // The first branch that applies decides. If telronex40i0.a() is true, no check is needed. A
      // key passed in is stored and checked at once with code 44. In a web context at run time,
      // the check runs under a substitute LicenseContext. Otherwise the standard LicenseManager
      // path runs and rtk_pass stays false, so the first Config, Reset or TrackShipment call
      // repeats the code-44 check with whatever rtk holds then.
      if (telronex40i0.a()) {
        rtk_pass = true;
      } else if (rtk != null) {
        this.rtk = rtk;
        telronex40g5.a(44, typeof(Uspstrack), rtk);
        rtk_pass = true;
      } else if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
        // Locking on typeof(LicenseManager) serialises swaps of the process-wide CurrentContext.
        // LockContext stops other code from changing it until the finally block unlocks and
        // restores the old context, even when Validate throws. Validate failures are ignored here,
        // and rtk_pass stays false.
        lock (typeof(LicenseManager)) {
          System.ComponentModel.LicenseContext oldContext = LicenseManager.CurrentContext;
          try {
            LicenseManager.CurrentContext = new telronex40ei();
            LicenseManager.LockContext(licenseManagerLock);
            LicenseManager.Validate(typeof(Uspstrack), this);
          } catch (Exception ex) {
          } finally {
            LicenseManager.UnlockContext(licenseManagerLock);
            LicenseManager.CurrentContext = oldContext;
          }
        }
      }
      else {
        // Validate calls UspstrackExtraValues.GetLicense, which may copy a saved key into
        // RuntimeLicense; the License it returns is kept in lob so that MyDispose can release it.
        lob = LicenseManager.Validate(typeof(Uspstrack), this);
      }
    }
    /// <summary>
    /// Releases the license before the engine, and nulls lob so a later call skips it.
    /// </summary>
    private void MyDispose() {
      if (lob != null) {
        lob.Dispose();
        lob = null;
      }
      if (obj != null) obj.Dispose();
    }
    /// <summary>
    /// Runtime license key (derived automatically from the development license).
    /// </summary>
    [Browsable(false), DefaultValue(""), Category("USPSTrack")] [Description("Runtime license key (derived automatically from the development license).")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    public string RuntimeLicense {
      get {
        // A non-empty stored key is returned as it is. Otherwise the key is fetched with code 44
        // and cached in rtk; any failure leaves rtk unchanged, and the getter returns an empty
        // string rather than null.
        if (!(rtk == null || rtk.Length <= 0)) return rtk;
        try {
          int msgid = 0;
          rtk = telronex40g5.a(44, typeof(Uspstrack), ref msgid);
        } catch (Exception ex) {}
        return rtk == null ? "" : rtk;
      }
      set {
        // Null and empty values are ignored and keep the current key. "-" clears it: it is first
        // stored, then replaced by null, so the next get fetches a fresh key.
        if (!(value == null || value.Length <= 0)) rtk = value;
        if (value == "-") rtk = null;
      }
    }
    protected override void Dispose(bool disposing) {
      // base.Dispose runs in finally, so the component is still removed from its container and its
      // Disposed event is still raised even when releasing the engine throws.
      try {
        MyDispose();
      }
      finally {
        base.Dispose(disposing);
      }
    }

    /// <summary>
    /// The delegate used by the OnError event.
    /// </summary>
    public delegate void OnErrorHandler(object sender, UspstrackErrorEventArgs e);

    /// <summary>
    /// Information about errors during data delivery.
    /// </summary>
    [Description("Information about errors during data delivery.")]
    [method: MethodImpl(MethodImplOptions.Synchronized)]
    public event OnErrorHandler OnError;

    /// <summary>
    /// The delegate used by the OnNotification event.
    /// </summary>
    public delegate void OnNotificationHandler(object sender, UspstrackNotificationEventArgs e);

    /// <summary>
    /// Notification returned by the server upon successful request (if applicable).
    /// </summary>
    [Description("Notification returned by the server upon successful request (if applicable).")]
    [method: MethodImpl(MethodImplOptions.Synchronized)]
    public event OnNotificationHandler OnNotification;

    /// <summary>
    /// The delegate used by the OnSSLServerAuthentication event.
    /// </summary>
    public delegate void OnSSLServerAuthenticationHandler(object sender, UspstrackSSLServerAuthenticationEventArgs e);

    /// <summary>
    /// Fired after the server presents its certificate to the client.
    /// </summary>
    [Description("Fired after the server presents its certificate to the client.")]
    [method: MethodImpl(MethodImplOptions.Synchronized)]
    public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;

    /// <summary>
    /// The delegate used by the OnSSLStatus event.
    /// </summary>
    public delegate void OnSSLStatusHandler(object sender, UspstrackSSLStatusEventArgs e);

    /// <summary>
    /// Shows the progress of the secure connection.
    /// </summary>
    [Description("Shows the progress of the secure connection.")]
    [method: MethodImpl(MethodImplOptions.Synchronized)]
    public event OnSSLStatusHandler OnSSLStatus;

    /// <summary>
    /// Control used to marshal event handlers onto its thread; when it is null, handlers run on the
    /// thread that raises the event.
    /// </summary>
    private System.Windows.Forms.Control invoker;

    [Browsable(true)]
    [Description("If set to a valid Control, all event calls are synchronized through it.")]
    [DefaultValue(null)]
    public System.Windows.Forms.Control InvokeThrough {
      get { return this.invoker; }
      set { this.invoker = value; }
    }

    /// <summary>
    /// Gets or sets an object that can be used to synchronize access to this component.
    /// </summary>
    [Browsable(false)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Description("Gets or sets an object that can be used to synchronize access to this component.")]
    public object SyncRoot {
      // Both accessors go straight to the engine: the getter through obj.et and the setter through
      // the telronex40i0 view of obj.
      get { return obj.et(); }
      set { ((telronex40i0) obj).f(value); }
    }

    //event dispatchers
    private void FireError(int errorCode, string description) {
      // The event is raised only when a handler is attached. When InvokeThrough is set and needs
      // marshalling, the handler is queued with BeginInvoke while this instance stays locked. The
      // loop polls IsCompleted and calls telronex40h3.a(this, 10) between checks, and EndInvoke
      // rethrows any handler exception into the catch below.
      if (OnError != null) {
        UspstrackErrorEventArgs e = new UspstrackErrorEventArgs();
        e._ErrorCode = errorCode;
        e._Description = description;
        try {
          if (invoker != null && invoker.InvokeRequired) {
          lock(this) {
            IAsyncResult ar = invoker.BeginInvoke(OnError, new object[] {this, e});
            while (!ar.IsCompleted) {
              telronex40h3.a(this, 10);
            }
            invoker.EndInvoke(ar);
          }
          } else {
          OnError(this, e);
          }
        } catch (Exception ex2) {
          // A handler exception becomes a telronex40eh with code -1 and the prefix "External
          // application error: ", and is handed to the engine through d. OnError is not raised
          // again here, so a failing error handler cannot call itself.
          telronex40eh ex = new telronex40eh(ex2, -1, "External application error: " + ex2.Message);
        
          ((telronex40i0) obj).d(ex);

        }
      }
    }
    /// <summary>
    /// Dispatched the same way as FireError, carrying only the message text.
    /// </summary>
    private void FireNotification(string message) {
      if (OnNotification != null) {
        UspstrackNotificationEventArgs e = new UspstrackNotificationEventArgs();
        e._Message = message;
        try {
          if (invoker != null && invoker.InvokeRequired) {
          lock(this) {
            IAsyncResult ar = invoker.BeginInvoke(OnNotification, new object[] {this, e});
            while (!ar.IsCompleted) {
              telronex40h3.a(this, 10);
            }
            invoker.EndInvoke(ar);
          }
          } else {
          OnNotification(this, e);
          }
        } catch (Exception ex2) {
          // Handler failures are reported to OnError with the wrapped code and text before they
          // reach the engine; this OnError call runs on the current thread, not through
          // InvokeThrough.
          telronex40eh ex = new telronex40eh(ex2, -1, "External application error: " + ex2.Message);
        
          if (null != OnError) {
            UspstrackErrorEventArgs errArgs = new UspstrackErrorEventArgs();
            errArgs._ErrorCode = ex.a();
            errArgs._Description = ex.b();
            OnError(this, errArgs);
          }
          ((telronex40i0) obj).d(ex);

        }
      }
    }
    /// <summary>
    /// Called by the engine when a server presents its certificate; accept is a one-element array
    /// that carries the decision in and out. Example: the engine passes accept[0] = false, a
    /// handler sets e.Accept = true, and accept[0] comes back true. With no handler attached, the
    /// array is left as given.
    /// </summary>
    void telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept) {
      if (OnSSLServerAuthentication != null) {
        UspstrackSSLServerAuthenticationEventArgs e = new UspstrackSSLServerAuthenticationEventArgs();
        e._CertEncodedB = certEncoded;
        e._CertSubject = certSubject;
        e._CertIssuer = certIssuer;
        e._Status = status;
        e._Accept = accept[0];
        try {
          if (invoker != null && invoker.InvokeRequired) {
          lock(this) {
            IAsyncResult ar = invoker.BeginInvoke(OnSSLServerAuthentication, new object[] {this, e});
            while (!ar.IsCompleted) {
              telronex40h3.a(this, 10);
            }
            invoker.EndInvoke(ar);
          }
          } else {
          OnSSLServerAuthentication(this, e);
          }
        } catch (Exception ex2) {
          telronex40eh ex = new telronex40eh(ex2, -1, "External application error: " + ex2.Message);
        
          if (null != OnError) {
            UspstrackErrorEventArgs errArgs = new UspstrackErrorEventArgs();
            errArgs._ErrorCode = ex.a();
            errArgs._Description = ex.b();
            OnError(this, errArgs);
          }
          ((telronex40i0) obj).d(ex);

        }
        // Copied back after the try block, so if a handler threw, whatever Accept held at that
        // moment is still returned.
        accept[0] = e._Accept;
      }
    }
    /// <summary>
    /// Engine callback for SSL progress text, dispatched like the other events.
    /// </summary>
    void telronex40bj.b2(string message) {
      if (OnSSLStatus != null) {
        UspstrackSSLStatusEventArgs e = new UspstrackSSLStatusEventArgs();
        e._Message = message;
        try {
          if (invoker != null && invoker.InvokeRequired) {
          lock(this) {
            IAsyncResult ar = invoker.BeginInvoke(OnSSLStatus, new object[] {this, e});
            while (!ar.IsCompleted) {
              telronex40h3.a(this, 10);
            }
            invoker.EndInvoke(ar);
          }
          } else {
          OnSSLStatus(this, e);
          }
        } catch (Exception ex2) {
          telronex40eh ex = new telronex40eh(ex2, -1, "External application error: " + ex2.Message);
        
          if (null != OnError) {
            UspstrackErrorEventArgs errArgs = new UspstrackErrorEventArgs();
            errArgs._ErrorCode = ex.a();
            errArgs._Description = ex.b();
            OnError(this, errArgs);
          }
          ((telronex40i0) obj).d(ex);

        }
      }
    }
    /// <summary>
    /// A set of properties related to firewall access.
    /// </summary>
    [Browsable(true), Category("USPSTrack")] [Description("A set of properties related to firewall access.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    public Firewall Firewall {
      // Each get builds a new Firewall wrapper around the engine's object, so two reads give
      // distinct wrappers over the same state; the result is null when the engine has none.
      get {
        telronex40ga innerObj = obj.d7();
        return innerObj != null ? new Firewall(innerObj) : null;
      }
      set {
        // The value is unwrapped and set through the telronex40g6 view of obj; null is passed on
        // unchanged.
        try {
          ((telronex40g6) obj).a(value != null ? value.Unwrap() : null);
        } catch (telronex40eh ex) {
          // Engine failures reach callers as InShipUspstrackException, the same conversion that
          // every guarded setter and method here uses.
          throw new InShipUspstrackException(ex);
        }
      }
    }

    /// <summary>
    /// The designer finds ShouldSerializeFirewall by name and writes Firewall into generated code
    /// only while the getter returns non-null; the same pattern serves Proxy, the two settable
    /// certificates and USPSAccount.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)] 
    private bool ShouldSerializeFirewall() {
      return (Firewall != null);
    }

    /// <summary>
    /// A set of properties related to proxy access.
    /// </summary>
    [Browsable(true), Category("USPSTrack")] [Description("A set of properties related to proxy access.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    public Proxy Proxy {
      get {
        telronex40ea innerObj = obj.c5();
        return innerObj != null ? new Proxy(innerObj) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        } catch (telronex40eh ex) {
          throw new InShipUspstrackException(ex);
        }
      }
    }

    [EditorBrowsable(EditorBrowsableState.Never)] 
    private bool ShouldSerializeProxy() {
      return (Proxy != null);
    }

    /// <summary>
    /// Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.
    /// </summary>
    [Browsable(true), Category("USPSTrack")] [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
    [Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    public Certificate SSLAcceptServerCert {
      get {
        telronex40a5 innerObj = obj.d4();
        return innerObj != null ? new Certificate(innerObj) : null;
      }
      set {
        try {
          ((telronex40g6) obj).a(value != null ? value.Unwrap() : null);
        } catch (telronex40eh ex) {
          throw new InShipUspstrackException(ex);
        }
      }
    }

    [EditorBrowsable(EditorBrowsableState.Never)] 
    private bool ShouldSerializeSSLAcceptServerCert() {
      return (SSLAcceptServerCert != null);
    }

    /// <summary>
    /// The certificate to be used during SSL negotiation.
    /// </summary>
    [Browsable(true), Category("USPSTrack")] [Description("The certificate to be used during SSL negotiation.")]
    [Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    public Certificate SSLCert {
      get {
        telronex40a5 innerObj = obj.bp();
        return innerObj != null ? new Certificate(innerObj) : null;
      }
      set {
        try {
          obj.bq(value != null ? value.Unwrap() : null);
        } catch (telronex40eh ex) {
          throw new InShipUspstrackException(ex);
        }
      }
    }

    [EditorBrowsable(EditorBrowsableState.Never)] 
    private bool ShouldSerializeSSLCert() {
      return (SSLCert != null);
    }

    /// <summary>
    /// The server certificate for the last established connection.
    /// </summary>
    [Browsable(true), ReadOnly(true), Category("USPSTrack")] [Description("The server certificate for the last established connection.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    public Certificate SSLServerCert {
      get {
        telronex40a5 innerObj = obj.df();
        return innerObj != null ? new Certificate(innerObj) : null;
      }
    }

    /// <summary>
    /// Always false, so the read-only server certificate is never written into designer code.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)] 
    private bool ShouldSerializeSSLServerCert() {
      return false;
    }

    /// <summary>
    /// The tracking events returned for a given TrackingNumber.
    /// </summary>
    [Browsable(false)] [Category("USPSTrack")] [Description("The tracking events returned for a given TrackingNumber.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
    public TrackDetailList TrackEvents {
      // Each read wraps the engine's current list from obj.c in a new TrackDetailList.
      get { return new TrackDetailList(this.obj.c(), true); }
    }

    /// <summary>
    /// Login information for USPS.
    /// </summary>
    [Browsable(true), Category("USPSTrack")] [Description("Login information for USPS.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    public USPSAccount USPSAccount {
      get {
        telronex40bq innerObj = obj.bj();
        return innerObj != null ? new USPSAccount(innerObj) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        } catch (telronex40eh ex) {
          throw new InShipUspstrackException(ex);
        }
      }
    }

    [EditorBrowsable(EditorBrowsableState.Never)] 
    private bool ShouldSerializeUSPSAccount() {
      return (USPSAccount != null);
    }

    /// <summary>
    /// Signature of person who signed for package.
    /// </summary>
    [Browsable(false), DefaultValue(""), ReadOnly(true), Category("USPSTrack")] [Description("Signature of person who signed for package.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public string PackageSignedBy {
      get { return this.obj.e(); }
    }

    /// <summary>
    /// The postage provider to use.
    /// </summary>
    [Browsable(true), DefaultValue(UspstrackPostageProviders.ppNone), Category("USPSTrack")] [Description("The postage provider to use.")]
    public UspstrackPostageProviders PostageProvider {
      // The enum is cast to and from the engine's int; the setter passes the value to w, which the
      // constructor also calls with 0.
      get { return (UspstrackPostageProviders) obj.bm(); }
      set {
        try {
          obj.w((int)value);
        } catch (telronex40eh ex) {
          throw new InShipUspstrackException(ex);
        }
      }
    }

    /// <summary>
    /// The type of tracking request.
    /// </summary>
    [Browsable(true), DefaultValue(UspstrackRequestTypes.rtDetail), Category("USPSTrack")] [Description("The type of tracking request.")]
    public UspstrackRequestTypes RequestType {
      // Backed by the engine's d and a(int); the constructor sets 0 through the same a.
      get { return (UspstrackRequestTypes) obj.d(); }
      set {
        try {
          obj.a((int)value);
        } catch (telronex40eh ex) {
          throw new InShipUspstrackException(ex);
        }
      }
    }

    /// <summary>
    /// A timeout for the component.
    /// </summary>
    [Browsable(true), DefaultValue(60), Category("USPSTrack")] [Description("A timeout for the component.")]
    public int Timeout {
      // Stored by the engine through b0; the constructor sets 60 with the same call.
      get { return this.obj.ei(); }
      set {
        try {
          obj.b0(value);
        } catch (telronex40eh ex) {
          throw new InShipUspstrackException(ex);
        }
      }
    }

    /// <summary>
    /// Information about the component. Click to visit the product web page.
    /// </summary>
    [ Description("Information about the component. Click to visit the product web page.")]
    [ParenthesizePropertyName(true)]
    [ DefaultValue("Shipping Integrator V4 - www.componentvendor.example")]
    [Editor(typeof(AboutUspstrackTypeEditor), typeof(UITypeEditor))]
    public string About {
      // Returns a fixed string. The empty setter lets designers assign the property with no
      // effect, and AboutUspstrackTypeEditor supplies its editor.
      get { return "Shipping Integrator V4 [Build 4335]"; }
      set { }
    }

    /// <summary>
    /// The license check comes first, even for NodeID. NodeID is answered by telronex40v.a()
    /// without reaching the engine; every other string goes to obj.be, and its result is returned.
    /// </summary>
    public string Config(string configurationString) {
      if (!rtk_pass) {
        telronex40g5.a(44, typeof(Uspstrack), rtk);
        rtk_pass = true;
      }
      if (configurationString == "NodeID") {
        return telronex40v.a();
      }
      try {
        return obj.be(configurationString);
      } catch (telronex40eh ex) {
        throw new InShipUspstrackException(ex);
      }
    }

    /// <summary>
    /// Runs the one-time license check, then has the engine's dt carry out the reset.
    /// </summary>
    public void Reset() {
      if (!rtk_pass) {
        telronex40g5.a(44, typeof(Uspstrack), rtk);
        rtk_pass = true;
      }
      try {
        obj.dt();
      } catch (telronex40eh ex) {
        throw new InShipUspstrackException(ex);
      }
    }

    /// <summary>
    /// Runs the same one-time license check, then hands trackingNumber to the engine.
    /// </summary>
    public void TrackShipment(string trackingNumber) {
      if (!rtk_pass) {
        telronex40g5.a(44, typeof(Uspstrack), rtk);
        rtk_pass = true;
      }
      try {
        obj.a(trackingNumber);
      } catch (telronex40eh ex) {
        throw new InShipUspstrackException(ex);
      }
    }

    /// <summary>
    /// Static, so all instances share one lock object for LockContext and UnlockContext, which must
    /// receive the same object to release the context.
    /// </summary>
    private static readonly object licenseManagerLock = new object();
  }

}
