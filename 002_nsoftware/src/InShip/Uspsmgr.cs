/*
 * Exposes a telronex40i7 object (obj) as a component that can be used in a designer. Properties
 * and methods forward to obj, and calls made on the component through telronex40ec and
 * telronex40bj come back through explicit interface members that raise the public events. Those
 * events run on the calling thread, or on the InvokeThrough control's thread while the caller
 * waits. Any telronex40eh thrown by obj is rethrown as InShipUspsmgrException, and exceptions from
 * event handlers are wrapped and passed to obj.d. License validation runs in the constructor or
 * once, on the first public method call, and uses the UspsmgrExtraValues provider.
 */
using System;
using nsoftware.core;
using System.Windows.Forms;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Security.Permissions;
using System.Collections.Concurrent;
using nsoftware.core.j2cs;
using System.ComponentModel.Design;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters;
using System.Runtime.InteropServices;
namespace nsoftware.InShip {
  /// <summary>
  /// Carries one server certificate to OnSSLServerAuthentication handlers. The fields are internal
  /// so that the component can fill them, and Accept is the only value a handler can change.
  /// </summary>
  public class UspsmgrSSLServerAuthenticationEventArgs : System.EventArgs {

    internal byte[] _CertEncodedB = null;
    public byte[] CertEncodedB {
      get {
        return _CertEncodedB;
      }
    }
    /// <summary>
    /// Computed on every read by passing CertEncodedB to telronex40f.a; nothing is cached.
    /// </summary>
    public String CertEncoded {
      get {
        return nsoftware.core.j2cs.telronex40f.a(CertEncodedB);
      }
    }
    internal String _CertSubject = null;
    public String CertSubject {
      get {
        return _CertSubject;
      }
    }
    internal String _CertIssuer = null;
    public String CertIssuer {
      get {
        return _CertIssuer;
      }
    }
    internal String _Status = null;
    public String Status {
      get {
        return _Status;
      }
    }
    /// <summary>
    /// Starts with the value the caller passed in and is copied back to the caller after the
    /// handlers return, so this setter is how a handler's decision takes effect.
    /// </summary>
    internal bool _Accept = false;
    public bool Accept {
      get {
        return _Accept;
      }
      set {
        _Accept = value;
      }
    }
  }
  public class UspsmgrSSLStatusEventArgs : System.EventArgs {

    internal String _Message = null;
    public String Message {
      get {
        return _Message;
      }
    }
  }
  /// <summary>
  /// The LicenseProvider attribute makes LicenseManager.Validate(typeof(Uspsmgr), ...) ask
  /// UspsmgrExtraValues for the license.
  /// </summary>
  [LicenseProvider(typeof(UspsmgrExtraValues))]
  [DefaultEvent("OnSSLStatus")]
  public class Uspsmgr : Component, nsoftware.core.telronex40ec {
    
    /// <summary>
    /// Every property, method and event of the component goes through this object; it is created
    /// once in the constructor.
    /// </summary>
    internal nsoftware.core.telronex40i7 obj = null;

    /// <summary>
    /// Cached runtime key: filled from the constructor argument, from the RuntimeLicense setter, or
    /// lazily by the RuntimeLicense getter.
    /// </summary>
    private string rtk = null;

    private static object GetHttpContextBase() {
      return null;
    }

    private static object GetHttpContext() {
      try {
        return GetHttpContextBase();
      } catch {
        return null;
      }
    }

    /// <summary>
    /// Token passed to LicenseManager.LockContext and UnlockContext; the unlock only succeeds when
    /// it gets the same object that locked the context.
    /// </summary>
    private static readonly object licenseManagerLock = new object();

    /// <summary>
    /// License returned by LicenseManager.Validate in the constructor's last branch; MyDispose
    /// disposes it.
    /// </summary>
    private System.ComponentModel.License lob;

