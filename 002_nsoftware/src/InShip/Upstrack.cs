/*
 * Exposes a shipment-tracking engine, held in obj, as a designer-friendly Component. Properties
 * and methods forward to obj, turn its telronex40eh exceptions into InShipUpstrackException, and
 * wrap its internal objects in public types such as Proxy or Certificate. The constructor gives
 * obj its starting values and then runs a licensing check. Config, Reset and TrackShipment make a
 * one-time license call first whenever rtk_pass is still false. The explicit telronex40bj members
 * b2 and b3, plus FireError and FireNotification, raise events to subscribers. They can marshal
 * each call onto the thread of the InvokeThrough control, and only the Accept flag flows back from
 * a handler.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using nsoftware.core;

namespace nsoftware.InShip {
  /// <summary>
  /// DefaultEvent makes OnSSLStatus the event a designer wires up by default, and LicenseProvider
  /// names the provider type that LicenseManager.Validate consults for this class.
  /// </summary>
  [System.ComponentModel.DefaultEvent("OnSSLStatus")]
  [System.ComponentModel.LicenseProviderAttribute(typeof(UpstrackExtraValues))]
  public class Upstrack : System.ComponentModel.Component, telronex40hy {
    /// <summary>
    /// Shared key for LicenseManager.LockContext and UnlockContext; the unlock must pass the same
    /// object that the lock used, so it is a single static instance.
    /// </summary>
    private static readonly object licenseManagerLock = new object();
    /// <summary>
    /// Engine behind every property, method and event in this class; it receives this instance
    /// twice at construction, and MyDispose disposes it.
    /// </summary>
    internal telronex40hg obj;
    /// <summary>
    /// Backing field for InvokeThrough; while null, every event handler runs on whichever thread
    /// raised the event.
    /// </summary>
    private System.Windows.Forms.Control invoker;

    private static object GetHttpContextBase()
    {
      return null;
    }

    /// <summary>
    /// Wraps GetHttpContextBase so that any exception becomes a null result; the constructor treats
    /// null as the non-web case and takes the plain Validate path.
    /// </summary>
    private static object GetHttpContext()
    {
      try
      {
        return GetHttpContextBase();
      }
      catch(System.Exception)
      {
        return null;
      }
    }

    public Upstrack() : this(null, null) {}

    public Upstrack(System.String rtk) : this(null, rtk) {}

    public Upstrack(System.ComponentModel.IContainer container) : this(container, null) {}

    private string rtk = null;
    private bool rtk_pass = false;
    private System.ComponentModel.License lob;

    /// <summary>
    /// Adds itself to the container when one is given, then initializes obj, then settles licensing
    /// through one of three branches. The first branch applies when telronex40i0.a() is true. The
    /// second applies when an rtk string was supplied. The third asks LicenseManager, which throws
    /// LicenseException if no valid license is found.
    /// </summary>
    public Upstrack(System.ComponentModel.IContainer container, string rtk) {
      if (container != null) {
        container.Add(this);
      }

      
      try {
        // The calls that follow reach obj through the same members that the IdentifierType,
        // PackageIndex, ShipDateEnd, ShipDateStart, ShipperAccountNumber and Timeout setters use.
        // Timeout therefore starts at 60, matching its DefaultValue.
        this.obj = new telronex40hg(this, this);
        this.obj.b(0);
        this.obj.a(0);
        this.obj.b("");
        this.obj.c("");
        this.obj.d("");
        this.obj.b0(60);


      }
      catch (telronex40eh) {
        
      }

      // Each branch below either sets rtk_pass or leaves it false; when it stays false, the first
      // call to Config, Reset or TrackShipment makes the license call instead.
      if (telronex40i0.a())
      {
        
        rtk_pass = true;
      }
      else if(rtk != null)
      {
        // Storing rtk here means RuntimeLicense returns this key without consulting telronex40g5.
        this.rtk = rtk;
        telronex40g5.a(34, typeof(Upstrack), rtk);
        rtk_pass = true;
      }
      else {
        if (GetHttpContext() != null && System.ComponentModel.LicenseManager.CurrentContext.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime) {
          // CurrentContext is process-wide, so the swap is done under a lock on the LicenseManager
          // type. The finally block restores the old context even when Validate throws, because
          // the catch swallows that exception.
          lock(typeof(System.ComponentModel.LicenseManager)) {
            System.ComponentModel.LicenseContext oldContext = System.ComponentModel.LicenseManager.CurrentContext;
            try {
              System.ComponentModel.LicenseManager.CurrentContext =
                  new telronex40ei(); //(uses a custom LicenseContext)
              // Locking the context stops other code from replacing CurrentContext until
              // UnlockContext runs with the same key.
              System.ComponentModel.LicenseManager.LockContext(licenseManagerLock);

              System.ComponentModel.LicenseManager.Validate(typeof(Upstrack), this);
            }
            catch (System.Exception) {
            }
            finally {
              System.ComponentModel.LicenseManager.UnlockContext(licenseManagerLock);
              System.ComponentModel.LicenseManager.CurrentContext = oldContext;
            }
          }
        }
        else
        {
          // The License returned here is kept so that MyDispose can release it.
          lob = System.ComponentModel.LicenseManager.Validate(typeof(Upstrack), this);
        }
      }
    }

    /// <summary>
    /// Releases the license first, then obj. Setting lob to null means a second Dispose does not
    /// dispose the license twice.
    /// </summary>
    private void MyDispose()
    {
      if (lob != null) {
        lob.Dispose();
        lob = null;
      }

      if(obj != null)
      obj.Dispose();
    }

    [System.ComponentModel.Description("Runtime license key (derived automatically from the development license).")]
    [System.ComponentModel.Browsable(false)]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
      System.ComponentModel.DesignerSerializationVisibility.Content)]
    [System.ComponentModel.Category("UPSTrack")]
    public string RuntimeLicense
    {
      // Returns the cached key when it is non-empty. Otherwise it asks telronex40g5 and caches the
      // answer, ignores any exception, and maps a null result to "", so the getter never returns
      // null.
      get
      {
        if(rtk != null && rtk.Length > 0)
          return rtk;
        try
        {
          int size = 0;
          rtk = telronex40g5.a(34, typeof(Upstrack), ref size );
        }
        catch (System.Exception)
        {
          
        }
        return (rtk == null) ? "" : rtk;
      }
      // Null and "" leave the key unchanged. "-" is non-empty, so it is first stored and then
      // cleared to null; the next get then asks telronex40g5 again.
      set
      {
        if(value != null && value.Length > 0)
          rtk = value;
        if(value == "-")
          rtk = null;
      }
    }


    /// <summary>
    /// MyDispose runs inside try so that base.Dispose still runs in the finally block even if
    /// releasing the license or obj throws.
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
    [System.ComponentModel.DefaultValue("Shipping Integrator V4 - www.vendor.example")]
    [System.ComponentModel.Description("Information about the component. Click to visit the product web page.")]
    [System.ComponentModel.Editor(typeof(AboutUpstrackTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    public string About
    {
      // Always the same build string; the setter discards whatever it is given.
      get
      {
        return "Shipping Integrator V4 [Build 4335]";
      }
      set
      {
      
      }
    }

    #region OnError

    [System.ComponentModel.Description("Information about errors during data delivery.")]
    public event OnErrorHandler OnError
    {
      // Synchronized on an instance accessor locks this, the same monitor that the Fire methods
      // take while marshalling. Subscribing and unsubscribing are serialized with each other and
      // with marshalled raises.
      [MethodImpl(MethodImplOptions.Synchronized)]
      add { _onerrorDelegate += value; }
      [MethodImpl(MethodImplOptions.Synchronized)]
      remove { _onerrorDelegate -= value; }
    }
    public delegate void OnErrorHandler(object sender, UpstrackErrorEventArgs e);

    private OnErrorHandler _onerrorDelegate;

    /// <summary>
    /// Raises OnError on the InvokeThrough control's thread when that control requires invoke, and
    /// otherwise on the current thread. A handler exception is wrapped with code -1 and passed to
    /// obj.d, not to OnError, so the method does not call itself again.
    /// </summary>
    void FireError(int errorCode, string description) {
      try {
        if (_onerrorDelegate != null) {
          UpstrackErrorEventArgs e = new UpstrackErrorEventArgs();
          e._ErrorCode = errorCode;
          e._Description = description;
          // The firing thread holds the lock and polls IsCompleted every 10 units through
          // telronex40h3.a until the UI thread finishes the handler. EndInvoke then rethrows any
          // exception the handler raised, and the catch below receives it.
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult ar = invoker.BeginInvoke(_onerrorDelegate, new object[] {this, e});
              while (! ar.IsCompleted)
                telronex40h3.a(this, 10);
              invoker.EndInvoke(ar);
            }
          }
          else _onerrorDelegate(this, e);
        }
      }catch (System.Exception ex1) {
        telronex40eh ex = new telronex40eh(ex1, -1, "External application error: " + ex1.Message);
        obj.d(ex);
      }
    }
    #endregion // OnError

    #region OnNotification

    [System.ComponentModel.Description("Notification returned by the server upon successful request (if applicable).")]
    public event OnNotificationHandler OnNotification
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      add { _onnotificationDelegate += value; }
      [MethodImpl(MethodImplOptions.Synchronized)]
      remove { _onnotificationDelegate -= value; }
    }
    public delegate void OnNotificationHandler(object sender, UpstrackNotificationEventArgs e);

    private OnNotificationHandler _onnotificationDelegate;

    /// <summary>
    /// Same marshalling as FireError. Because this is not OnError, a handler exception is first
    /// reported to any OnError subscribers, called directly on the current thread, and then passed
    /// to obj.d.
    /// </summary>
    void FireNotification(string message) {
      try {
        if (_onnotificationDelegate != null) {
          UpstrackNotificationEventArgs e = new UpstrackNotificationEventArgs();
          e._Message = message;
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult ar = invoker.BeginInvoke(_onnotificationDelegate, new object[] {this, e});
              while (! ar.IsCompleted)
                telronex40h3.a(this, 10);
              invoker.EndInvoke(ar);
            }
          }
          else _onnotificationDelegate(this, e);
        }
      }catch (System.Exception ex1) {
        telronex40eh ex = new telronex40eh(ex1, -1, "External application error: " + ex1.Message);
        if (_onerrorDelegate != null) {
          UpstrackErrorEventArgs e = new UpstrackErrorEventArgs();
          // The error code and text come from the wrapper, so subscribers see -1 and the "External
          // application error: " prefix followed by the original message.
          e._ErrorCode = ex.a();
          e._Description = ex.b();
          _onerrorDelegate(this, e);
        }
        obj.d(ex);
      }
    }
    #endregion // OnNotification

    #region OnSSLServerAuthentication

    [System.ComponentModel.Description("Fired after the server presents its certificate to the client.")]
    public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      add { _onsslserverauthenticationDelegate += value; }
      [MethodImpl(MethodImplOptions.Synchronized)]
      remove { _onsslserverauthenticationDelegate -= value; }
    }
    public delegate void OnSSLServerAuthenticationHandler(object sender, UpstrackSSLServerAuthenticationEventArgs e);

    private OnSSLServerAuthenticationHandler _onsslserverauthenticationDelegate;

    /// <summary>
    /// Reached through the telronex40bj interface. accept is a one-element in/out array: its value
    /// seeds e.Accept, and the handler's final choice is copied back. With no subscriber, accept[0]
    /// is left as given.
    /// </summary>
    void telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept)
    {
      if (_onsslserverauthenticationDelegate != null) {
        UpstrackSSLServerAuthenticationEventArgs e = new UpstrackSSLServerAuthenticationEventArgs();
        // The certificate array is stored by reference, so the handler sees the caller's buffer
        // itself.
        e._CertEncodedB = certEncoded;
        e._CertSubject = certSubject;
        e._CertIssuer = certIssuer;
        e._Status = status;
        e._Accept = accept[0];
        try {
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult ar = invoker.BeginInvoke(_onsslserverauthenticationDelegate, new object[] {this, e});
              while (! ar.IsCompleted)
                telronex40h3.a(this, 10);
              invoker.EndInvoke(ar);
            }
          }
          else _onsslserverauthenticationDelegate(this, e);
        }catch (System.Exception ex1) {
          telronex40eh ex = new telronex40eh(ex1, -1, "External application error: " + ex1.Message);
          if (_onerrorDelegate != null) {
            UpstrackErrorEventArgs err = new UpstrackErrorEventArgs();
            err._ErrorCode = ex.a();
            err._Description = ex.b();
            _onerrorDelegate(this, err);
          }
          obj.d(ex);
        }
        // Runs after the catch as well, so an Accept value the handler set before throwing is
        // still returned to the caller.
        accept[0] = e._Accept;
      }
    }
    #endregion // OnSSLServerAuthentication

    #region OnSSLStatus

    [System.ComponentModel.Description("Shows the progress of the secure connection.")]
    public event OnSSLStatusHandler OnSSLStatus
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      add { _onsslstatusDelegate += value; }
      [MethodImpl(MethodImplOptions.Synchronized)]
      remove { _onsslstatusDelegate -= value; }
    }
    public delegate void OnSSLStatusHandler(object sender, UpstrackSSLStatusEventArgs e);

    private OnSSLStatusHandler _onsslstatusDelegate;

    /// <summary>
    /// Reached through the telronex40bj interface. Each status message becomes one OnSSLStatus
    /// raise, with the same marshalling and error routing as FireNotification.
    /// </summary>
    void telronex40bj.b2(string message) {
      try {
        if (_onsslstatusDelegate != null) {
          UpstrackSSLStatusEventArgs e = new UpstrackSSLStatusEventArgs();
          e._Message = message;
          if (invoker != null && invoker.InvokeRequired) {
            lock (this) {
              IAsyncResult ar = invoker.BeginInvoke(_onsslstatusDelegate, new object[] {this, e});
              while (! ar.IsCompleted)
                telronex40h3.a(this, 10);
              invoker.EndInvoke(ar);
            }
          }
          else _onsslstatusDelegate(this, e);
        }
      }catch (System.Exception ex1) {
        telronex40eh ex = new telronex40eh(ex1, -1, "External application error: " + ex1.Message);
        if (_onerrorDelegate != null) {
          UpstrackErrorEventArgs e = new UpstrackErrorEventArgs();
          e._ErrorCode = ex.a();
          e._Description = ex.b();
          _onerrorDelegate(this, e);
        }
        obj.d(ex);
      }
    }
    #endregion // OnSSLStatus

    [System.ComponentModel.Description("If set to a valid Control, all event calls are synchronized through it.")]
    [System.ComponentModel.DefaultValue((string)null)]
    [System.ComponentModel.Browsable(true)]
    public System.Windows.Forms.Control InvokeThrough {
      get { return invoker; }
      // A Control only takes effect when its InvokeRequired is true at raise time; otherwise
      // handlers run inline even when it is set.
      set { invoker = value; }
    }

    [System.ComponentModel.Browsable(false)]
    [System.ComponentModel.Description("Gets or sets an object that can be used to synchronize access to this component.")]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public object SyncRoot {
      // Reads and writes go to obj through different members; the setter casts obj to
      // telronex40i0, and that cast throws InvalidCastException if obj is not one.
      get { return obj.et(); }
      set { ((telronex40i0)this.obj).f(value); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("A set of properties related to firewall access.")]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Content)] 
    [System.ComponentModel.Browsable(true)]
    public Firewall Firewall {
      // Every read builds a new Firewall wrapper, so two reads are never the same reference.
      // Changing a wrapper's settings reaches obj only insofar as the wrapper acts on the object
      // it wraps.
      get {  telronex40ga val = obj.d7(); return (val != null) ? new Firewall(val) : null; }
      set {
        // A null value is passed to obj as null rather than unwrapped. The overload of a is picked
        // by the unwrapped type, which is how this setter and SSLAcceptServerCert share one name.
        try { ((telronex40g6)this.obj).a(value != null? value.Unwrap() : null); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }
    /// <summary>
    /// Designers call ShouldSerializeFirewall to decide whether to persist the property, so it is
    /// persisted whenever obj currently holds a value; each check builds a wrapper through the
    /// getter.
    /// </summary>
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    private bool ShouldSerializeFirewall() { return (Firewall != null); }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("A set of properties related to proxy access.")]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Content)] 
    [System.ComponentModel.Browsable(true)]
    public Proxy Proxy {
      // Builds a new Proxy wrapper on every read, or returns null when obj has none.
      get {  telronex40ea val = obj.c5(); return (val != null) ? new Proxy(val) : null; }
      set {
        // Proxy and UPSAccount both go through obj.a, separated only by the unwrapped argument
        // type.
        try { obj.a(value != null? value.Unwrap() : null); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    private bool ShouldSerializeProxy() { return (Proxy != null); }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("Identifies the recipient's address.")]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Content)] 
    [System.ComponentModel.Browsable(true)]
    public AddressDetail RecipientAddress {
      // Builds a new AddressDetail wrapper on every read, or returns null when obj has none.
      get {  telronex40at val = obj.az(); return (val != null) ? new AddressDetail(val) : null; }
      set {
        // Any telronex40eh from obj surfaces as InShipUpstrackException, which is the only
        // exception type these setters translate.
        try { obj.b(value != null? value.Unwrap() : null); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    private bool ShouldSerializeRecipientAddress() { return (RecipientAddress != null); }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("Identifies the sender's address from which the shipment is originating.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Content)] 
    [System.ComponentModel.Browsable(true)]
    public AddressDetail SenderAddress {
      // Read-only: there is no setter, and ShouldSerializeSenderAddress returns false, so
      // designers never persist it.
      get {  telronex40at val = obj.bk(); return (val != null) ? new AddressDetail(val) : null; }
    }
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    private bool ShouldSerializeSenderAddress() { return false; }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
    [System.ComponentModel.Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Content)] 
    [System.ComponentModel.Browsable(true)]
    public Certificate SSLAcceptServerCert {
      // Builds a new Certificate wrapper on every read, or returns null when obj has none.
      get {  telronex40a5 val = obj.d4(); return (val != null) ? new Certificate(val) : null; }
      set {
        try { ((telronex40g6)this.obj).a(value != null? value.Unwrap() : null); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLAcceptServerCert() { return (SSLAcceptServerCert != null); }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("The certificate to be used during SSL negotiation.")]
    [System.ComponentModel.Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Content)] 
    [System.ComponentModel.Browsable(true)]
    public Certificate SSLCert {
      // Builds a new Certificate wrapper from obj.bp on every read; writes go to obj.bq.
      get {  telronex40a5 val = obj.bp(); return (val != null) ? new Certificate(val) : null; }
      set {
        try { obj.bq(value != null? value.Unwrap() : null); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLCert() { return (SSLCert != null); }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("The server certificate for the last established connection.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Content)] 
    [System.ComponentModel.Browsable(true)]
    public Certificate SSLServerCert {
      // Read-only and never serialized; it reflects whatever obj.df holds at the moment it is
      // read.
      get {  telronex40a5 val = obj.df(); return (val != null) ? new Certificate(val) : null; }
    }
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLServerCert() { return false; }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("Collection of tracking details for all scanning events that occur during the shipping process (corresponding to the PackageIndex ).")]
    [System.ComponentModel.Browsable(false)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)] 
    public TrackDetailList TrackEvents {
      // Builds a new TrackDetailList on each access over the collection from obj.y(); callers that
      // loop should keep one instance instead of re-reading the property.
      get { return new TrackDetailList(((telronex40hg)this.obj).y(), true); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("Login information for UPS.")]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Content)] 
    [System.ComponentModel.Browsable(true)]
    public UPSAccount UPSAccount {
      // Builds a new UPSAccount wrapper on every read, or returns null when obj has none.
      get {  telronex40bb val = obj.a7(); return (val != null) ? new UPSAccount(val) : null; }
      set {
        try { obj.a(value != null? value.Unwrap() : null); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    private bool ShouldSerializeUPSAccount() { return (UPSAccount != null); }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue(UpstrackIdentifierTypes.uitPackageTrackingNumber)]
    [System.ComponentModel.Description("Type of shipment identifier by which the shipment is to be tracked.")]
    [System.ComponentModel.Browsable(true)]
    public UpstrackIdentifierTypes IdentifierType {
      // The int from obj is cast with no range check, so a value outside UpstrackIdentifierTypes
      // comes back as an unnamed enum value. The setter likewise passes any cast int to obj.
      get { return (UpstrackIdentifierTypes) obj.r(); }
      set {
        try { obj.b((int) value); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.Description("UPS-assigned tracking number assigned to the whole shipment.")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string MasterTrackingNumber {
      // This and the read-only strings below come straight from obj with no conversion or caching,
      // so they show whatever obj holds when they are read.
      get { return obj.n(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue(0)]
    [System.ComponentModel.Description("The number of packages returned for a given shipment id or reference number.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public int PackageCount {
      get { return obj.j(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue(0)]
    [System.ComponentModel.Description("The package index in a shipment returned for a given shipment id or reference number.")]
    [System.ComponentModel.Browsable(true)]
    public int PackageIndex {
      // Writes go through obj.a(int), and obj's rejection of a value surfaces as
      // InShipUpstrackException.
      get { return obj.z(); }
      set {
        try { obj.a(value); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Message describing the shipping status in more details corresponding to the PackageIndex.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string PackageMessage {
      get { return obj.u(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("References (other than tracking number) assigned to the package at PackageIndex by either shipper or customer.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string PackageReferences {
      get { return obj.e(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Name of the person signing for package delivery (if applicable) corresponding to the PackageIndex.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(false)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string PackageSignedBy {
      // Hidden from the property grid by Browsable(false), but still readable from code.
      get { return obj.af(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Package's tracking number corresponding to the PackageIndex.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string PackageTrackingNumber {
      get { return obj.x(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Package's weight corresponding to the PackageIndex.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string PackageWeight {
      // The weight comes back as the string obj holds; nothing here parses it or adds units.
      get { return obj.ab(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Date shipment was originally scheduled for delivery.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string ScheduledDeliveryDate {
      get { return obj.ad(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Time shipment was originally scheduled for delivery.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string ScheduledDeliveryTime {
      get { return obj.ah(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Description of a UPS service used to ship the package or shipment being tracked.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string ServiceTypeDescription {
      get { return obj.ac(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("The date on which the package was tendered to UPS.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(false)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string ShipDate {
      // Read-only and hidden from the property grid, unlike the settable ShipDateStart and
      // ShipDateEnd pair.
      get { return obj.s(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("End of pickup date range used to narrow down the search.")]
    [System.ComponentModel.Browsable(true)]
    public string ShipDateEnd {
      get { return obj.l(); }
      set {
        // The string is passed unchanged, so any format rules are enforced by obj, and a violation
        // surfaces as InShipUpstrackException.
        try { obj.b(value); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Start of pickup date range used to narrow down the search.")]
    [System.ComponentModel.Browsable(true)]
    public string ShipDateStart {
      get { return obj.m(); }
      set {
        try { obj.c(value); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Customer-defined number (that may or may not be unique) used to identify the whole shipment.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string ShipmentReference {
      get { return obj.h(); }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Account number associated with shipment.")]
    [System.ComponentModel.Browsable(true)]
    public string ShipperAccountNumber {
      get { return obj.q(); }
      set {
        // Stored through obj.d, the same member the constructor called with "".
        try { obj.d(value); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue(60)]
    [System.ComponentModel.Description("A timeout for the component.")]
    [System.ComponentModel.Browsable(true)]
    public int Timeout {
      get { return obj.ei(); }
      set {
        // No range check here; obj.b0 decides which values are accepted.
        try { obj.b0(value); }
        catch (telronex40eh ex) {  throw new InShipUpstrackException(ex); }
      }
    }

    [System.ComponentModel.Category("UPSTrack")]
    [System.ComponentModel.DefaultValue("")]
    [System.ComponentModel.Description("Shipment's total weight.")]
    [System.ComponentModel.ReadOnly(true)]
    [System.ComponentModel.Browsable(true)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(
    System.ComponentModel.DesignerSerializationVisibility.Hidden)] 
    public string TotalWeight {
      get { return obj.v(); }
    }


    #region Methods

    /// <summary>
    /// "NodeID" is matched with ordinal, case-sensitive equality and answered by telronex40v.a()
    /// without reaching obj. Every other string, including null, goes to obj.be.
    /// </summary>
    public string Config(string configurationString) {
      if (!rtk_pass)
      {
        // Passes the current rtk, which is null unless a key came through the constructor or
        // RuntimeLicense. Setting rtk_pass afterwards means the call runs at most once per
        // instance across Config, Reset and TrackShipment.
        telronex40g5.a(34, typeof(Upstrack), rtk); rtk_pass = true;
      };
      if (configurationString == "NodeID")
        return telronex40v.a();

      try {
        return obj.be(configurationString);
      }
      catch(telronex40eh ex) {
        throw new InShipUpstrackException(ex);
      }
    }

    public void Reset() {
      if (!rtk_pass)
      {
        telronex40g5.a(34, typeof(Upstrack), rtk); rtk_pass = true;
      };

      try {
        // Errors raised by obj.cw come back as InShipUpstrackException; the license step above
        // runs first even when obj then throws.
        obj.cw();
      }
      catch(telronex40eh ex) {
        throw new InShipUpstrackException(ex);
      }
    }

    /// <summary>
    /// Makes the one-time license call if it is still pending, then hands idValue to obj.f
    /// unchanged. Failures surface as InShipUpstrackException.
    /// </summary>
    public void TrackShipment(string idValue) {
      if (!rtk_pass)
      {
        telronex40g5.a(34, typeof(Upstrack), rtk); rtk_pass = true;
      }
      try {
        obj.f(idValue);
      }
      catch(telronex40eh ex) {
        throw new InShipUpstrackException(ex);
      }
    }


    #endregion
 
  }

  /// <summary>
  /// Its fields are internal so that only this assembly fills them; handlers get read-only access.
  /// </summary>
  public class UpstrackErrorEventArgs : EventArgs {
     internal int _ErrorCode;
     internal string _Description;

    public int ErrorCode {
      get { return _ErrorCode; }
    }

    public string Description {
      get { return _Description; }
    }

  }

  public class UpstrackNotificationEventArgs : EventArgs {
     internal string _Message;

    public string Message {
      get { return _Message; }
    }

  }

  /// <summary>
  /// Every value is read-only to handlers except Accept, which b3 reads back after the handler
  /// returns.
  /// </summary>
  public class UpstrackSSLServerAuthenticationEventArgs : EventArgs {
     internal byte[] _CertEncodedB;
     internal string _CertSubject;
     internal string _CertIssuer;
     internal string _Status;
     internal bool _Accept;

    /// <summary>
    /// Returns the stored array itself, so a handler that changes it changes the buffer b3
    /// received.
    /// </summary>
    public byte[] CertEncoded {
      get { return _CertEncodedB; }
    }

    public string CertSubject {
      get { return _CertSubject; }
    }

    public string CertIssuer {
      get { return _CertIssuer; }
    }

    public string Status {
      get { return _Status; }
    }

    public bool Accept {
      get { return _Accept; }
      // This is the only write path back to the component: the value set here is copied into
      // accept[0] after the handler returns.
      set { _Accept = value; }
    }

  }

  /// <summary>
  /// Carries one status message per raise of OnSSLStatus; the message is set by b2 and read-only to
  /// handlers.
  /// </summary>
  public class UpstrackSSLStatusEventArgs : EventArgs {
     internal string _Message;

    public string Message {
      get { return _Message; }
    }

  }

}
