/*
 * A Windows Forms component that rates shipments by handing every setting and action to one inner
 * object, obj, which holds all of its state. Each property getter reads from obj and, for
 * object-valued settings, wraps the inner value in a new public wrapper; each setter unwraps and
 * forwards, turning telronex40eh failures into InShipFedexratesException. The constructor writes
 * default values into obj and runs a license check, which FedexratesExtraValues takes part in as
 * the registered LicenseProvider. obj calls back through interface methods to raise the four
 * events, which can be marshalled onto a Control's thread. The methods GetRates, Reset and Config
 * repeat the license step if the constructor did not complete it.
 */
using System;
using System.Text;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Resources;
using System.Security.Permissions;
using System.ComponentModel.Design.Serialization;
using System.Drawing.Design;
using System.Windows.Forms;

namespace nsoftware.InShip {
  /// <summary>
  /// License provider named by the LicenseProvider attribute on Fedexrates, so
  /// LicenseManager.Validate(typeof(Fedexrates), ...) calls GetLicense here.
  /// </summary>
  internal class FedexratesExtraValues : LicenseProvider {
    /// <summary>
    /// Returns null when there is no context. At runtime with a saved key, it builds a telronex40ae
    /// from that key, copies the key into the instance's RuntimeLicense, and returns it. Otherwise
    /// it tries to get a key from telronex40g5.a(21, ...), saves any key it gets in the context,
    /// and returns a telronex40ae built from null.
    /// </summary>
    public override License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions) {
      int errNo = 0;
      nsoftware.core.telronex40ae inLic = null; 
      if(null == context) return null;
      if(context.UsageMode == LicenseUsageMode.Runtime) {
        string key = context.GetSavedLicenseKey(type, null);
        
        if(key != null) {
          // The key gets a trailing NUL character before it is turned into bytes with the platform
          // default encoding, so the byte array ends in a zero byte.
          inLic = new nsoftware.core.telronex40ae(System.Text.Encoding.Default.GetBytes(key + "\0"));
          // The instance is cast to Fedexrates so the key found at runtime is also kept on the
          // component.
          Fedexrates p = (Fedexrates) instance;
            p.RuntimeLicense = key;
        }
        if(inLic != null) return inLic;
      }
      if(inLic == null) {
        string runtimekey = null;
        try {
          // Any exception from the key lookup is ignored, so runtimekey stays null and nothing is
          // saved to the context.
          runtimekey = nsoftware.core.telronex40g5.a(21, type, ref errNo);
        }
        catch(System.Exception) {}
        if(runtimekey != null) {
          context.SetSavedLicenseKey(type, runtimekey);
                  }
      }
      // Reached whenever no saved runtime key was used, whether or not a key was found and saved
      // just above.
      return new nsoftware.core.telronex40ae(null);
    }
  }

  [LicenseProvider(typeof(FedexratesExtraValues))]
  [DefaultEvent("OnSSLStatus")]
  public class Fedexrates:System.ComponentModel.Component, nsoftware.core.telronex40gi
  { 
    /// <summary>
    /// Inner object that holds every setting, runs the requests and calls back for events; each
    /// public member of this class forwards to it.
    /// </summary>
    internal nsoftware.core.telronex40cs obj;

    public Fedexrates() : this(null, null){ }
    public Fedexrates(String rtk) : this(null, rtk) { }
    public Fedexrates(System.ComponentModel.IContainer container) : this(container, null) { }
    /// <summary>
    /// The three shorter constructors all end up here with a null container and/or a null rtk.
    /// </summary>
    public Fedexrates(System.ComponentModel.IContainer container, String rtk)
    {
      // Adding to the container means disposing the container also disposes this component.
      if(container != null)
        container.Add(this);
      
      try {
        obj = new nsoftware.core.telronex40cs(this, this);
        // These calls set the same defaults that the DefaultValue attributes give: empty COD
        // amount, COD type 0, dropoff type 0, empty home delivery date and phone, home delivery
        // type 0, InsuredValue "0.00", rate type 0, requested service 0, empty ShipDate, no
        // special services, Timeout 60 and TotalWeight "1.0". Each one uses the same obj call as
        // the matching property setter.
        obj.e("");
        obj.b(0);
        obj.d(0);
        obj.h("");
        obj.b("");
        obj.e(0);
        obj.f("0.00");
        obj.a(0);
        obj.c(0);
        obj.am("");
        ((nsoftware.core.telronex40gk)obj).a(0L);
        obj.b0(60);
        obj.ao("1.0");
      }
      catch(nsoftware.core.telronex40eh) {}
      // If telronex40i0.a() is true, no validation runs here. A key passed in the constructor is
      // handed to telronex40g5.a and also counts as passed. Without one, the check goes through
      // LicenseManager.
      if(nsoftware.core.telronex40i0.a()) { rtk_pass = true; } else {
      if(rtk != null) {
        this.rtk = rtk;
        nsoftware.core.telronex40g5.a(21, typeof(Fedexrates), rtk);
        rtk_pass = true;
      }
      else if (GetHttpContext() != null &&
                    LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {      
        // LicenseManager.CurrentContext is process-wide, so locking on its type keeps two threads
        // from swapping it at the same time.
        lock (typeof(LicenseManager)) {
				  LicenseContext oldContext = LicenseManager.CurrentContext;				  
          try 
          {
            // A telronex40ei context is installed for this one Validate call, and the caller's
            // context is put back in the finally block.
            LicenseManager.CurrentContext = new nsoftware.core.telronex40ei();
            // LockContext stops other code from replacing CurrentContext until UnlockContext is
            // called with the same object.
            LicenseManager.LockContext(licenseManagerLock);
            // Any exception from this Validate is swallowed, so the constructor does not throw on
            // this path, and lob is not set.
            LicenseManager.Validate(typeof(Fedexrates), this);
          } catch (Exception) {}
          finally {
            // Unlocking has to come before restoring, because LicenseManager refuses to change
            // CurrentContext while it is locked.
            LicenseManager.UnlockContext(licenseManagerLock);
            LicenseManager.CurrentContext = oldContext;
          }	
        }      
      }
      else 
        lob = LicenseManager.Validate(typeof(Fedexrates), this);
      }
    }
    /// <summary>
    /// Disposes the license object and the inner object. lob is set to null so a second call does
    /// not dispose it again, but obj keeps its reference.
    /// </summary>
    private void MyDispose() {
      if(lob != null) {
        lob.Dispose();
        lob = null;
      }
			if(obj != null) obj.Dispose();
    }

    [Browsable(false)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [DefaultValue("")]
    [Category("FedExRates")]
    [Description("Runtime license key (derived automatically from the development license).")]
    public string RuntimeLicense {
      // Returns the cached key if it is not empty. Otherwise it asks telronex40g5.a for one,
      // caches the result, and returns "" instead of null if none was found.
      get {
        if(rtk != null && rtk.Length > 0) return rtk;
                
        try {
          int errNo = 0;
          rtk = nsoftware.core.telronex40g5.a(21, typeof(Fedexrates), ref errNo);
        }
        catch(Exception) {}
        return rtk == null? "" : rtk;
      }
      // Null or empty values are ignored. "-" clears the key: its length of 1 first stores "-",
      // and the next line then sets rtk to null.
      set { if(value != null && value.Length > 0) rtk = value;
                              if(value == "-") rtk = null;
      }
    }
    
    /// <summary>
    /// The finally block makes sure base.Dispose runs even if MyDispose throws.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      try {
        MyDispose();
      }
      finally {
        base.Dispose(disposing);
      }
    }
		[Editor(typeof(AboutFedexratesTypeEditor), typeof(UITypeEditor))]
    [DefaultValue("Shipping Integrator V4 - www.nsoftware.com")]
    [Description("Information about the component. Click to visit the product web page.")]
    [ParenthesizePropertyName(true)]
    public string About {
      // The text is fixed, and the setter discards any value, so a designer that writes About back
      // has no effect.
      get { return "Shipping Integrator V4 [Build 4335]"; }
      set {  }
    }

    [Description("Information about errors during data delivery.")]
    public event OnErrorHandler OnError;

    [Description("Notification returned by the server upon successful request (if applicable).")]
    public event OnNotificationHandler OnNotification;

    [Description("Fired after the server presents its certificate to the client.")]
    public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;

    [Description("Shows the progress of the secure connection.")]
    public event OnSSLStatusHandler OnSSLStatus;
    
    [Description("If set to a valid Control, all event calls are synchronized through it.")]
    [DefaultValue((string) null)]
    [Browsable(true)]
    public Control InvokeThrough { get { return invoker; } set { invoker = value; } }

    [Browsable(false)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Description("Gets or sets an object that can be used to synchronize access to this component.")]
    public object SyncRoot { get { return obj.et(); } set { ((nsoftware.core.telronex40i0)obj).f(value); } }

    /// <summary>
    /// Raises OnError, sending it through the invoker when the caller is not on the control's
    /// thread. In that case it waits by calling telronex40h3.a(this, 10) between checks of
    /// IsCompleted. EndInvoke rethrows any exception from the handler. That exception is wrapped
    /// with code -1 and passed to obj.d, and OnError is not raised again for it.
    /// </summary>
    private void FireError(int errorCode, string description) {
      if(OnError != null) {
        FedexratesErrorEventArgs e = new FedexratesErrorEventArgs();
        e._ErrorCode = errorCode;
        e._Description = description;
        try {
          if(invoker != null && invoker.InvokeRequired) {
            // lock(this) lets only one marshalled event at a time wait on the UI thread for this
            // component.
            lock(this) {
              IAsyncResult ia = invoker.BeginInvoke(OnError, new Object[]{this, e});
              while(!ia.IsCompleted) { nsoftware.core.telronex40h3.a(this, 10); }
              invoker.EndInvoke(ia);
            }
            return;
          }
          OnError(this, e);
        }
        catch(System.Exception e2) {
          nsoftware.core.telronex40eh e3 = new nsoftware.core.telronex40eh(e2, -1, "External application error: " + e2.Message);
          ((nsoftware.core.telronex40i0)obj).d((System.Exception)e3);
        }
      }
    }

    /// <summary>
    /// Called by obj to raise OnNotification. If a handler throws, OnError is raised directly on
    /// the current thread without the invoker, and the wrapped exception is then passed to obj.d.
    /// </summary>
    void nsoftware.core.telronex40gi.j(String message) {
      if(OnNotification != null) {
        FedexratesNotificationEventArgs e = new FedexratesNotificationEventArgs();
        e._Message = message;
        try {
          if(invoker != null && invoker.InvokeRequired) {
            lock(this) {
              IAsyncResult ia = invoker.BeginInvoke(OnNotification, new Object[]{this, e});
              while(!ia.IsCompleted) { nsoftware.core.telronex40h3.a(this, 10); }
              invoker.EndInvoke(ia);
            }
            return;
          }
          OnNotification(this, e);
        }
        catch(System.Exception e2) {
          nsoftware.core.telronex40eh e3 = new nsoftware.core.telronex40eh(e2, -1, "External application error: " + e2.Message);
          if(OnError != null) {
            FedexratesErrorEventArgs errEvent = new FedexratesErrorEventArgs();
            errEvent._ErrorCode = e3.a();
            errEvent._Description = e3.b();
            OnError(this, errEvent);
          }
          ((nsoftware.core.telronex40i0)obj).d((System.Exception)e3);
        }
      }
    }

    /// <summary>
    /// accept is a one-element array used for input and output. Its value goes into e.Accept,
    /// handlers may change it, and it is copied back afterwards. For example, if accept[0] comes in
    /// false and a handler sets Accept to true, obj sees true.
    /// </summary>
    void nsoftware.core.telronex40bj.b3(byte[] certEncoded, String certSubject, String certIssuer, String status, bool[] accept) {
      if(OnSSLServerAuthentication != null) {
        FedexratesSSLServerAuthenticationEventArgs e = new FedexratesSSLServerAuthenticationEventArgs();
        e._CertEncodedB = certEncoded;
        e._CertSubject = certSubject;
        e._CertIssuer = certIssuer;
        e._Status = status;
        e._Accept = accept[0];
        try {
          // This path has no early return, so it continues after the invoke to copy Accept back.
          if(invoker != null && invoker.InvokeRequired) {
            lock(this) {
              IAsyncResult ia = invoker.BeginInvoke(OnSSLServerAuthentication, new Object[]{this, e});
              while(!ia.IsCompleted) { nsoftware.core.telronex40h3.a(this, 10); }
              invoker.EndInvoke(ia);
            }
          }
          else
            OnSSLServerAuthentication(this, e);
        }
        catch(System.Exception e2) {
          nsoftware.core.telronex40eh e3 = new nsoftware.core.telronex40eh(e2, -1, "External application error: " + e2.Message);
          if(OnError != null) {
            FedexratesErrorEventArgs errEvent = new FedexratesErrorEventArgs();
            errEvent._ErrorCode = e3.a();
            errEvent._Description = e3.b();
            OnError(this, errEvent);
          }
          ((nsoftware.core.telronex40i0)obj).d((System.Exception)e3);
        }
        // This also runs after a handler exception, so any change to Accept made before the throw
        // still reaches obj.
        accept[0] = e._Accept;
      }
    }

    /// <summary>
    /// Raises OnSSLStatus for each progress message from obj, with the same marshalling and error
    /// handling as OnNotification.
    /// </summary>
    void nsoftware.core.telronex40bj.b2(String message) {
      if(OnSSLStatus != null) {
        FedexratesSSLStatusEventArgs e = new FedexratesSSLStatusEventArgs();
        e._Message = message;
        try {
          if(invoker != null && invoker.InvokeRequired) {
            lock(this) {
              IAsyncResult ia = invoker.BeginInvoke(OnSSLStatus, new Object[]{this, e});
              while(!ia.IsCompleted) { nsoftware.core.telronex40h3.a(this, 10); }
              invoker.EndInvoke(ia);
            }
            return;
          }
          OnSSLStatus(this, e);
        }
        catch(System.Exception e2) {
          nsoftware.core.telronex40eh e3 = new nsoftware.core.telronex40eh(e2, -1, "External application error: " + e2.Message);
          if(OnError != null) {
            FedexratesErrorEventArgs errEvent = new FedexratesErrorEventArgs();
            errEvent._ErrorCode = e3.a();
            errEvent._Description = e3.b();
            OnError(this, errEvent);
          }
          ((nsoftware.core.telronex40i0)obj).d((System.Exception)e3);
        }
      }
    }

    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Category("FedExRates")]
    [Description("Login information for FedEx.")]
    [Browsable(true)]
    public FedExAccount FedExAccount {
      // Each get builds a new FedExAccount wrapper around the inner value, or returns null if obj
      // has none.
      get { 
        nsoftware.core.telronex40i4 r = obj.bg();
        return r != null ? new FedExAccount(r) : null;
      }
      set {
        try {
          // A null value is forwarded as null. Otherwise the inner object is taken from the
          // wrapper with Unwrap.
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeFedExAccount() { return FedExAccount != null; }
    
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Category("FedExRates")]
    [Description("A set of properties related to firewall access.")]
    [Browsable(true)]
    public Firewall Firewall {
      get { 
        nsoftware.core.telronex40ga r = obj.d7();
        return r != null ? new Firewall(r) : null;
      }
      set {
        try {
          ((nsoftware.core.telronex40g6)obj).a(value != null ? value.Unwrap() : null);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeFirewall() { return Firewall != null; }
    
    [Category("FedExRates")]
    [Description("Collection of packages contained in the shipment being rated.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Browsable(false)]
    public PackageDetailList Packages {
      // Each get builds a new list wrapper over the collection obj.aa() returns.
      get { return new PackageDetailList(obj.aa(), false); }
    }

    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Description("A set of properties related to proxy access.")]
    [Browsable(true)]
    [Category("FedExRates")]
    public Proxy Proxy {
      get { 
        nsoftware.core.telronex40ea r = obj.c5();
        return r != null ? new Proxy(r) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeProxy() { return Proxy != null; }
    
    [Browsable(true)]
    [Description("Identifies the recipient's address.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Category("FedExRates")]
    public AddressDetail RecipientAddress {
      get { 
        nsoftware.core.telronex40at r = obj.s();
        return r != null ? new AddressDetail(r) : null;
      }
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeRecipientAddress() { return RecipientAddress != null; }
    
    [Category("FedExRates")]
    [Browsable(true)]
    [Description("Identifies the sender's address.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    public AddressDetail SenderAddress {
      get { 
        nsoftware.core.telronex40at r = obj.e();
        return r != null ? new AddressDetail(r) : null;
      }
      set {
        try {
          obj.b(value != null ? value.Unwrap() : null);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSenderAddress() { return SenderAddress != null; }
    
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
    [Category("FedExRates")]
    [Description("Collection of available services returned for the shipment being rated.")]
    [Browsable(true)]
    public ServiceDetailList Services {
      // Each get builds a new list wrapper over obj.v(). The second argument is true here and
      // false for Packages.
      get { return new ServiceDetailList(obj.v(), true); }
    }

    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Category("FedExRates")]
    [Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
    [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
    [Browsable(true)]
    public Certificate SSLAcceptServerCert {
      get { 
        nsoftware.core.telronex40a5 r = obj.d4();
        return r != null ? new Certificate(r) : null;
      }
      set {
        try {
          ((nsoftware.core.telronex40g6)obj).a(value != null ? value.Unwrap() : null);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLAcceptServerCert() { return SSLAcceptServerCert != null; }
    
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Description("The certificate to be used during SSL negotiation.")]
    [Editor(typeof(CertificateUITypeEditor), typeof(UITypeEditor))]
    [Category("FedExRates")]
    [Browsable(true)]
    public Certificate SSLCert {
      get { 
        nsoftware.core.telronex40a5 r = obj.bp();
        return r != null ? new Certificate(r) : null;
      }
      set {
        try {
          obj.bq(value != null ? value.Unwrap() : null);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLCert() { return SSLCert != null; }
    
    [Browsable(true)]
    [Description("The server certificate for the last established connection.")]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
    [Category("FedExRates")]
    [ReadOnly(true)]
    public Certificate SSLServerCert {
      // There is no setter, and the ShouldSerialize method below always returns false, so this
      // certificate is never persisted.
      get { 
        nsoftware.core.telronex40a5 r = obj.df();
        return r != null ? new Certificate(r) : null;
      }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLServerCert() { return false; }
    
    [DefaultValue("")]
    [Category("FedExRates")]
    [Description("The total amount to be collected.")]
    [Browsable(true)]
    public string CODTotalAmount {
      get { return obj.m(); }
      set {
        try {
          obj.e(value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Browsable(true)]
    [DefaultValue(FedexratesCODTypes.codtAny)]
    [Category("FedExRates")]
    [Description("COD type.")]
    public FedexratesCODTypes CODType {
      // The stored int is cast to the enum without a range check here; the setter passes the
      // enum's int value back to obj.b.
      get { return (FedexratesCODTypes)obj.j(); }
      set {
        try {
          obj.b((int)value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [DefaultValue(FedexratesDropoffTypes.dtRegularPickup)]
    [Browsable(true)]
    [Category("FedExRates")]
    [Description("Identifies the method by which the package is to be tendered to FedEx.")]
    public FedexratesDropoffTypes DropoffType {
      get { return (FedexratesDropoffTypes)obj.p(); }
      set {
        try {
          obj.d((int)value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Category("FedExRates")]
    [Browsable(true)]
    [Description("Date for Ground Home Delivery service.")]
    [DefaultValue("")]
    public string HomeDeliveryDate {
      get { return obj.k(); }
      set {
        try {
          obj.h(value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Category("FedExRates")]
    [DefaultValue("")]
    [Browsable(true)]
    [Description("The phone number of the delivery location.")]
    public string HomeDeliveryPhone {
      get { return obj.o(); }
      set {
        try {
          obj.b(value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Description("The type of Home Delivery Premium service being requested.")]
    [Category("FedExRates")]
    [DefaultValue(FedexratesHomeDeliveryTypes.hdtAppointment)]
    [Browsable(true)]
    public FedexratesHomeDeliveryTypes HomeDeliveryType {
      get { return (FedexratesHomeDeliveryTypes)obj.r(); }
      set {
        try {
          obj.e((int)value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Description("The total amount of insurance requested for the shipment being rated.")]
    [Browsable(true)]
    [DefaultValue("0.00")]
    [Category("FedExRates")]
    public string InsuredValue {
      get { return obj.h(); }
      set {
        try {
          obj.f(value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Category("FedExRates")]
    [DefaultValue(FedexratesRateTypes.rtList)]
    [Browsable(true)]
    [Description("Indicates the type of rates to be returned.")]
    public FedexratesRateTypes RateType {
      // RateType and RequestedService use obj.a and obj.c with an int, the same calls the
      // constructor used for their default of 0.
      get { return (FedexratesRateTypes)obj.g(); }
      set {
        try {
          obj.a((int)value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Category("FedExRates")]
    [DefaultValue(ServiceTypes.stUnspecified)]
    [Browsable(true)]
    [Description("Service type for which the shipping rate is requested.")]
    public ServiceTypes RequestedService {
      get { return (ServiceTypes)obj.f(); }
      set {
        try {
          obj.c((int)value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Description("The date on which the package will be shipped.")]
    [DefaultValue("")]
    [Browsable(true)]
    [Category("FedExRates")]
    public string ShipDate {
      get { return obj.a9(); }
      set {
        try {
          obj.am(value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Browsable(true)]
    [DefaultValue(0L)]
    [Category("FedExRates")]
    [Description("Contains the collection of special services offered by FedEx.")]
    public long ShipmentSpecialServices {
      // This is a bit set of special services held as a long. It is set through the telronex40gk
      // interface, the same way the constructor set its default of 0.
      get { return obj.bk(); }
      set {
        try {
          ((nsoftware.core.telronex40gk)obj).a(value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [Category("FedExRates")]
    [Browsable(true)]
    [Description("A timeout for the component.")]
    [DefaultValue(60)]
    public int Timeout {
      // Timeout starts at 60 from the constructor. Any check on the value is left to obj.b0.
      get { return obj.ei(); }
      set {
        try {
          obj.b0(value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    [DefaultValue("1.0")]
    [Description("The total weight of all the pieces in this shipment.")]
    [Browsable(true)]
    [Category("FedExRates")]
    public string TotalWeight {
      get { return obj.be(); }
      set {
        try {
          obj.ao(value);
        }
        catch(nsoftware.core.telronex40eh e) {
          throw new InShipFedexratesException(e);
        }
      }
    }

    /// <summary>
    /// Does the license step here if the constructor did not. The name "NodeID" is answered from
    /// telronex40v.a() without going to obj, and every other string is passed to obj.be.
    /// </summary>
    public string Config(string configurationString) {
      if(!rtk_pass) { nsoftware.core.telronex40g5.a(21, typeof(Fedexrates), rtk); rtk_pass = true; }
      if(configurationString == "NodeID") { return nsoftware.core.telronex40v.a(); }
      try {
        return obj.be(configurationString);
      }
      catch(nsoftware.core.telronex40eh e) {
        throw new InShipFedexratesException(e);
      }
    }

    /// <summary>
    /// Sends the rating request through obj.q(), using all the properties set beforehand. Errors
    /// come back as InShipFedexratesException.
    /// </summary>
    public void GetRates() {
      if(!rtk_pass) { nsoftware.core.telronex40g5.a(21, typeof(Fedexrates), rtk); rtk_pass = true; }
      try {
        obj.q();
      }
      catch(nsoftware.core.telronex40eh e) {
        throw new InShipFedexratesException(e);
      }
    }

    /// <summary>
    /// Calls obj.dh(), after the same license step the other public methods do.
    /// </summary>
    public void Reset() {
      if(!rtk_pass) { nsoftware.core.telronex40g5.a(21, typeof(Fedexrates), rtk); rtk_pass = true; }
      try {
        obj.dh();
      }
      catch(nsoftware.core.telronex40eh e) {
        throw new InShipFedexratesException(e);
      }
    }

    /// <summary>
    /// Static, so every instance hands the same object to LockContext and UnlockContext.
    /// </summary>
    private static readonly object licenseManagerLock = new object();
    /// <summary>
    /// Becomes true once a license step has run. Config, GetRates and Reset check it so that step
    /// runs at most once per instance.
    /// </summary>
    private bool rtk_pass = false;

    /// <summary>
    /// Holds the control set through InvokeThrough. When it is null, handlers run on the thread
    /// that raised the event.
    /// </summary>
    private Control invoker = null; 

    private static object GetHttpContextBase() { return null; }

    /// <summary>
    /// Returns what GetHttpContextBase returns, or null if that call throws.
    /// </summary>
    private static object GetHttpContext()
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

    /// <summary>
    /// Runtime key from the constructor or RuntimeLicense. It is also passed to telronex40g5.a when
    /// the license step is delayed.
    /// </summary>
    private String rtk;
    /// <summary>
    /// License returned by LicenseManager.Validate in the constructor, disposed in MyDispose.
    /// </summary>
    private System.ComponentModel.License lob;

    /// <summary>
    /// Each handler gets this component as sender and an event-args object whose fields were filled
    /// in before the call.
    /// </summary>
    public delegate void OnErrorHandler(object sender, FedexratesErrorEventArgs e);
    public delegate void OnNotificationHandler(object sender, FedexratesNotificationEventArgs e);
    public delegate void OnSSLServerAuthenticationHandler(object sender, FedexratesSSLServerAuthenticationEventArgs e);
    public delegate void OnSSLStatusHandler(object sender, FedexratesSSLStatusEventArgs e);

  }

}
