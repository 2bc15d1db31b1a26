/*
 * Wraps an internal object, obj, as a designer-aware Component. The constructor creates obj, seeds
 * its defaults and then runs license handling. Public properties convert between obj's internal
 * types and public wrapper classes, and public methods forward requests to obj, rethrowing
 * telronex40eh as InShipUpsshipException. Callbacks reaching the component through telronex40bj
 * raise the public events, optionally marshaled to a UI thread through InvokeThrough. Exceptions
 * thrown by handlers go back to obj as telronex40eh, and the rtk_pass flag keeps the keyed
 * telronex40g5.a call from repeating once it has run.
 */
using System;
using nsoftware.core;

namespace nsoftware.InShip {
  using System;
  using System.ComponentModel;
  using System.Drawing.Design;
  using System.Runtime.CompilerServices;

  // **************************************

  [DefaultEvent("OnSSLStatus")]
  [LicenseProviderAttribute(typeof(UpsshipExtraValues))]
  public class Upsship : Component, telronex40bt {
    /// <summary>
    /// Created in the constructor and given this component twice as arguments; every property,
    /// method and Dispose goes through it.
    /// </summary>
    internal telronex40d4 obj;

    /// <summary>
    /// Key string passed to telronex40g5.a by the constructor and the public methods, and cached by
    /// the RuntimeLicense getter; it may stay null.
    /// </summary>
    private String rtk;
    /// <summary>
    /// License returned by LicenseManager.Validate on the non-HTTP path; MyDispose disposes it and
    /// sets it to null.
    /// </summary>
    private License lob;
    /// <summary>
    /// Shared by all instances; LicenseManager.UnlockContext must get the same object that
    /// LockContext got, or the context stays locked.
    /// </summary>
    private static readonly Object licenseManagerLock = new Object();

    private static object GetHttpContextBase() {
      return null;
    }

    /// <summary>
    /// Any exception from the lookup is swallowed and treated as null, so the constructor then
    /// takes the plain LicenseManager.Validate branch.
    /// </summary>
    private static object GetHttpContext() {
      try {
        return GetHttpContextBase();
      } catch {
        return null;
      }
    }

    public Upsship() : this(null, null) {
    }

    public Upsship(String rtk) : this(null, rtk) {
    }

    public Upsship(IContainer container) : this(container, null) {
    }

    /// <summary>
    /// True once the constructor or a public method has settled the key step; each public method
    /// checks it before its real work.
    /// </summary>
    private bool rtk_pass = false;
    /// <summary>
    /// Order matters: register with the container, build obj and its defaults, then do license
    /// handling, which may return early or throw.
    /// </summary>
    public Upsship(System.ComponentModel.IContainer container, String rtk) {
      LicenseContext context;

      // A null container is allowed; the component then is not added anywhere and has to be
      // disposed by its owner.
      if (container != null) {
        container.Add(this);
      }

      // These calls match the property setters: k sets LabelImageType to 0, c(40) sets
      // ServiceType, q sets ShipDate to "", the telronex40c5 call sets ShipmentSpecialServices to
      // 0, and b0 sets Timeout to 60, matching the Timeout DefaultValue.
      try {
        obj = new telronex40d4(this, this);
        obj.k(0);
        obj.c(40);
        obj.q("");
        ((telronex40c5)obj).a(0L);
        obj.b0(60);
      }
      catch (telronex40eh) {
      }

      // When this check passes, no key or LicenseManager step runs at all and lob stays null.
      if (telronex40i0.a()) {
        rtk_pass = true;
        return;
      }

      // A key passed in is stored for RuntimeLicense and used right away, and LicenseManager is
      // skipped.
      if (rtk != null) {
        this.rtk = rtk;
        telronex40g5.a(32, typeof(Upsship), rtk);
        rtk_pass = true;
        return;
      }

      // This branch swallows any validation exception, so lob stays null and construction still
      // succeeds; only the else branch can throw LicenseException.
      if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
        // LicenseManager.CurrentContext is process-wide, so the swap, validation and restore are
        // serialized across threads.
        lock(typeof(LicenseManager)) {
          context = LicenseManager.CurrentContext;
          try {
            // A different LicenseContext is installed only for this Validate call, and LockContext
            // stops other code from replacing it in the meantime.
            LicenseManager.CurrentContext = new telronex40ei();
            LicenseManager.LockContext(licenseManagerLock);
            LicenseManager.Validate(typeof(Upsship), this);
          }
          catch (Exception) {}
          finally {
            // Running in finally means the previous context is unlocked and restored even when
            // Validate throws.
            LicenseManager.UnlockContext(licenseManagerLock);
            LicenseManager.CurrentContext = context;
          }
        }
      } else {
        // validate the license, or throw a LicenseException if the license is not valid.
        lob = LicenseManager.Validate(typeof(Upsship), this);
      }
    }