    #region Constructors
    public Uspsmgr() : this((IContainer)null, (string)null) { }
    public Uspsmgr(string rtk) : this((IContainer)null, rtk) { }
    public Uspsmgr(IContainer container) : this(container, (string)null) { }
    /// <summary>
    /// True once the check in telronex40g5.a has run for this instance; while it is false, each
    /// public method makes that call first and then sets it.
    /// </summary>
    private bool rtk_pass = false;
    /// <summary>
    /// Registers with the container, so that disposing the container disposes this component. It
    /// then builds obj and chooses one of four license paths; only the last keeps a License object.
    /// </summary>
    public Uspsmgr(IContainer container, string rtk) {
      if (container != null) {
        container.Add(this);
      }

      try {
        obj = new nsoftware.core.telronex40i7(this, this);
        // Sets 60 through the same call the Timeout setter uses, matching Timeout's DefaultValue.
        obj.b0(60);
      } catch (nsoftware.core.telronex40eh) { }

      if (nsoftware.core.telronex40i0.a()) {
        rtk_pass = true;
      } else if (rtk != null) {
        this.rtk = rtk;
        telronex40g5.a(45, typeof(Uspsmgr), rtk);
        rtk_pass = true;
      } else if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
        // CurrentContext is replaced before LockContext and restored only after UnlockContext,
        // because LicenseManager refuses to change a locked context. A failed Validate is
        // swallowed here and leaves lob null.
        lock (typeof(LicenseManager)) {
          LicenseContext licenseContext = LicenseManager.CurrentContext;
          try {
            LicenseManager.CurrentContext = new nsoftware.core.telronex40ei();
            LicenseManager.LockContext(licenseManagerLock);
            LicenseManager.Validate(typeof(Uspsmgr), this);
          } catch (System.Exception) {
          } finally {
            LicenseManager.UnlockContext(licenseManagerLock);
            LicenseManager.CurrentContext = licenseContext;
          }
        }
      } else {
        // LicenseManager.Validate throws LicenseException when the provider returns no license, so
        // construction fails on this path.
        lob = LicenseManager.Validate(typeof(Uspsmgr), this);
      }
    }

    /// <summary>
    /// Clears lob after disposing it, so a second call does not dispose the same License again.
    /// </summary>
    private void MyDispose() {
      if (lob != null) {
        lob.Dispose();
        lob = null;
      }
      if (obj != null) obj.Dispose();
    }
    #endregion
    #region Properties
    [Description("Runtime license key (derived automatically from the development license).")]
    [DefaultValue("")]
    [Browsable(false)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Category("USPSMgr")]
    public String RuntimeLicense {

      // A non-empty cached key wins. Otherwise the key comes from telronex40g5.a and is cached,
      // and a null result or an exception gives "".
      get {
        if (rtk != null && rtk.Length > 0) {
          return rtk;
        }

        try {
          int x = 0;
          rtk = nsoftware.core.telronex40g5.a(45, typeof(Uspsmgr), ref x);
        } catch (Exception) {

        }

        return rtk != null ? rtk : "";
      }
      // Null and empty values are ignored. The value "-" first passes the length test and is
      // stored, then the next line resets rtk to null, so the getter recomputes the key.
      set {
        if (value != null && value.Length > 0) rtk = value;
        if (value == "-") rtk = null;
      }
    }

    #endregion

    #region Methods
    /// <summary>
    /// MyDispose runs inside try so that base.Dispose still runs if releasing obj or the license
    /// throws.
    /// </summary>
    protected override void Dispose(bool disposing) {
      try {
        MyDispose();
      }  finally {
        base.Dispose(disposing);
      }
    }
    #endregion

