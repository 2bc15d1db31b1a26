/*
 * Wraps an inner engine object, obj, behind a designer-friendly component: every setting property
 * and every method forwards to obj, and any nsoftware.core.telronex40eh thrown by obj is rethrown
 * as InShipEzaddressException. Engine callbacks arrive through explicit interface methods, which
 * raise the public events, optionally marshalled onto a UI control. A license check runs in the
 * constructor, and a deferred one runs on the first call to Config, Reset or ValidateAddress if
 * the constructor did not complete it. EzaddressExtraValues is the LicenseProvider that
 * LicenseManager consults for this type. The remaining types are an About editor, an exception
 * type and event-argument classes whose internal fields are filled in by assembly code.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using nsoftware.core.j2cs;


namespace nsoftware.InShip {
 /// <summary>
 ///    The Ezaddress component is used to validate a shipping address.
 /// </summary>
 [System.ComponentModel.LicenseProviderAttribute(typeof(EzaddressExtraValues))]
 [System.ComponentModel.DefaultEvent("OnSSLStatus")]
 public class Ezaddress : System.ComponentModel.Component, nsoftware.core.telronex40fu {
  /// <summary>
  /// Single inner object that holds all state; the component keeps no property values of its own
  /// apart from the license fields and the invoker.
  /// </summary>
  internal nsoftware.core.telronex40h9 obj;
  private string rtk;
  /// <summary>
  /// License returned by LicenseManager.Validate in the constructor's last branch; it stays null on
  /// the other branches and is released in MyDispose.
  /// </summary>
  private System.ComponentModel.License lob;
  /// <summary>
  /// Backing field for InvokeThrough; each event dispatcher reads it at fire time to choose between
  /// calling handlers directly and marshalling them.
  /// </summary>
  private System.Windows.Forms.Control invoker;
  private static Object GetHttpContextBase()
  {
   return null;
  }
  private static Object GetHttpContext()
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
  
  private static readonly object licenseManagerLock = new object();

  /// <summary>Creates an instance of Ezaddress.</summary>
  public Ezaddress() : this((System.ComponentModel.IContainer)null) {}

  /// <summary>Creates an instance of Ezaddress.</summary>
  public Ezaddress(string rtk) : this((System.ComponentModel.IContainer)null, rtk) {}

  /// <summary>Creates an instance of Ezaddress.</summary>
  public Ezaddress(System.ComponentModel.IContainer container) : this(container, null) {}

  /// <summary>
  /// True once a license check has been made for this instance; Config, Reset and ValidateAddress
  /// test it so the check in nsoftware.core.telronex40g5 runs at most once after construction.
  /// </summary>
  private bool rtk_pass = false;
  /// <summary>
  /// Three-way license decision after building obj: nsoftware.core.telronex40i0.a() returning true
  /// skips checks; an explicit rtk is recorded and checked immediately; otherwise LicenseManager
  /// validates the type.
  /// </summary>
  public Ezaddress(System.ComponentModel.IContainer container, string rtk) {
   if (container != null) {
      // Registering with the container lets the container's Dispose reach this component's
      // Dispose(bool).
      container.Add((System.ComponentModel.IComponent)this);
   }
   
   try {
    // The component is passed twice because it serves as both callback interfaces the engine calls
    // back on (telronex40fu and telronex40bj methods implemented below).
    obj = new nsoftware.core.telronex40h9(this, this);
    // Same int overload the Provider setter uses, called with 0 here; 60 is passed through the
    // call the Timeout setter uses, matching Timeout's DefaultValue of 60.
    obj.a((int)0);
    obj.b0(60);
   } catch (nsoftware.core.telronex40eh) {
   }
   
   if (nsoftware.core.telronex40i0.a()) {
      rtk_pass = true;
   }
   else {
      if (rtk != null) {
        // A supplied key is stored in rtk before it is checked, so RuntimeLicense returns it
        // later; if the check throws, the exception leaves the constructor with rtk_pass still
        // false.
        this.rtk = rtk; nsoftware.core.telronex40g5.a(10, typeof (Ezaddress), rtk); rtk_pass = true; 
      }
      else if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {    
        lock (typeof(System.ComponentModel.LicenseManager)) { 
          System.ComponentModel.LicenseContext savedContext = System.ComponentModel.LicenseManager.CurrentContext;
          try {
            #pragma warning disable 0618
            System.ComponentModel.LicenseManager.CurrentContext = new nsoftware.core.telronex40ei();
            System.ComponentModel.LicenseManager.LockContext(licenseManagerLock);
            System.ComponentModel.LicenseManager.Validate(typeof(Ezaddress), this);
            #pragma warning restore 0618
          }
          catch (Exception) {
          }
          finally {
            System.ComponentModel.LicenseManager.UnlockContext(licenseManagerLock);
            System.ComponentModel.LicenseManager.CurrentContext = savedContext;
          }
        } 
      }
      else { 
        // LicenseManager.Validate consults EzaddressExtraValues and throws LicenseException when
        // no license is granted; since GetLicense only returns null for a null context, that is
        // the main failure path here.
        this.lob = System.ComponentModel.LicenseManager.Validate(typeof(Ezaddress), this); 
      }
    }
  }
  
  /// <summary>
  /// Disposes the held license and nulls it so a second call skips it, then disposes the engine.
  /// </summary>
  private void MyDispose() {
   if (lob != null) {
     lob.Dispose();
     lob = null;
   }
   if(obj != null)  obj.Dispose();
  }

  /// <summary>Sets the runtime license key.</summary>
  [System.ComponentModel.DefaultValue("")]
  [System.ComponentModel.Browsable(false)]
  [System.ComponentModel.Description("Runtime license key (derived automatically from the development license).")]
  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
  public string RuntimeLicense {
    // On an empty key it asks nsoftware.core.telronex40g5 for one, swallowing any failure; a null
    // result is reported as "" rather than null.
    get {
      if (String.IsNullOrEmpty(rtk)) { 
        try {
          int ext = 0;
          rtk = nsoftware.core.telronex40g5.a(10, typeof(Ezaddress), ref ext);
        }
        catch (System.Exception) {
        }
      }
      return (rtk == null) ? "" : rtk;
    }
    set {
      // Null or "" is ignored, leaving the old key; "-" is first stored, then the next line turns
      // it into null, which clears the key, so the getter looks it up again.
      if (!String.IsNullOrEmpty(value)) rtk = value;
      if (value == "-") rtk = null;
    }
  }

  /// <summary>
  /// MyDispose sits in try so base.Dispose still runs when releasing the license or engine throws.
  /// </summary>
  protected override void Dispose(bool disposing) {
   try {
    MyDispose();
   }
   finally {
    base.Dispose(disposing);
   }
  }
  
  [System.ComponentModel.ParenthesizePropertyName(true)]
  [System.ComponentModel.Editor(typeof(AboutEzaddressTypeEditor), typeof(UITypeEditor))]
  [System.ComponentModel.Description("Information about the component. Click to visit the product web page.")]
  [System.ComponentModel.DefaultValue("Shipping Integrator V4 - www.nsoftware.com")]
  public string About {
   get { return "Shipping Integrator V4 [Build 4335]"; }
   // Assignments are discarded; the getter always returns the same fixed text.
   set { }
  }

  /// <summary>
  ///    Information about errors during data delivery.
  /// </summary>
  [System.ComponentModel.Description("Information about errors during data delivery.")]
  public event OnErrorHandler OnError;
  public delegate void OnErrorHandler(object sender, EzaddressErrorEventArgs e);
  /// <summary>
  ///    Notification returned by the server upon successful request (if applicable).
  /// </summary>
  [System.ComponentModel.Description("Notification returned by the server upon successful request (if applicable).")]
  public event OnNotificationHandler OnNotification;
  public delegate void OnNotificationHandler(object sender, EzaddressNotificationEventArgs e);

  /// <summary>
  ///    Fired after the server presents its certificate to the client.
  /// </summary>
  [System.ComponentModel.Description("Fired after the server presents its certificate to the client.")]
  public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;
  public delegate void OnSSLServerAuthenticationHandler(object sender, EzaddressSSLServerAuthenticationEventArgs e);

  /// <summary>
  ///    Shows the progress of the secure connection.
  /// </summary>
  [System.ComponentModel.Description("Shows the progress of the secure connection.")]
  public event OnSSLStatusHandler OnSSLStatus;
  public delegate void OnSSLStatusHandler(object sender, EzaddressSSLStatusEventArgs e);

  /// <summary>If set to a valid Control, all event calls are synchronized through it.</summary>
  [System.ComponentModel.Browsable(true)]
  [System.ComponentModel.Description("If set to a valid Control, all event calls are synchronized through it.")]
  [System.ComponentModel.DefaultValue((string)null)]
  public System.Windows.Forms.Control InvokeThrough {
    get {
      return invoker;
    }
    set {
      // Leave null to have handlers run on whatever thread the engine fires from.
      invoker = value;
    }
  }

  /// <summary>Gets or sets an object that can be used to synchronize access to this component.</summary>
  [System.ComponentModel.Browsable(false)]
  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
  [System.ComponentModel.Description("Gets or sets an object that can be used to synchronize access to this component.")]
  public object SyncRoot {
    get {
      // Both accessors forward straight to obj; the component holds no lock object of its own.
      return obj.et();
    }
    set {
      obj.f(value);
    }
  }

  /// <summary>
  /// Error callback from the engine; it builds the args only when a handler is attached, so with no
  /// subscribers it does nothing.
  /// </summary>
  void nsoftware.core.telronex40fu.g(int errorCode, string description) {
    EzaddressErrorEventArgs ev;
    if (this.OnError != null) {
        ev = new EzaddressErrorEventArgs();
        ev._ErrorCode = errorCode;
        ev._Description = description;
        try {
          // Marshals only when a control is set and reports that the caller is on a different
          // thread; otherwise the handler runs synchronously here.
          if ((this.invoker != null) && (this.invoker.InvokeRequired)) {
            lock (this) {
            // BeginInvoke plus a polling loop that calls nsoftware.core.telronex40h3.a(this, 10)
            // until completion, followed by EndInvoke, makes the call behave synchronously while
            // lock(this) is held for the whole wait.
            var res = invoker.BeginInvoke(this.OnError, new Object[]{this, ev});
            while (!res.IsCompleted)  nsoftware.core.telronex40h3.a(this, 10);
              this.invoker.EndInvoke(res);
            }
          }
          else {
            this.OnError(this, ev);
          }
        }
        catch(Exception e1) {
          // Handler exceptions are wrapped with code -1 and the "External application error: "
          // prefix and handed back to obj via obj.d; this dispatcher raises no second OnError,
          // since it is already the error path.
          nsoftware.core.telronex40eh ex = new nsoftware.core.telronex40eh(e1, -1, "External application error: " + e1.Message);
          obj.d(ex);
        }
    }
  }

  /// <summary>
  /// Same dispatch pattern as the error callback, for the OnNotification event; nothing in the
  /// shown code calls it.
  /// </summary>
  private void FireNotification(string message)
  {
     EzaddressNotificationEventArgs ev;
     if (this.OnNotification != null) {
        ev = new EzaddressNotificationEventArgs();
        ev._Message = message;
        try {
          if ((this.invoker != null) && (this.invoker.InvokeRequired)) {
            lock (this) {
            var res = invoker.BeginInvoke(this.OnNotification, new Object[]{this, ev});
            while (!res.IsCompleted)  nsoftware.core.telronex40h3.a(this, 10);
              this.invoker.EndInvoke(res);
            }
          }
          else {
            this.OnNotification(this, ev);
          }
        }
        catch(Exception e1) {
          nsoftware.core.telronex40eh ex = new nsoftware.core.telronex40eh(e1, -1, "External application error: " + e1.Message);
          // OnError is invoked directly on the current thread here, not through invoker, using
          // ex.a() and ex.b() as its code and description, before obj.d receives the exception.
          if (this.OnError != null) {
              var e2 = new EzaddressErrorEventArgs();
              e2._ErrorCode = ex.a();
              e2._Description = ex.b();
              this.OnError(this, e2);
          }
          obj.d(ex);
        }
     }
  }

  /// <summary>
  /// accept is a one-element in/out array: element 0 supplies the starting Accept value and
  /// receives the handler's decision, so it must not be empty.
  /// </summary>
  void nsoftware.core.telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept) {
    EzaddressSSLServerAuthenticationEventArgs ev;
    if (this.OnSSLServerAuthentication != null) {
        ev = new EzaddressSSLServerAuthenticationEventArgs();
        ev._CertEncodedB = certEncoded;
        ev._CertSubject = certSubject;
        ev._CertIssuer = certIssuer;
        ev._Status = status;
        // Only element 0 is read; a handler sees the engine's initial verdict and may overwrite it
        // through the Accept setter.
        ev._Accept = accept[0];
        try {
          if ((this.invoker != null) && (this.invoker.InvokeRequired)) {
            lock (this) {
            var res = invoker.BeginInvoke(this.OnSSLServerAuthentication, new Object[]{this, ev});
            while (!res.IsCompleted)  nsoftware.core.telronex40h3.a(this, 10);
              this.invoker.EndInvoke(res);
            }
          }
          else {
            this.OnSSLServerAuthentication(this, ev);
          }
        }
        catch(Exception e1) {
          nsoftware.core.telronex40eh ex = new nsoftware.core.telronex40eh(e1, -1, "External application error: " + e1.Message);
          if (this.OnError != null) {
              var e2 = new EzaddressErrorEventArgs();
              e2._ErrorCode = ex.a();
              e2._Description = ex.b();
              this.OnError(this, e2);
          }
          obj.d(ex);
        }
        // Written back after the try/catch, so the decision is returned even when the handler
        // threw and the catch returned normally; with no handler attached accept[0] is left
        // untouched.
        accept[0] = ev._Accept;
    }
  }

  /// <summary>
  /// Progress messages are dispatched the same way as notifications, including the direct OnError
  /// call on handler failure.
  /// </summary>
  void nsoftware.core.telronex40bj.b2(string message) {
    EzaddressSSLStatusEventArgs ev;
    if (this.OnSSLStatus != null) {
        ev = new EzaddressSSLStatusEventArgs();
        ev._Message = message;
        try {
          if ((this.invoker != null) && (this.invoker.InvokeRequired)) {
            lock (this) {
            var res = invoker.BeginInvoke(this.OnSSLStatus, new Object[]{this, ev});
            while (!res.IsCompleted)  nsoftware.core.telronex40h3.a(this, 10);
              this.invoker.EndInvoke(res);
            }
          }
          else {
            this.OnSSLStatus(this, ev);
          }
        }
        catch(Exception e1) {
          nsoftware.core.telronex40eh ex = new nsoftware.core.telronex40eh(e1, -1, "External application error: " + e1.Message);
          if (this.OnError != null) {
              var e2 = new EzaddressErrorEventArgs();
              e2._ErrorCode = ex.a();
              e2._Description = ex.b();
              this.OnError(this, e2);
          }
          obj.d(ex);
        }      
    }
  }

  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
  [System.ComponentModel.Description("Login information for the specified Provider.")]
  [System.ComponentModel.Browsable(true)]
  [System.ComponentModel.Category("EzAddress")]
  public EzAccount Account {
      get {
        // Every read builds a new EzAccount around obj's object, so two reads give distinct
        // wrappers; a null inner object yields null.
        var ret = obj.h();
        return ret == null ? null : new EzAccount((nsoftware.core.telronex40cj)ret);
      }
      set {
        try {
          // Null is passed through as null; otherwise the wrapper's inner object is handed to obj,
          // and engine errors become InShipEzaddressException.
          obj.a(value == null ? null : value.Unwrap());
        }
        catch (nsoftware.core.telronex40eh ex) {
          throw new InShipEzaddressException(ex);
        }
      }
  }
  /// <summary>
  /// Designer serialization hook: the property is written only when the getter returns non-null,
  /// which means calling it builds a throwaway wrapper.
  /// </summary>
  [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
  private bool ShouldSerializeAccount() {
      return (Account != null);
  }

  /// <summary>
  /// Performs the deferred license check, then serves "NodeID" locally and passes every other
  /// string to obj.be.
  /// </summary>
  public string Config(string configurationString) {
    if (!this.rtk_pass) {nsoftware.core.telronex40g5.a(10, typeof(Ezaddress), this.rtk); this.rtk_pass = true;}
    // Exact, case-sensitive comparison: "nodeid" is not intercepted and goes to the engine.
    if (configurationString == "NodeID") {
      return nsoftware.core.telronex40v.a(); // Returns the NodeID
    }
    try {
        return obj.be(configurationString);
    }
    catch (nsoftware.core.telronex40eh ex) {
        throw new InShipEzaddressException(ex);
    }
  }

  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.Browsable(true)]
  [System.ComponentModel.Description("Identifies the address to be validated.")]
  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
  public AddressDetail Address {
      get {
        // Same wrapping rule as Account: a fresh AddressDetail per read, null when obj has none.
        var ret = obj.g();
        return ret == null ? null : new AddressDetail((nsoftware.core.telronex40at)ret);
      }
      set {
        try {
          obj.a(value == null ? null : value.Unwrap());
        }
        catch (nsoftware.core.telronex40eh ex) {
          throw new InShipEzaddressException(ex);
        }
      }
  }
  [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
  private bool ShouldSerializeAddress() {
      return (Address != null);
  }


  /// <summary>Resets the Ezaddress component.</summary>
  public void Reset() {
    // Deferred license check first; if nsoftware.core.telronex40g5 throws here it is not wrapped,
    // and rtk_pass stays false so the next call retries.
    if (!this.rtk_pass) {nsoftware.core.telronex40g5.a(10, typeof(Ezaddress), this.rtk); this.rtk_pass = true;}
    try {
        obj.c();
    }
    catch (nsoftware.core.telronex40eh ex) {
        throw new InShipEzaddressException(ex);
    }
  }



  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
  [System.ComponentModel.Description("A set of properties related to firewall access.")]
  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.Browsable(true)]
  public Firewall Firewall {
      get {
        // A fresh Firewall wrapper per read, null when obj returns null.
        var ret = obj.i();
        return ret == null ? null : new Firewall((nsoftware.core.telronex40ga)ret);
      }
      set {
        try {
          obj.a(value == null ? null : value.Unwrap());
        }
        catch (nsoftware.core.telronex40eh ex) {
          throw new InShipEzaddressException(ex);
        }
      }
  }
  [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
  private bool ShouldSerializeFirewall() {
      return (this.Firewall != null);
  }

  [System.ComponentModel.Description("Collection of address candidates that meet the search criteria.")]
  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.Browsable(true)]
  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)]
  public MatchDetailList Matches {
      get {
        // No null check: a new MatchDetailList is built around obj.j() on every read, with true
        // passed as the second argument.
        return new MatchDetailList(obj.j(), true);
      }
  }

  [System.ComponentModel.Browsable(true)]
  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.Description("A set of properties related to proxy access.")]
  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
  public Proxy Proxy {
      get {
        // A fresh Proxy wrapper per read, null when obj returns null.
        var ret = obj.b();
        return ret == null ? null : new Proxy((nsoftware.core.telronex40ea)ret);
      }
      set {
        try {
          obj.a(value == null ? null : value.Unwrap());
        }
        catch (nsoftware.core.telronex40eh ex) {
          throw new InShipEzaddressException(ex);
        }
      }
  }
  [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
  private bool ShouldSerializeProxy() {
      return (this.Proxy != null);
  }


  [System.ComponentModel.Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
  [System.ComponentModel.Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
  [System.ComponentModel.Browsable(true)]
  public Certificate SSLAcceptServerCert {
      get {
        // Settable counterpart of SSLServerCert; a fresh Certificate wrapper per read, null when
        // obj returns null.
        var ret = obj.f();
        return ret == null ? null : new Certificate((nsoftware.core.telronex40a5)ret);
      }
      set {
        try {
          obj.a(value == null ? null : value.Unwrap());
        }
        catch (nsoftware.core.telronex40eh ex) {
          throw new InShipEzaddressException(ex);
        }
      }
  }
  [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLAcceptServerCert() {
      return (this.SSLAcceptServerCert != null);
  }

  [System.ComponentModel.Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
  [System.ComponentModel.Browsable(true)]
  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.Description("The certificate to be used during SSL negotiation.")]
  public Certificate SSLCert {
      get {
        // Read through obj.e() and written through obj.b(), unlike the other certificate
        // properties, which use obj.a overloads for writing.
        var ret = obj.e();
        return ret == null ? null : new Certificate((nsoftware.core.telronex40a5)ret);
      }
      set {
        try {
          obj.b(value == null ? null : value.Unwrap());
        }
        catch (nsoftware.core.telronex40eh ex) {
          throw new InShipEzaddressException(ex);
        }
      }
  }
  [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLCert() {
      return (this.SSLCert != null);
  }


  /// <summary>
  /// Getter only; the value comes from obj and cannot be assigned through this component.
  /// </summary>
  [System.ComponentModel.ReadOnly(true)]
  [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.Description("The server certificate for the last established connection.")]
  [System.ComponentModel.Browsable(true)]
  public Certificate SSLServerCert {
      get {
        var ret = obj.a();
        return ret == null ? null : new Certificate((nsoftware.core.telronex40a5)ret);
      }
  }
  /// <summary>
  /// Always false, so the designer never writes this read-only certificate into generated code.
  /// </summary>
  [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
  private bool ShouldSerializeSSLServerCert() {
      return false;
  }

  [System.ComponentModel.Description("Which provider to use.")]
  [System.ComponentModel.DefaultValue(EzaddressProviders.pFedEx)]
  [System.ComponentModel.Category("EzAddress")]
  [System.ComponentModel.Browsable(true)]
  public EzaddressProviders Provider {
      get {
        // Cast directly from the engine's int; a value outside the enum's defined members would
        // still come back as an EzaddressProviders.
        return (EzaddressProviders) obj.d();
      }
      set {
        try {
          obj.a((int) value);
        }
        catch (nsoftware.core.telronex40eh ex) {
          throw new InShipEzaddressException(ex);
        }
      }
  }

  [System.ComponentModel.DefaultValue(60)]
  [System.ComponentModel.Description("A timeout for the component.")]
  [System.ComponentModel.Browsable(true)]
  [System.ComponentModel.Category("EzAddress")]
  public int Timeout {
      get {
        return obj.ei();
      }
      set {
        try {
          // Same call the constructor makes with 60; any rejection by the engine surfaces as
          // InShipEzaddressException.
          obj.b0(value);
        }
        catch (nsoftware.core.telronex40eh ex) {
          throw new InShipEzaddressException(ex);
        }
      }
  }


  /// <summary>Validates the specified address.</summary>
  public void ValidateAddress() {
    // Deferred license check, then the engine call; engine errors are wrapped, license-check
    // errors are not.
    if (!this.rtk_pass) {nsoftware.core.telronex40g5.a(10, typeof(Ezaddress), this.rtk); this.rtk_pass = true;}
    try {
        obj.k();
    }
    catch (nsoftware.core.telronex40eh ex) {
        throw new InShipEzaddressException(ex);
    }
  }

 } // end Ezaddress class

 /// <summary>
 /// Consulted by LicenseManager for Ezaddress through the LicenseProviderAttribute on the class.
 /// </summary>
 internal class EzaddressExtraValues : System.ComponentModel.LicenseProvider {
  public override System.ComponentModel.License GetLicense(System.ComponentModel.LicenseContext context, System.Type type, object instance, bool allowExceptions) {
    int ext = 0; nsoftware.core.telronex40ae lic = null;    
    // A null context yields null, which makes LicenseManager.Validate fail.
    if (null == context)
    {   
      return null;
    }      
    if (context.UsageMode == LicenseUsageMode.Runtime) {
      // At run time a key saved in the context at build time is preferred over looking one up.
      string dk = context.GetSavedLicenseKey(type, null);
      if (dk != null) {
        // The key is encoded with Encoding.Default and followed by a single zero byte before being
        // wrapped.
        lic = new nsoftware.core.telronex40ae(System.Text.Encoding.Default.GetBytes(dk + "\0"));
        // Casts unconditionally, so an instance of another type throws InvalidCastException; the
        // saved key is copied into RuntimeLicense, where a non-empty value replaces rtk.
        Ezaddress component = (Ezaddress)instance;
        component.RuntimeLicense = dk;
      }
      if (lic != null) 
        return lic;
    }
    // Reached at design time, and at run time when no key was saved; the lookup failure is
    // swallowed, leaving k null.
    if (lic == null) {
      string k = null;
      try {
        k = nsoftware.core.telronex40g5.a(10, type, ref ext);
      }
      catch (System.Exception) { 
      }
      if (k != null) { 
        // Storing the key in the context lets a later run-time GetLicense find it via
        // GetSavedLicenseKey.
        context.SetSavedLicenseKey(type, k);
      }
    }    
    // Every non-null context that gets here receives a license object built from null, so Validate
    // does not throw on this path.
    return new nsoftware.core.telronex40ae(null);     
  }
 }

}

namespace nsoftware.InShip {
 [System.Runtime.InteropServices.ComVisible(false)]
 public class AboutEzaddressTypeEditor : nsoftware.core.telronex40av {
  public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, System.IServiceProvider provider, object value) {
   // Delegates entirely to the base editor, passing the same 10 used in the license calls in
   // Ezaddress.
   return a(10, context, provider, value);
  }
 } // end AboutEzaddressTypeEditor
}

namespace nsoftware.InShip {


  /// <summary>The exception that is thrown when an exceptional condition has occurred.</summary>
  [System.Serializable]
  public class InShipEzratesException : InShipException {
   /// <summary>
   /// Public constructors only forward to InShipException; the type adds no fields.
   /// </summary>
   public InShipEzratesException() : base() {}
   public InShipEzratesException(string msg) : base(msg) { }
   public InShipEzratesException(string msg, System.Exception e) : base(msg, e) { }
   protected InShipEzratesException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) { }

   /// <summary>
   /// Adds nothing to the serialized state; it exists to carry the SerializationFormatter demand.
   /// </summary>
   [System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter=true)]
   public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) {
    base.GetObjectData(info, context);
   }

   /// <summary>
   /// Assembly-internal route for wrapping an engine exception.
   /// </summary>
   internal InShipEzratesException(nsoftware.core.telronex40eh e) : base(e) {}

  } // end InShipEzratesException

}

namespace nsoftware.InShip {
/// <summary>The event args class for the OnError event.</summary>
 public class EzratesErrorEventArgs : System.EventArgs {
  /// <summary>An exception code.</summary>
  public int ErrorCode {
   get { return _ErrorCode; }
 }

  /// <summary>An explanation of the exception.</summary>
  public string Description {
   get { return _Description; }
 }

  /// <summary>
  /// Internal so only code in this assembly fills them; the public properties expose them
  /// read-only.
  /// </summary>
  internal int _ErrorCode = 0;
  internal string _Description = null;
  /// <summary>Creates an instance of EzratesErrorEventArgs.</summary>
  public EzratesErrorEventArgs() {}
 } // end EzratesErrorEventArgs 


/// <summary>The event args class for the OnNotification event.</summary>
 public class EzratesNotificationEventArgs : System.EventArgs {
  /// <summary>The human-readable message.</summary>
  public string Message {
   get { return _Message; }
 }

  internal string _Message = null;
  /// <summary>Creates an instance of EzratesNotificationEventArgs.</summary>
  public EzratesNotificationEventArgs() {}
 } // end EzratesNotificationEventArgs 


/// <summary>The event args class for the OnSSLServerAuthentication event.</summary>
 public class EzratesSSLServerAuthenticationEventArgs : System.EventArgs {
  /// <summary>Raw bytes for the server's certificate.</summary>
  public byte[] CertEncodedB {
   get { return _CertEncodedB; }
 }
  /// <summary>A Base64 encoded representation of the server certificate.</summary>
  public string CertEncoded {
   // Computed on every read by telronex40f.a from the raw bytes, with nothing cached.
   get { return nsoftware.core.j2cs.telronex40f.a(CertEncodedB); }
 }

  /// <summary>The full name of the subject of the server certificate.</summary>
  public string CertSubject {
   get { return _CertSubject; }
 }

  /// <summary>The full name of the issuer of the server certificate.</summary>
  public string CertIssuer {
   get { return _CertIssuer; }
 }

  /// <summary>Describes the status of the certificate.</summary>
  public string Status {
   get { return _Status; }
 }

  /// <summary>Indicates whether to accept and establish the connection.</summary>
  public bool Accept {
   get { return _Accept; }
   // The only writable member in these args classes; its value is what the dispatcher copies back
   // to the engine.
   set {_Accept = value; }
 }

  internal byte[] _CertEncodedB = null;
  internal string _CertSubject = null;
  internal string _CertIssuer = null;
  internal string _Status = null;
  /// <summary>
  /// Defaults to false, but dispatchers overwrite it with the engine's starting value before
  /// raising the event.
  /// </summary>
  internal bool _Accept = false;
  /// <summary>Creates an instance of EzratesSSLServerAuthenticationEventArgs.</summary>
  public EzratesSSLServerAuthenticationEventArgs() {}
 } // end EzratesSSLServerAuthenticationEventArgs 


/// <summary>The event args class for the OnSSLStatus event.</summary>
 public class EzratesSSLStatusEventArgs : System.EventArgs {
  /// <summary>Message describing the progress.</summary>
  public string Message {
   get { return _Message; }
 }

  internal string _Message = null;
  /// <summary>Creates an instance of EzratesSSLStatusEventArgs.</summary>
  public EzratesSSLStatusEventArgs() {}
 } // end EzratesSSLStatusEventArgs 
}