    /// <summary>
    /// Setting lob to null keeps a repeated Dispose from disposing the License twice.
    /// </summary>
    private void MyDispose() {
      if (lob != null) {
        lob.Dispose();
        lob = null;
      }
      if (obj != null) obj.Dispose();
    }

    [Browsable(false)]
    [Category("UPSShip")]
    [DefaultValue("")]
    [Description("Runtime license key (derived automatically from the development license).")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]

    public String RuntimeLicense {
      get {
        // A key that is already set, whether passed to the constructor or assigned, is returned
        // without calling telronex40g5 again.
        if (rtk != null && rtk.Length > 0) return rtk;
        try {
          int ckcb = 0;
          // The result is cached in rtk, so later reads return it directly; any exception leaves
          // rtk unchanged.
          rtk = telronex40g5.a(32, typeof(Upsship), ref ckcb);
        }
        catch (Exception) {}
        // Callers always get a string: "" instead of null.
        return (rtk == null) ? "" : rtk;
      }
      set {
        // Null or "" is ignored and keeps the old key. "-" is first stored and then cleared by the
        // next line, so assigning "-" resets rtk to null and the next get calls telronex40g5
        // again.
        if (value != null && value.Length > 0) rtk = value;
        if (value == "-") rtk = null;
        return;
      }
    }

    /// <summary>
    /// base.Dispose sits in finally so the component is still disposed by its base, and removed
    /// from its container, even if disposing obj or the license throws.
    /// </summary>
    protected override void Dispose(bool disposing) {
      try {
        MyDispose();
      }
      finally {
        base.Dispose(disposing);
      }
    }

    // **************************************

    [Description("Information about the component. Click to visit the product web page.")]
    [ParenthesizePropertyName(true)]
    [DefaultValue("Shipping Integrator V4 - www.vendor.example")]
    [Editor(typeof(AboutUpsshipTypeEditor), typeof(UITypeEditor))]
    public string About {
      get {
        return "Shipping Integrator V4 [Build 4335]";
      }
      // Assignments, including designer-serialized ones, are discarded; the getter always returns
      // the fixed build string.
      set {}
    }

    private OnErrorHandler errorHandler;
    private OnNotificationHandler notificationHandler;
    private OnSSLServerAuthenticationHandler sslServerAuthenticationHandler;
    private OnSSLStatusHandler sslStatusHandler;