    #region Events
    [ParenthesizePropertyName(true), Editor(typeof(AboutUspsmgrTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    [Description("Information about the component. Click to visit the product web page.")]
    [DefaultValue("Shipping Integrator V4 - www.nsoftware.com")]
    public String About {
      get { return "Shipping Integrator V4 [Build 4335]"; }
      set { } // Necessary for the property to show up at design time
    }

    [Description("Information about errors during data delivery.")]
    public event OnErrorHandler OnError;
    public delegate void OnErrorHandler(object sender, UspsmgrErrorEventArgs e);
    //
    [Description("Notification returned by the server upon successful request (if applicable).")]
    public event OnNotificationHandler OnNotification;
    public delegate void OnNotificationHandler(object sender, UspsmgrNotificationEventArgs e);
    //
    [Description("Fired after the server presents its certificate to the client.")]
    public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;
    public delegate void OnSSLServerAuthenticationHandler(object sender, UspsmgrSSLServerAuthenticationEventArgs e);
    //
    [Description("Shows the progress of the secure connection.")]
    public event OnSSLStatusHandler OnSSLStatus;
    public delegate void OnSSLStatusHandler(object sender, UspsmgrSSLStatusEventArgs e);
    #endregion
    #region EventsSupport
    /// <summary>
    /// With a control whose InvokeRequired is true, each event is marshalled to that control's
    /// thread through BeginInvoke, and the firing thread blocks until the handler finishes.
    /// </summary>
    [Description("If set to a valid Control, all event calls are synchronized through it.")]
    [DefaultValue(null), Browsable(true)]
    public Control InvokeThrough {
      get { return invoker; }
      set { invoker = value; }
    }
    private Control invoker = null;

    [Description("Gets or sets an object that can be used to synchronize access to this component."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public Object SyncRoot {
      get { return obj.et(); }
      set { obj.f(value); }
    }

    /// <summary>
    /// Raises OnError for the core. An exception thrown by a handler is wrapped with code -1 and
    /// passed to obj.d, and OnError is not raised again for it.
    /// </summary>
    void nsoftware.core.telronex40ec.c(int errorCode, String description) {
      if (OnError != null) {
        UspsmgrErrorEventArgs e = new UspsmgrErrorEventArgs();
        e._ErrorCode = errorCode;
        e._Description = description;
        try {
          if (invoker != null && invoker.InvokeRequired) {
            // lock(this) lets only one marshalled event run at a time. Polling IsCompleted, with
            // telronex40h3.a(this, 10) between checks, keeps the call synchronous, and EndInvoke
            // rethrows any exception from the handler into the catch below.
            lock (this) {
              IAsyncResult result = invoker.BeginInvoke(OnError, new object[2] { this, e });
              while (!result.IsCompleted) {
                telronex40h3.a(this, 10);
              }
              invoker.EndInvoke(result);
            }
          }
          else {
            OnError(this, e);
          }
        } catch (Exception ex) {
          nsoftware.core.telronex40eh ex2 = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
          obj.d(ex2);
        }
      }
    }
    
    /// <summary>
    /// Raises OnNotification. A handler exception is reported through OnError, called directly
    /// rather than through the invoker, and then passed to obj.d.
    /// </summary>
    void nsoftware.core.telronex40ec.c(String message) {
      if (OnNotification != null) {
        UspsmgrNotificationEventArgs e = new UspsmgrNotificationEventArgs();
        e._Message = message;
        try {
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult result = invoker.BeginInvoke(OnNotification, new object[2] { this, e });
              while (!result.IsCompleted) {
                telronex40h3.a(this, 10);
              }
              invoker.EndInvoke(result);
            }
          }
          else {
            OnNotification(this, e);
          }
        } catch (Exception ex) {
          nsoftware.core.telronex40eh ex2 = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
          if(OnError != null) {
            UspsmgrErrorEventArgs e0 = new UspsmgrErrorEventArgs();
            // ErrorCode and Description come from the wrapped exception, so the handler sees -1
            // and the "External application error: " text.
            e0._ErrorCode = ex2.a();;
            e0._Description = ex2.b();;
            OnError(this, e0);
          }
          obj.d(ex2);
        }
      }
    }

    /// <summary>
    /// accept is a one-element array used as an in/out value. Its incoming value seeds e.Accept,
    /// and after the handlers return, even if they threw, whatever they left in e.Accept is written
    /// back for obj to read.
    /// </summary>
    void nsoftware.core.telronex40bj.b3(byte[] certEncoded, String certSubject, String certIssuer, String status, bool[] accept) {
      if (OnSSLServerAuthentication != null) {
        UspsmgrSSLServerAuthenticationEventArgs e = new UspsmgrSSLServerAuthenticationEventArgs();
        e._CertEncodedB = certEncoded;
        e._CertSubject = certSubject;
        e._CertIssuer = certIssuer;
        e._Status = status;
        e._Accept = accept[0];
        try {
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult result = invoker.BeginInvoke(OnSSLServerAuthentication, new object[2] { this, e });
              while (!result.IsCompleted) {
                telronex40h3.a(this, 10);
              }
              invoker.EndInvoke(result);
            }
          }
          else {
            OnSSLServerAuthentication(this, e);
          }
        } catch (Exception ex) {
          nsoftware.core.telronex40eh ex2 = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
          if(OnError != null) {
            UspsmgrErrorEventArgs e0 = new UspsmgrErrorEventArgs();
            e0._ErrorCode = ex2.a();;
            e0._Description = ex2.b();;
            OnError(this, e0);
          }
          obj.d(ex2);
        }  
        // Reading the result here is correct only because the marshalled path above waits for the
        // handler to finish.
        accept[0] = e._Accept;
      }
    }

    /// <summary>
    /// Raises OnSSLStatus with a progress message, handling handler exceptions the same way as
    /// OnNotification.
    /// </summary>
    void nsoftware.core.telronex40bj.b2(String message) {
      if (OnSSLStatus != null) {
        UspsmgrSSLStatusEventArgs e = new UspsmgrSSLStatusEventArgs();
        e._Message = message;
        try {
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult result = invoker.BeginInvoke(OnSSLStatus, new object[2] { this, e });
              while (!result.IsCompleted) {
                telronex40h3.a(this, 10);
              }
              invoker.EndInvoke(result);
            }
          }
          else {
            OnSSLStatus(this, e);
          }
        } catch (Exception ex) {
          nsoftware.core.telronex40eh ex2 = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
          if(OnError != null) {
            UspsmgrErrorEventArgs e0 = new UspsmgrErrorEventArgs();
            e0._ErrorCode = ex2.a();;
            e0._Description = ex2.b();;
            OnError(this, e0);
          }
          obj.d(ex2);
        }
      }
    }

    #endregion

    #region Properties2
    [Category("USPSMgr")]
    [Description("A set of properties related to firewall access.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    public Firewall Firewall { 
      // Each read wraps the current object from obj.d7() in a new Firewall, so changes made to a
      // returned instance do not reach obj unless it is assigned back.
      get {
        telronex40ga c0 = obj.d7();
        return c0 == null ? null : new Firewall(c0);
      }
      set {
        try {
          // Setting null passes null to obj; any telronex40eh is rethrown as
          // InShipUspsmgrException with the original as its cause.
          obj.a(value == null ? null : value.Unwrap());
        } catch (telronex40eh e) {
          throw new InShipUspsmgrException(e);
        }
      }
    }
    /// <summary>
    /// Called by the designer through reflection: Firewall is written to generated code only while
    /// the getter returns non-null.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeFirewall() {
      return !(this.Firewall == null);
    }
    [Category("USPSMgr")]
    [Description("A set of properties related to proxy access.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    public Proxy Proxy { 
      get {
        telronex40ea c0 = obj.c5();
        return c0 == null ? null : new Proxy(c0);
      }
      set {
        try {
          // Calls the same obj.a name as the Firewall setter; C# picks the overload from the type
          // Unwrap returns.
          obj.a(value == null ? null : value.Unwrap());
        } catch (telronex40eh e) {
          throw new InShipUspsmgrException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeProxy() {
      return !(this.Proxy == null);
    }
    [Category("USPSMgr")]
    [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    [Browsable(true)]
    public Certificate SSLAcceptServerCert { 
      get {
        telronex40a5 c0 = obj.d4();
        return c0 == null ? null : new Certificate(c0);
      }
      set {
        try {
          obj.a(value == null ? null : value.Unwrap());
        } catch (telronex40eh e) {
          throw new InShipUspsmgrException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLAcceptServerCert() {
      return !(SSLAcceptServerCert == null);
    }
    [Category("USPSMgr")]
    [Description("The certificate to be used during SSL negotiation.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    [Browsable(true)]
    public Certificate SSLCert { 
      get {
        telronex40a5 c0 = obj.bp();
        return c0 == null ? null : new Certificate(c0);
      }
      set {
        try {
          obj.bq(value == null ? null : value.Unwrap());
        } catch (telronex40eh e) {
          throw new InShipUspsmgrException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLCert() {
      return !(SSLCert == null);
    }
    [Category("USPSMgr")]
    [Description("The server certificate for the last established connection.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [ReadOnly(true)]
    [Browsable(true)]
    public Certificate SSLServerCert { 
      get {
        telronex40a5 c0 = obj.df();
        return c0 == null ? null : new Certificate(c0);
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLServerCert() {
      // Read-only value describing the last connection, so the designer never serializes it.
      return false;
    }
    [Category("USPSMgr")]
    [Description("Login information for USPS.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Browsable(true)]
    public USPSAccount USPSAccount { 
      get {
        telronex40bq c0 = obj.bj();
        return c0 == null ? null : new USPSAccount(c0);
      }
      set {
        try {
          obj.a(value == null ? null : value.Unwrap());
        } catch (telronex40eh e) {
          throw new InShipUspsmgrException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeUSPSAccount() {
      return !(this.USPSAccount == null);
    }
    #endregion

    #region Properties3
    /// <summary>
    /// Read again from obj on every access and never stored by the component; it has no setter.
    /// </summary>
    [Category("USPSMgr")]
    [Description("Remaining postage balance after re-credit in dollars and cents.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [DefaultValue("")]
    [ReadOnly(true)]
    [Browsable(true)]
    public String PostageBalance { 
      get {
        return obj.c();
      }
    }
    #endregion

    #region Properties4
    [Category("USPSMgr")]
    [Description("A timeout for the component.")]
    [DefaultValue(60)]
    [Browsable(true)]
    public int Timeout { 
      // Changes go straight to obj, the same call the constructor uses to set the default of 60.
      get {
        return obj.ei();
      }
      set {
        try {
          obj.b0(value);
        } catch (telronex40eh e) {
          throw new InShipUspsmgrException(e);
        }
      }
    }
    #endregion

    #region Methods2
    /// <summary>
    /// Makes the one-time telronex40g5.a call if the constructor has not already made it. Note that
    /// when no key was given, rtk is still null here.
    /// </summary>
    public void ChangePassPhrase(String newPassPhrase) {
      if (!rtk_pass) {
telronex40g5.a(45, typeof(Uspsmgr), rtk);
        rtk_pass = true;
      }
      try {
        obj.c(newPassPhrase);
      } catch (telronex40eh e) {
        throw new InShipUspsmgrException(e);
      }
    }

    public String Config(String configurationString) {
      if (!rtk_pass) {
telronex40g5.a(45, typeof(Uspsmgr), rtk);
        rtk_pass = true;
      }
      // Only the exact, case-sensitive string "NodeID" is answered by telronex40v.a() without
      // involving obj; any other string goes to obj.be.
      if (configurationString == "NodeID") {
        return telronex40v.a();
      }
      try {
        return obj.be(configurationString);
      } catch (telronex40eh e) {
        throw new InShipUspsmgrException(e);
      }
    }

    public void GetAccountStatus() {
      if (!rtk_pass) {
telronex40g5.a(45, typeof(Uspsmgr), rtk);
        rtk_pass = true;
      }
      try {
        obj.d();
      } catch (telronex40eh e) {
        throw new InShipUspsmgrException(e);
      }
    }

    public void Recredit(String amount) {
      if (!rtk_pass) {
telronex40g5.a(45, typeof(Uspsmgr), rtk);
        rtk_pass = true;
      }
      try {
        obj.b(amount);
      } catch (telronex40eh e) {
        throw new InShipUspsmgrException(e);
      }
    }

    /// <summary>
    /// Returns obj's result unchanged. idType is passed through as given, and the component checks
    /// nothing about it.
    /// </summary>
    public bool Refund(String id, int idType) {
      if (!rtk_pass) {
telronex40g5.a(45, typeof(Uspsmgr), rtk);
        rtk_pass = true;
      }
      try {
        return obj.a(id, idType);
      } catch (telronex40eh e) {
        throw new InShipUspsmgrException(e);
      }
    }
    #endregion
  }

  /// <summary>
  /// License provider used by LicenseManager for Uspsmgr. At run time it prefers a key saved in the
  /// license context; otherwise it computes a key, saves it for later run-time use, and returns a
  /// controller built from null.
  /// </summary>
  class UspsmgrExtraValues : LicenseProvider {
    public override System.ComponentModel.License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions) {
      int i = 0;
      nsoftware.core.telronex40ae licenseKeyController = null;
      string rtk;
      // A null context yields no license, which makes LicenseManager.Validate throw.
      if (null == context) {
        return null;
      }
      if (context.UsageMode == LicenseUsageMode.Runtime) {
        rtk = context.GetSavedLicenseKey(type,  null);
        if(rtk != null) {
          // The key is turned into bytes with a trailing '\0' using the system default encoding.
          // The same key is pushed into the instance through RuntimeLicense, so the cast assumes
          // Uspsmgr is the instance being validated.
          licenseKeyController = new nsoftware.core.telronex40ae(System.Text.Encoding.Default.GetBytes(rtk + '\0'));
          Uspsmgr c0 = (Uspsmgr) instance;
          c0.RuntimeLicense = rtk;
        }
        if (licenseKeyController != null) {
          return licenseKeyController;
        }
      }
      if(licenseKeyController == null) {
        rtk = null;
        try {
          // Failures are swallowed, and with a null key nothing is saved. Either way a non-null
          // license object is returned below.
          rtk = nsoftware.core.telronex40g5.a(45, type, ref i);
        } catch (System.Exception) {}
        if (rtk != null) {
          context.SetSavedLicenseKey(type, rtk);
        }
      }
      return new nsoftware.core.telronex40ae(null);
    }
  }

  /// <summary>
  /// Designer editor for the About property, opened by the Editor attribute on About.
  /// ComVisible(false) keeps it out of COM type libraries.
  /// </summary>
  [ComVisible(false)]public class AboutUspsmgrTypeEditor : nsoftware.core.telronex40av {
    public override Object EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value) {
      // Hands the same arguments to the inherited a method along with the value 45.
      return a(45, context, provider, value);
    }
  }

  // The InShipUspsratesException class.
  [Serializable]
  public class InShipUspsratesException : InShipException {
    public InShipUspsratesException() : base() {}
    public InShipUspsratesException(String msg) : base(msg) {}
    public InShipUspsratesException(String msg, Exception e) : base(msg, e) {}
    /// <summary>
    /// Lets a serialized exception be rebuilt; base restores all the state.
    /// </summary>
    protected InShipUspsratesException(SerializationInfo info, StreamingContext context) : base(info, context) {}
    /// <summary>
    /// Serializing requires SerializationFormatter permission from callers; the data written is
    /// exactly what the base class writes.
    /// </summary>
    [SecurityPermissionAttribute(SecurityAction.Demand, SerializationFormatter = true)]
    public override void GetObjectData(SerializationInfo info, StreamingContext context) {
      base.GetObjectData(info, context);
    }
    /// <summary>
    /// Used when converting an internal telronex40eh into the public exception type.
    /// </summary>
    internal InShipUspsratesException(nsoftware.core.telronex40eh e) : base(e) { }
  }

  /// <summary>
  /// Payload for a Uspsrates error event; both values are set internally and are read-only to
  /// handlers.
  /// </summary>
  public class UspsratesErrorEventArgs : System.EventArgs {

    internal int _ErrorCode = 0;
    public int ErrorCode {
      get {
        return _ErrorCode;
      }
    }
    internal string _Description = null;
    public string Description {
      get {
        return _Description;
      }
    }
  }
  public class UspsratesNotificationEventArgs : System.EventArgs {

    internal String _Message = null;
    public String Message {
      get {
        return _Message;
      }
    }
  }
  /// <summary>
  /// Same shape as UspsmgrSSLServerAuthenticationEventArgs: Accept is the only value a handler can
  /// change, and CertEncoded is computed from CertEncodedB on every read.
  /// </summary>
  public class UspsratesSSLServerAuthenticationEventArgs : System.EventArgs {

    internal byte[] _CertEncodedB = null;
    public byte[] CertEncodedB {
      get {
        return _CertEncodedB;
      }
    }
    public String CertEncoded {
      get {
        return nsoftware.core.j2cs.telronex40f.a(CertEncodedB);
      }
    }
    internal String _CertSubject = null;
    public String CertSubject {
      get {
        return _CertSubject;
      }
    }
    internal String _CertIssuer = null;
    public String CertIssuer {
      get {
        return _CertIssuer;
      }
    }
    internal String _Status = null;
    public String Status {
      get {
        return _Status;
      }
    }
    internal bool _Accept = false;
    public bool Accept {
      get {
        return _Accept;
      }
      set {
        _Accept = value;
      }
    }
  }
  /// <summary>
  /// Holds one SSL progress message; Message is read-only to handlers.
  /// </summary>
  public class UspsratesSSLStatusEventArgs : System.EventArgs {

    internal String _Message = null;
    public String Message {
      get {
        return _Message;
      }
    }
  }
}