	/// <summary>
	/// Information about errors during data delivery.
	/// </summary>
    [Description("Information about errors during data delivery.")]
    public event OnErrorHandler OnError {
      // Synchronized accessors lock on this instance, and the Fire methods hold lock(this) while
      // waiting on a marshaled call, so subscribing from another thread waits until that event
      // completes.
      [MethodImpl(MethodImplOptions.Synchronized)]
      add {
        errorHandler += value;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      remove {
        errorHandler -= value;
      }
    }

	/// <summary>
	/// Notification returned by the server upon successful request (if applicable).
	/// </summary>
    [Description("Notification returned by the server upon successful request (if applicable).")]
    public event OnNotificationHandler OnNotification {
      [MethodImpl(MethodImplOptions.Synchronized)]
      add {
        notificationHandler += value;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      remove {
        notificationHandler -= value;
      }
    }

	/// <summary>
	/// Fired after the server presents its certificate to the client.
	/// </summary>
    [Description("Fired after the server presents its certificate to the client.")]
    public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication {
      [MethodImpl(MethodImplOptions.Synchronized)]
      add {
        sslServerAuthenticationHandler += value;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      remove {
        sslServerAuthenticationHandler -= value;
      }
    }

	/// <summary>
	/// Shows the progress of the secure connection.
	/// </summary>
    [Description("Shows the progress of the secure connection.")]
    public event OnSSLStatusHandler OnSSLStatus {
      [MethodImpl(MethodImplOptions.Synchronized)]
      add {
        sslStatusHandler += value;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      remove {
        sslStatusHandler -= value;
      }
    }

    /// <summary>
    /// When null, or when its InvokeRequired is false, handlers run directly on the thread that
    /// raised the event.
    /// </summary>
    private System.Windows.Forms.Control invoker;

    [Browsable(true)]
    [DefaultValue(null)]
    [Description("If set to a valid Control, all event calls are synchronized through it.")]
    public System.Windows.Forms.Control InvokeThrough {
      get {
        return invoker;
      }
      set {
        invoker = value;
      }
    }

    [Description("Gets or sets an object that can be used to synchronize access to this component.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Browsable(false)]
    public Object SyncRoot {
      // The value is read from and written to obj; the component keeps no copy.
      get {
        return obj.et();
      }
      set {
        ((telronex40i0)obj).f(value);
      }
    }

    public delegate void OnErrorHandler(object sender, UpsshipErrorEventArgs e);
    public delegate void OnNotificationHandler(object sender, UpsshipNotificationEventArgs e);
    public delegate void OnSSLServerAuthenticationHandler(object sender, UpsshipSSLServerAuthenticationEventArgs e);
    public delegate void OnSSLStatusHandler(object sender, UpsshipSSLStatusEventArgs e);

    /// <summary>
    /// Unlike the other raisers, a failing OnError handler is not reported through OnError again,
    /// so it cannot trigger itself; the failure goes only to obj.
    /// </summary>
    private void FireError(int errorCode, String description) {
      if (errorHandler != null) {
        UpsshipErrorEventArgs e = new UpsshipErrorEventArgs();
        e._ErrorCode = errorCode;
        e._Description = description;
        try {
          // Marshaled path: BeginInvoke queues the handler on the control's thread, and this
          // thread waits for it under lock(this), so the raise stays synchronous for the caller.
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult ar = invoker.BeginInvoke(errorHandler, new Object[]{this, e});
              // Polls every round, passing 10 to telronex40h3.a between checks, until the UI
              // thread has run the handler.
              while(!ar.IsCompleted) {
                telronex40h3.a(this, 10);
              }
              // EndInvoke rethrows any exception the handler threw on the UI thread, so the catch
              // below handles both paths alike.
              invoker.EndInvoke(ar);
            }
          } else errorHandler(this, e);
        } catch (Exception ex) {
          // Handler exceptions never leave this method: they are wrapped with code -1 and an
          // "External application error" prefix and given to obj.
          telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
          ((telronex40i0)obj).d(eh);
        }
      }
    }

    /// <summary>
    /// Follows the same marshaling pattern as FireError, but a handler failure is also reported
    /// through OnError before it goes to obj.
    /// </summary>
    private void FireNotification(String message) {
      if (notificationHandler != null) {
        UpsshipNotificationEventArgs e = new UpsshipNotificationEventArgs();
        e._Message = message;
        try {
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult ar = invoker.BeginInvoke(notificationHandler, new Object[]{this, e});
              while(!ar.IsCompleted) {
                telronex40h3.a(this, 10);
              }
              invoker.EndInvoke(ar);
            }
          } else notificationHandler(this, e);
        } catch (Exception ex) {
          telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
          // OnError is called directly on the current thread here, not through InvokeThrough.
          if (errorHandler != null) {
            UpsshipErrorEventArgs e1 = new UpsshipErrorEventArgs();
            e1._ErrorCode = eh.a();
            e1._Description = eh.b();
            errorHandler(this, e1);
          }
          ((telronex40i0)obj).d(eh);
        }
      }
    }

    /// <summary>
    /// Callback for the server certificate; accept is a one-element array that serves as an in/out
    /// flag for the caller.
    /// </summary>
    void telronex40bj.b3(byte[] certEncoded, String certSubject, String certIssuer, String status, bool[] accept) {
      if (sslServerAuthenticationHandler != null) {
        UpsshipSSLServerAuthenticationEventArgs e = new UpsshipSSLServerAuthenticationEventArgs();
        e._CertEncodedB = certEncoded;
        e._CertSubject = certSubject;
        e._CertIssuer = certIssuer;
        e._Status = status;
        // The handler sees the caller's current decision and may change it through Accept.
        e._Accept = accept[0];
        try {
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult ar = invoker.BeginInvoke(sslServerAuthenticationHandler, new Object[]{this, e});
              while(!ar.IsCompleted) {
                telronex40h3.a(this, 10);
              }
              invoker.EndInvoke(ar);
            }
          } else sslServerAuthenticationHandler(this, e);
        } catch (Exception ex) {
          telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
          if (errorHandler != null) {
            UpsshipErrorEventArgs e1 = new UpsshipErrorEventArgs();
            e1._ErrorCode = eh.a();
            e1._Description = eh.b();
            errorHandler(this, e1);
          }
          ((telronex40i0)obj).d(eh);
        }
        // Written back even after a handler exception, so a change made before the throw still
        // takes effect. Example: accept[0] false, handler sets Accept true, accept[0] becomes
        // true. With no handler attached, accept is left untouched.
        accept[0] = e._Accept;
      }
    }

    /// <summary>
    /// Status-message callback, raised the same way as OnNotification.
    /// </summary>
    void telronex40bj.b2(String message) {
      if (sslStatusHandler != null) {
        UpsshipSSLStatusEventArgs e = new UpsshipSSLStatusEventArgs();
        e._Message = message;
        try {
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult ar = invoker.BeginInvoke(sslStatusHandler, new Object[]{this, e});
              while(!ar.IsCompleted) {
                telronex40h3.a(this, 10);
              }
              invoker.EndInvoke(ar);
            }
          } else sslStatusHandler(this, e);
        } catch (Exception ex) {
          telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
          if (errorHandler != null) {
            UpsshipErrorEventArgs e1 = new UpsshipErrorEventArgs();
            e1._ErrorCode = eh.a();
            e1._Description = eh.b();
            errorHandler(this, e1);
          }
          ((telronex40i0)obj).d(eh);
        }
      }
    }

    [Description("Identifies the UPS AccountNumber holder's address, if different from the sender's address.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public AddressDetail AccountAddress {
      // Each read wraps obj's current value in a new AddressDetail, or returns null when obj has
      // none; the other object-valued properties below follow the same pattern.
      get {
        telronex40at ret46 = obj.bf();
        return (ret46 != null) ? new AddressDetail(ret46) : null;
      }
      set {
        try {
          // Null clears the value; the overload of obj.d is chosen by the type Unwrap returns,
          // which is why AccountContact below also calls obj.d.
          obj.d(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    /// <summary>
    /// The designer writes the property only when the getter returns non-null; calling the getter
    /// builds a wrapper each time.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeAccountAddress() { return AccountAddress != null; }
    [Description("Identifies the UPS AccountNumber holder's contact info if different from SenderContact.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public ContactDetail AccountContact {
      get {
        telronex40hp ret47 = obj.y();
        return (ret47 != null) ? new ContactDetail(ret47) : null;
      }
      set {
        try {
          obj.d(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeAccountContact() { return AccountContact != null; }
    [Description("A set of properties related to firewall access.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public Firewall Firewall {
      get {
        telronex40ga ret48 = obj.d7();
        return (ret48 != null) ? new Firewall(ret48) : null;
      }
      set {
        // Goes through the telronex40g6 interface; SSLAcceptServerCert's setter uses the same call
        // with a certificate.
        try {
          ((telronex40g6)obj).a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeFirewall() { return Firewall != null; }
    [Description("Collection of e-mail notifications to be sent.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Browsable(false)]
    public NotifyDetailList Notify {
      get {
        // No setter: callers change the collection through the returned list, which is built fresh
        // on every read.
        return new NotifyDetailList(obj.v(), false);
      }
    }
    [Description("Collection of packages contained in the shipment.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Browsable(false)]
    public PackageDetailList Packages {
      get {
        return new PackageDetailList(obj.t(), false);
      }
    }
    [Description("Identifies the payor of transportation charges for the requested shipment.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public PayorDetail Payor {
      get {
        telronex40ax ret49 = obj.am();
        return (ret49 != null) ? new PayorDetail(ret49) : null;
      }
      set {
        try {
          // Payor, RecipientAddress and RecipientContact all call obj.b, with the overload picked
          // by argument type.
          obj.b(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializePayor() { return Payor != null; }
    [Description("A set of properties related to proxy access.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public Proxy Proxy {
      get {
        telronex40ea ret50 = obj.c5();
        return (ret50 != null) ? new Proxy(ret50) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeProxy() { return Proxy != null; }
    [Description("Identifies the recipient's address.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public AddressDetail RecipientAddress {
      get {
        telronex40at ret51 = obj.az();
        return (ret51 != null) ? new AddressDetail(ret51) : null;
      }
      set {
        try {
          obj.b(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeRecipientAddress() { return RecipientAddress != null; }
    [Description("Identifies the recipient's contact info.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public ContactDetail RecipientContact {
      get {
        telronex40hp ret52 = obj.ae();
        return (ret52 != null) ? new ContactDetail(ret52) : null;
      }
      set {
        try {
          obj.b(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeRecipientContact() { return RecipientContact != null; }
    [Description("Identifies the sender's address.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public AddressDetail SenderAddress {
      get {
        telronex40at ret53 = obj.bk();
        return (ret53 != null) ? new AddressDetail(ret53) : null;
      }
      set {
        try {
          // obj.c is also the call ServiceType uses with an int; here the unwrapped address type
          // selects a different overload.
          obj.c(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSenderAddress() { return SenderAddress != null; }
    [Description("Identifies the sender's contact info.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public ContactDetail SenderContact {
      get {
        telronex40hp ret54 = obj.an();
        return (ret54 != null) ? new ContactDetail(ret54) : null;
      }
      set {
        try {
          obj.c(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSenderContact() { return SenderContact != null; }
    [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
		[Browsable(true)]

    public Certificate SSLAcceptServerCert {
      get {
        telronex40a5 ret55 = obj.d4();
        return (ret55 != null) ? new Certificate(ret55) : null;
      }
      set {
        try {
          ((telronex40g6)obj).a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLAcceptServerCert() { return SSLAcceptServerCert != null; }
    [Description("The certificate to be used during SSL negotiation.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
		[Browsable(true)]

    public Certificate SSLCert {
      get {
        telronex40a5 ret56 = obj.bp();
        return (ret56 != null) ? new Certificate(ret56) : null;
      }
      set {
        try {
          obj.bq(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLCert() { return SSLCert != null; }
    [Description("The server certificate for the last established connection.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [ReadOnly(true)]
    [Browsable(true)]
    public Certificate SSLServerCert {
      get {
        telronex40a5 ret57 = obj.df();
        return (ret57 != null) ? new Certificate(ret57) : null;
      }
    }
    /// <summary>
    /// Read-only server certificate from the last connection, so it is never written by the
    /// designer.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLServerCert() { return false; }
    [Description("Login information for UPS.")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
  [Browsable(true)]
    public UPSAccount UPSAccount {
      get {
        telronex40bb ret58 = obj.a7();
        return (ret58 != null) ? new UPSAccount(ret58) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeUPSAccount() { return UPSAccount != null; }
    [Description("Type of image or printer commands the shipping label is to be formatted in.")]
    [DefaultValue(UpsshipLabelImageTypes.uitGIF)]
    [Category("UPSShip")]
		[Browsable(true)]
    public UpsshipLabelImageTypes LabelImageType {
      get {
        // The stored int is cast back without a range check, so an int with no named enum member
        // comes back as a bare value.
        return (UpsshipLabelImageTypes) obj.af();
      }
      set {
        try {
          obj.k((int) value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [Description("Tracking number assigned to the whole MPS shipment.")]
    [DefaultValue("")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [ReadOnly(true)]
    [Browsable(true)]
    public String MasterTrackingNumber {
      get {
        // Read-only result; hidden serialization keeps the designer from saving it.
        return obj.u();
      }
    }
    [Description("Identifies the UPS service type (applicable to US domestic shipments) to use in a ship request.")]
    [Category("UPSShip")]
    [DefaultValue(ServiceTypes.stUPSNextDayAir)]
		[Browsable(true)]
    public ServiceTypes ServiceType {
      get {
        return (ServiceTypes) obj.aw();
      }
      set {
        try {
          // The enum is passed as its int; the constructor's obj.c(40) sets the starting value
          // through this same call.
          obj.c((int) value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [Description("The date the user requests UPS to pickup the package from the origin.")]
    [DefaultValue("")]
    [Category("UPSShip")]
    [Browsable(true)]
    public String ShipDate {
      get {
        return obj.w();
      }
      set {
        try {
          // Passed through as text; the constructor starts it as "".
          obj.q(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [Description("Contains the collection of special services offered by UPS on shipment level.")]
    [DefaultValue(0L)]
    [Category("UPSShip")]
    [Browsable(true)]
    public long ShipmentSpecialServices {
      get {
        return obj.bj();
      }
      set {
        // Goes through the telronex40c5 interface, the same call the constructor uses to start the
        // value at 0.
        try {
          ((telronex40c5)obj).a(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [Description("Status description of shipment void request.")]
    [DefaultValue("")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [ReadOnly(true)]
    [Browsable(true)]
    public String ShipmentVoidStatus {
      get {
        return obj.ak();
      }
    }
    [Description("A timeout for the component.")]
    [DefaultValue(60)]
    [Category("UPSShip")]
		[Browsable(true)]
    public int Timeout {
      get {
        return obj.ei();
      }
      set {
        try {
          // The constructor starts this at 60 through the same call, matching the DefaultValue
          // attribute.
          obj.b0(value);
        }
        catch (telronex40eh e) {
          throw new InShipUpsshipException(e);
        }
      }
    }
    [Description("The total base charge (transportation charges) applied to the whole shipment (specific to the AccountNumber ).")]
    [DefaultValue("")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [ReadOnly(true)]
    [Browsable(true)]
    public String TotalBaseCharge {
      get {
        // TotalBaseCharge, TotalNetCharge and TotalSurcharges are read-only strings supplied by
        // obj.
        return obj.x();
      }
    }
    [Description("The total net charge (transport charges + options charges) applied to the whole shipment (specific  to the AccountNumber ).")]
    [DefaultValue("")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [ReadOnly(true)]
    [Browsable(true)]
    public String TotalNetCharge {
      get {
        return obj.ai();
      }
    }
    [Description("The total surcharges (on all options) applied to the whole shipment (specific to the AccountNumber ).")]
    [DefaultValue("")]
    [Category("UPSShip")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [ReadOnly(true)]
    [Browsable(true)]
    public String TotalSurcharges {
      get {
        return obj.aj();
      }
    }

      /// <summary>
    /// Cancels a package specified by the master shipment number and tracking number.
    /// </summary>
    public void CancelPackage(string masterTrackingNumber, string packageTrackingNumber) {
      // Runs only when the constructor returned without setting rtk_pass, for example after
      // LicenseManager.Validate; rtk may be null here. Every public method below repeats this
      // check.
      if (!rtk_pass) {
        telronex40g5.a(32, typeof(Upsship), rtk);
        rtk_pass = true;
      }
      try {
        obj.a(masterTrackingNumber, packageTrackingNumber);
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipException(e);
      }
    }
    /// <summary>
    /// Cancels a shipment previously shipped.
    /// </summary>
    /// <remarks>
    /// To cancel a multiple piece shipment, the "Master Tracking Number" must be set. To cancel a single package within the shipment, use the CancelPackage method.
    /// </remarks>
    public void CancelShipment(string masterTrackingNumber) {
      if (!rtk_pass) {
        telronex40g5.a(32, typeof(Upsship), rtk);
        rtk_pass = true;
      }
      try {
        obj.l(masterTrackingNumber);
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipException(e);
      }
    }
    /// <summary>
    ///  Upsship configuration.
    /// </summary>
    public string Config(string configurationString) {
      if (!rtk_pass) {
        telronex40g5.a(32, typeof(Upsship), rtk);
        rtk_pass = true;
      }
      // Exact, case-sensitive match: "NodeID" is answered by telronex40v.a() and never reaches
      // obj, while "nodeid" goes to obj.be.
      if(configurationString == "NodeID") return telronex40v.a();
      try {
        return obj.be(configurationString);
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipException(e);
      }
    }
    /// <summary>
    /// Gets the label images for a shipment previously shipped.
    /// </summary>
    public void GetShipmentLabels() {
      if (!rtk_pass) {
        telronex40g5.a(32, typeof(Upsship), rtk);
        rtk_pass = true;
      }
      try {
        // Takes no arguments, so everything it uses comes from the component's current state.
        obj.a();
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipException(e);
      }
    }
    /// <summary>
    /// Resets the properties of the component.
    /// </summary>
    public void Reset() {
      if (!rtk_pass) {
        telronex40g5.a(32, typeof(Upsship), rtk);
        rtk_pass = true;
      }
      try {
        // Any telronex40eh from obj is rethrown as InShipUpsshipException, as in the other
        // methods.
        obj.cw();
      }
      catch (telronex40eh e) {
        throw new InShipUpsshipException(e);
      }
    }
  }
}
