/*
 * Wraps an internal telronex40b3 engine in a designer-visible Component: properties and the
 * request methods forward to the engine, and the engine calls back through explicit telronex40e5
 * and telronex40bj members to raise this component's events. Construction applies the engine
 * defaults first and then the license checks, and the rtk and rtk_pass fields carry the runtime
 * key to the first request method call when the constructor did not settle it. Each callback fills
 * an args object and runs the handler, either directly or marshaled through the InvokeThrough
 * control. For Redirect, EvalEntity and SSLServerAuthentication, the handler's answer is copied
 * back into a one-slot array the engine reads. A handler exception is wrapped with code -1,
 * reported to OnError (except inside the Error callback itself) and handed back to the engine. A
 * telronex40eh thrown by the engine during a property set or method call reaches callers as
 * InShipShiprequestException.
 */
using System;
using System.ComponentModel;
using nsoftware.core;
using nsoftware.InShip;

namespace nsoftware.InShip {
  // **********************************************
  //  Event args classes for each of our events.
  // **********************************************

  public class ShiprequestCharactersEventArgs {
    /// <summary>
    /// Raw bytes as delivered; Text decodes them through telronex40f.a on every read, while TextB hands
    /// back this same array.
    /// </summary>
    internal byte[] _TextB;

    public string Text { get { return nsoftware.core.j2cs.telronex40f.a(_TextB); } }
    public byte[] TextB { get { return _TextB; } }
  }

  /// <summary>
  /// Holds one string that the Comment callback sets. The handler can only read it, so nothing
  /// flows back to the engine.
  /// </summary>
  public class ShiprequestCommentEventArgs {
    internal string _Text;

    public string Text { get { return _Text; } }
  }

  /// <summary>
  /// Filled by the Connected callback with the engine's status code and description. Both
  /// properties are read-only, so the handler cannot change what the engine sees.
  /// </summary>
  public class ShiprequestConnectedEventArgs {
    internal int _StatusCode;
    internal string _Description;

    public int StatusCode { get { return _StatusCode; } }
    public string Description { get { return _Description; } }
  }

  /// <summary>
  /// Filled by the ConnectionStatus callback. ConnectionEvent carries the engine's event string
  /// unchanged, alongside the same code/description pair the Connected and Disconnected args use.
  /// </summary>
  public class ShiprequestConnectionStatusEventArgs {
    internal string _ConnectionEvent;
    internal int _StatusCode;
    internal string _Description;

    public string ConnectionEvent { get { return _ConnectionEvent; } }
    public int StatusCode { get { return _StatusCode; } }
    public string Description { get { return _Description; } }
  }

  /// <summary>
  /// Filled by the Disconnected callback and shaped like the Connected args. Nothing is copied back
  /// after the handler returns.
  /// </summary>
  public class ShiprequestDisconnectedEventArgs {
    internal int _StatusCode;
    internal string _Description;

    public int StatusCode { get { return _StatusCode; } }
    public string Description { get { return _Description; } }
  }

  /// <summary>
  /// Has the same four fields as the StartElement args. The EndElement callback fills them, and
  /// isEmpty is passed through exactly as the engine reports it.
  /// </summary>
  public class ShiprequestEndElementEventArgs {
    internal string _Namespace;
    internal string _Element;
    internal string _QName;
    internal bool _IsEmpty;

    public string Namespace { get { return _Namespace; } }
    public string Element { get { return _Element; } }
    public string QName { get { return _QName; } }
    public bool IsEmpty { get { return _IsEmpty; } }
  }

  /// <summary>
  /// Holds only the prefix whose scope is ending. The URI is carried only by the StartPrefixMapping
  /// args.
  /// </summary>
  public class ShiprequestEndPrefixMappingEventArgs {
    internal string _Prefix;

    public string Prefix { get { return _Prefix; } }
  }

  /// <summary>
  /// Filled in two ways: by the Error callback with the engine's own code and description, and by
  /// the catch block of every other callback with the code and description read back from the
  /// telronex40eh wrapper built around a handler's exception.
  /// </summary>
  public class ShiprequestErrorEventArgs {
    internal int _ErrorCode;
    internal string _Description;

    public int ErrorCode { get { return _ErrorCode; } }
    public string Description { get { return _Description; } }
  }

  /// <summary>
  /// The EvalEntity callback seeds Value from value[0] before the handler runs and copies Value
  /// back afterwards. The handler's answer therefore travels through this object.
  /// </summary>
  public class ShiprequestEvalEntityEventArgs {
    internal string _Entity;
    internal string _Value;

    public string Entity { get { return _Entity; } }
    /// <summary>
    /// The only writable member here. Whatever the handler stores is written into the engine's
    /// value[0] once the handler finishes, even if it later threw.
    /// </summary>
    public string Value { get { return _Value; } set { _Value = value; } }
  }

  public class ShiprequestHeaderEventArgs {
    internal string _Field;
    internal string _Value;

    public string Field { get { return _Field; } }
    public string Value { get { return _Value; } }
  }

  public class ShiprequestIgnorableWhitespaceEventArgs {
    internal string _Text;

    public string Text { get { return _Text; } }
  }

  public class ShiprequestMetaEventArgs {
    internal string _Text;

    public string Text { get { return _Text; } }
  }

  public class ShiprequestPIEventArgs {
    internal string _Text;

    public string Text { get { return _Text; } }
  }

  /// <summary>
  /// Location is read-only. Accept starts as the engine's accept[0] and is copied back after the
  /// handler, so the handler's decision reaches the engine.
  /// </summary>
  public class ShiprequestRedirectEventArgs {
    internal string _Location;
    internal bool _Accept;

    public string Location { get { return _Location; } }
    /// <summary>
    /// Writable so the handler can flip the engine's choice. For example, the engine passes false,
    /// the handler sets true, and accept[0] becomes true.
    /// </summary>
    public bool Accept { get { return _Accept; } set { _Accept = value; } }
  }

  /// <summary>
  /// Carries the server certificate bytes as the engine passed them, plus subject, issuer and
  /// status strings. Accept is copied back into the engine's accept[0] after the handler returns.
  /// </summary>
  public class ShiprequestSSLServerAuthenticationEventArgs {
    internal byte[] _CertEncodedB;
    internal string _CertSubject;
    internal string _CertIssuer;
    internal string _Status;
    internal bool _Accept;

    /// <summary>
    /// Decodes _CertEncodedB with telronex40f.a on every read, so each access converts the bytes
    /// again. CertEncodedB returns the stored array itself.
    /// </summary>
    public string CertEncoded { get { return nsoftware.core.j2cs.telronex40f.a(_CertEncodedB); } }
    public string CertSubject { get { return _CertSubject; } }
    public string CertIssuer { get { return _CertIssuer; } }
    public string Status { get { return _Status; } }
    /// <summary>
    /// The handler sets this to give its verdict. The SSLServerAuthentication callback writes it
    /// into accept[0] after the handler completes or throws.
    /// </summary>
    public bool Accept { get { return _Accept; } set { _Accept = value; } }
    public byte[] CertEncodedB { get { return _CertEncodedB; } }
  }

  public class ShiprequestSSLStatusEventArgs {
    internal string _Message;

    public string Message { get { return _Message; } }
  }

  /// <summary>
  /// Every cookie attribute is passed through from the engine as given and is read-only. Secure
  /// arrives as a bool, not as text.
  /// </summary>
  public class ShiprequestSetCookieEventArgs {
    internal string _Name;
    internal string _Value;
    internal string _Expires;
    internal string _Domain;
    internal string _Path;
    internal bool _Secure;

    public string Name { get { return _Name; } }
    public string Value { get { return _Value; } }
    public string Expires { get { return _Expires; } }
    public string Domain { get { return _Domain; } }
    public string Path { get { return _Path; } }
    public bool Secure { get { return _Secure; } }
  }

  /// <summary>
  /// Pairs a section identifier with its text. Both come straight from the SpecialSection
  /// callback's arguments.
  /// </summary>
  public class ShiprequestSpecialSectionEventArgs {
    internal string _SectionId;
    internal string _Text;

    public string SectionId { get { return _SectionId; } }
    public string Text { get { return _Text; } }
  }

  /// <summary>
  /// Filled by the StartElement callback. Its layout is identical to the EndElement args, so
  /// handlers can share code across the two.
  /// </summary>
  public class ShiprequestStartElementEventArgs {
    internal string _Namespace;
    internal string _Element;
    internal string _QName;
    internal bool _IsEmpty;

    public string Namespace { get { return _Namespace; } }
    public string Element { get { return _Element; } }
    public string QName { get { return _QName; } }
    public bool IsEmpty { get { return _IsEmpty; } }
  }

  public class ShiprequestStartPrefixMappingEventArgs {
    internal string _Prefix;
    internal string _URI;

    public string Prefix { get { return _Prefix; } }
    public string URI { get { return _URI; } }
  }

  /// <summary>
  /// Carries the engine's HTTP version string, status code and description for the Status callback.
  /// None of them is copied back.
  /// </summary>
  public class ShiprequestStatusEventArgs {
    internal string _HTTPVersion;
    internal int _StatusCode;
    internal string _Description;

    public string HTTPVersion { get { return _HTTPVersion; } }
    public int StatusCode { get { return _StatusCode; } }
    public string Description { get { return _Description; } }
  }

  // **************************************
  //  Main class. Inherits Component.
  // **************************************

  [LicenseProvider(typeof(ShiprequestExtraValues))]
  [DefaultEvent("OnStatus")]
  public class Shiprequest : System.ComponentModel.Component, telronex40e5 {
    // Delegates for our many events.

    public delegate void OnCharactersHandler(object sender, ShiprequestCharactersEventArgs e);
    public delegate void OnCommentHandler(object sender, ShiprequestCommentEventArgs e);
    public delegate void OnConnectedHandler(object sender, ShiprequestConnectedEventArgs e);
    public delegate void OnConnectionStatusHandler(object sender, ShiprequestConnectionStatusEventArgs e);
    public delegate void OnDisconnectedHandler(object sender, ShiprequestDisconnectedEventArgs e);
    public delegate void OnEndElementHandler(object sender, ShiprequestEndElementEventArgs e);
    public delegate void OnEndPrefixMappingHandler(object sender, ShiprequestEndPrefixMappingEventArgs e);
    public delegate void OnErrorHandler(object sender, ShiprequestErrorEventArgs e);
    public delegate void OnEvalEntityHandler(object sender, ShiprequestEvalEntityEventArgs e);
    public delegate void OnHeaderHandler(object sender, ShiprequestHeaderEventArgs e);
    public delegate void OnIgnorableWhitespaceHandler(object sender, ShiprequestIgnorableWhitespaceEventArgs e);
    public delegate void OnMetaHandler(object sender, ShiprequestMetaEventArgs e);
    public delegate void OnPIHandler(object sender, ShiprequestPIEventArgs e);
    public delegate void OnRedirectHandler(object sender, ShiprequestRedirectEventArgs e);
    public delegate void OnSSLServerAuthenticationHandler(object sender, ShiprequestSSLServerAuthenticationEventArgs e);
    public delegate void OnSSLStatusHandler(object sender, ShiprequestSSLStatusEventArgs e);
    public delegate void OnSetCookieHandler(object sender, ShiprequestSetCookieEventArgs e);
    public delegate void OnSpecialSectionHandler(object sender, ShiprequestSpecialSectionEventArgs e);
    public delegate void OnStartElementHandler(object sender, ShiprequestStartElementEventArgs e);
    public delegate void OnStartPrefixMappingHandler(object sender, ShiprequestStartPrefixMappingEventArgs e);
    public delegate void OnStatusHandler(object sender, ShiprequestStatusEventArgs e);

    /// <summary>
    /// Every property and method forwards to this object, and it raises this component's events
    /// back through the telronex40e5 members below.
    /// </summary>
    internal telronex40b3 obj;
    /// <summary>
    /// Runtime key. It is set from the constructor's key argument or the RuntimeLicense setter,
    /// filled lazily by the RuntimeLicense getter, and passed to telronex40g5.a by the first
    /// request method call while rtk_pass is still false.
    /// </summary>
    private String rtk;

    static private object GetHttpContextBase() {
      return null;
    }


    /// <summary>
    /// Returns whatever GetHttpContextBase yields and turns any exception into null, so this probe
    /// cannot make the constructor throw.
    /// </summary>
    static private object GetHttpContext() {
      try {
        return GetHttpContextBase();
      }
      catch {
        return null;
      }
    }

    /// <summary>
    /// False until a license step has run for this instance. The trusted-environment and
    /// explicit-key constructor branches set it to true, and so does the first request method call;
    /// after that the request methods skip the telronex40g5.a call.
    /// </summary>
    private bool rtk_pass = false;
    /// <summary>
    /// Chains to the full constructor with no container and no key, so licensing falls through to
    /// the LicenseManager branches.
    /// </summary>
    public Shiprequest() : this((IContainer)null, (string)null) {
    }

    /// <summary>
    /// Supplying a key here takes the explicit-key branch of the full constructor, which sets
    /// rtk_pass immediately.
    /// </summary>
    public Shiprequest(string rtk) : this((IContainer)null, rtk) {
    }

    /// <summary>
    /// Used when the designer hosts the component. The container gets this instance added before
    /// the engine is built.
    /// </summary>
    public Shiprequest(IContainer container) : this(container, (string)null) {
    }

    /// <summary>
    /// Applies the defaults first, then runs the license checks: an telronex40i0.a() pass, then an
    /// explicit key, then LicenseManager.
    /// </summary>
    public Shiprequest(IContainer container, string rtk) {
      // Registering with the container first means the container will call Dispose on this
      // component later, which reaches MyDispose.
      if (container != null)
        container.Add(this);
      // The defaults run in order inside one try. If any call throws telronex40eh, the calls after
      // it are skipped silently, and construction still continues to the license checks.
      try {
        // The engine receives this component twice, once for each of its two parameters, and later
        // calls the telronex40e5 and telronex40bj members implemented below.
        obj = new telronex40b3(this, this);
        // The same call the BuildDOM setter makes, so BuildDOM starts as true, which matches its
        // DefaultValue attribute.
        obj.c(true);
        // The same call the FollowRedirects setter makes, with the enum's underlying value 0.
        obj.aq(0);
        // The same call the LocalFile setter makes, so LocalFile starts empty.
        obj.a5("");
        // The same call the Timeout setter makes, so Timeout starts at 60, matching
        // DefaultValue(60).
        obj.b0(60);
        // The same call the TransferredDataLimit setter makes, so the limit starts at 0L, matching
        // its DefaultValue.
        obj.b(0L);
        // The same call the Validate setter makes, so Validate starts true.
        obj.a(true);
        // The same call the XErrorPath setter makes, starting it empty.
        obj.e("");
        // The same call the XPath setter makes, starting it empty.
        obj.d("");
      } catch(telronex40eh) {

      }
      // When telronex40i0.a() reports true, no key is used and no License object is kept. lob
      // stays null, and MyDispose then only disposes the engine.
      if (telronex40i0.a()) {
        rtk_pass = true;
        return;
      }
      // An explicit key is stored in rtk and checked right away through telronex40g5.a with the
      // same arguments the request methods use, so those methods never repeat the check.
      if (rtk != null) {
        this.rtk = rtk;
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
        return;
      }
      // Runs only when an HTTP context object is found and LicenseManager reports runtime usage.
      // In that case validation happens under a temporary license context and its result is
      // discarded; otherwise the else branch keeps the License.
      if (GetHttpContext() != null && System.ComponentModel.LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
        // Locking on the LicenseManager type keeps other code that uses the same lock from
        // swapping the context while it is replaced here.
        lock (typeof(LicenseManager)) {
          LicenseContext prevContext = LicenseManager.CurrentContext;
          try {
            // Installs a telronex40ei context for this one Validate call. prevContext holds the
            // previous context so the finally block can put it back.
            LicenseManager.CurrentContext = new telronex40ei();
            // Locks the context with licenseManagerLock so that other code cannot change
            // CurrentContext while Validate runs.
            LicenseManager.LockContext(licenseManagerLock); 
            // Any exception from this Validate, including a failed license check, is swallowed by
            // the empty catch, and rtk_pass stays false.
            LicenseManager.Validate(typeof(Shiprequest), this); 
          } catch (Exception) {
          } finally {
            // The unlock must come before the restore: LicenseManager refuses to set
            // CurrentContext while the context is locked. It also needs the same key object used
            // to lock.
            LicenseManager.UnlockContext(licenseManagerLock); 
            // Puts back the context that was current before the swap, even when Validate threw.
            LicenseManager.CurrentContext = prevContext;
          } 
        }
      }
      else { 
        // LicenseManager.Validate throws LicenseException when no valid license is found, which
        // makes the constructor throw. On success, the returned License is kept so MyDispose can
        // release it.
        this.lob = LicenseManager.Validate(typeof(Shiprequest), this);
      } 
    }

    /// <summary>
    /// Static so every instance locks and unlocks the LicenseManager context with the same key.
    /// UnlockContext accepts only the object that was passed to LockContext.
    /// </summary>
    private static readonly object licenseManagerLock = new object(); 

    /// <summary>
    /// Set only by the else branch of the constructor's license checks. It is disposed and cleared
    /// in MyDispose.
    /// </summary>
    private System.ComponentModel.License lob; 

    /// <summary>
    /// Sets lob to null after disposing it, so a second call skips it. The engine is disposed
    /// whenever obj is non-null.
    /// </summary>
    private void MyDispose() {
      if (lob != null) { 
        lob.Dispose(); 
        lob = null; 
      } 
      if (obj != null)
        obj.Dispose();
    }

    /// <summary>
    /// The getter returns the stored key when it is non-empty. Otherwise it asks telronex40g5.a for
    /// one and caches the answer in rtk. The setter ignores null and empty values, and the special
    /// value "-" clears the key.
    /// </summary>
    [Browsable(false)]
    [Category("ShipRequest")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content)]
    [DefaultValue("")]
    [Description("Runtime license key (derived automatically from the development license).")]
    public String RuntimeLicense { 
      get {
        if (rtk != null && rtk.Length > 0)
          return rtk;
        try {
          int opts = 0;
          // Any exception is swallowed, so rtk keeps its earlier value (null or empty) and the
          // getter falls back to returning "".
          rtk = telronex40g5.a(50, typeof(Shiprequest), ref opts);

        } catch (Exception) {
        }
        // Guarantees a non-null result: callers get "" rather than null when no key could be
        // obtained.
        if (rtk == null)
          return "";
        return rtk;
      }
      // Traced cases: "abc" stores "abc"; "" or null leaves rtk unchanged; "-" first stores "-"
      // because it is non-empty, and the next test then replaces it with null. Setting a key here
      // does not reset rtk_pass.
      set {
        if (value != null && value.Length > 0)
          rtk = value;
        // Runs after the first test, so "-" ends as null. The next getter call will then try
        // telronex40g5.a again.
        if (value == "-")
          rtk = null;
      }
    }
    /// <summary>
    /// Dispose releases any resources used by this component. Currently all the real work is actually done in MyDispose, but this must remain for the IDispose interface.
    /// </summary>
    protected override void Dispose(bool disposing) {
      // MyDispose runs inside try so that base.Dispose in finally still runs, and the component
      // still leaves its container, even if the engine or License throws while being disposed.
      try {
        MyDispose();
      } finally {
        base.Dispose(disposing);
      }
    }

    /// <summary>
    /// The getter returns a fixed string. The setter is empty, so designer or code assignments are
    /// accepted and discarded.
    /// </summary>
    [ParenthesizePropertyName(true)]
    [Editor(typeof(AboutShiprequestTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    [Description("Information about the component. Click to visit the product web page.")]
    [DefaultValue("Shipping Integrator V4 - www.vendor.example")]
    public string About {
      get {
        return "Shipping Integrator V4 [Build 4335]";
      }
      set {}
    }

    [Description("Fired for plain text segments of the input stream.")]
    public event OnCharactersHandler OnCharacters;

    [Description("Fired when a comment section is encountered.")]
    public event OnCommentHandler OnComment;

    [Description("Fired immediately after a connection completes (or fails).")]
    public event OnConnectedHandler OnConnected;

    [Description("Fired to indicate changes in connection state.")]
    public event OnConnectionStatusHandler OnConnectionStatus;

    [Description("Fired when a connection is closed.")]
    public event OnDisconnectedHandler OnDisconnected;

    [Description("Fired when an end-element tag is encountered.")]
    public event OnEndElementHandler OnEndElement;

    [Description("Fired when leaving the scope of a namespace declaration.")]
    public event OnEndPrefixMappingHandler OnEndPrefixMapping;

    [Description("Information about errors during data delivery.")]
    public event OnErrorHandler OnError;

    [Description("Fired every time an entity needs to be evaluated.")]
    public event OnEvalEntityHandler OnEvalEntity;

    [Description("Fired every time a header line comes in.")]
    public event OnHeaderHandler OnHeader;

    [Description("Fired when a section of ignorable whitespace is encountered.")]
    public event OnIgnorableWhitespaceHandler OnIgnorableWhitespace;

    [Description("Fired when a meta section is encountered.")]
    public event OnMetaHandler OnMeta;

    [Description("Fired when a processing instruction section is encountered.")]
    public event OnPIHandler OnPI;

    [Description("Fired when a redirection is received from the server.")]
    public event OnRedirectHandler OnRedirect;

    [Description("Fired after the server presents its certificate to the client.")]
    public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;

    [Description("Shows the progress of the secure connection.")]
    public event OnSSLStatusHandler OnSSLStatus;

    [Description("Fired for every cookie set by the server.")]
    public event OnSetCookieHandler OnSetCookie;

    [Description("Fired when a special section is encountered.")]
    public event OnSpecialSectionHandler OnSpecialSection;

    [Description("Fired when a begin-element tag is encountered in the document.")]
    public event OnStartElementHandler OnStartElement;

    [Description("Fired when entering the scope of a namespace declaration.")]
    public event OnStartPrefixMappingHandler OnStartPrefixMapping;

    [Description("Fired when the HTTP status line is received from the server.")]
    public event OnStatusHandler OnStatus;
    
    /// <summary>
    /// Null by default, which makes every callback run its handler on the engine's calling thread.
    /// </summary>
    private System.Windows.Forms.Control invoker;

    [DefaultValue(null)]
    [Browsable(true)]
    [Description("If set to a valid Control, all event calls are synchronized through it.")]
    public System.Windows.Forms.Control InvokeThrough {
      get {
        return invoker;
      }

      // Stored as given with no checks. A control that has no handle yet will only matter once a
      // callback tests InvokeRequired on it.
      set {
        invoker = value;
      }
    }

    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    [Description("Gets or sets an object that can be used to synchronize access to this component.")]
    [Browsable(false)]
    public object SyncRoot {
      // The getter comes from the engine's et(). The setter goes through the telronex40i0 view of
      // the engine rather than telronex40b3's own members.
      get {
        return obj.et();
      }
      set {
        ((telronex40i0)obj).f(value);
      }
    }

/// <summary>
/// Characters callback. It hands the engine's byte array to the args without copying, so the
/// handler sees the very array the engine passed. Every callback below follows this pattern: do
/// nothing without a handler, build the args, run the handler, and on any exception report and hand
/// back a wrapped error.
/// </summary>
void telronex40e5.a(byte[] text) { //Characters
  if (OnCharacters != null) {
    ShiprequestCharactersEventArgs e = new ShiprequestCharactersEventArgs();
    e._TextB = text;
    try {
      // Marshals only when InvokeThrough holds a control and the current thread is not that
      // control's thread. With no control, or when already on the control's thread, the handler
      // runs directly on the engine's thread.
      if (invoker != null && invoker.InvokeRequired) {
        // lock(this) makes marshaled events from different threads on this component go through
        // one BeginInvoke/poll/EndInvoke cycle at a time.
        lock(this) {
          // BeginInvoke queues the handler on the control's thread and returns at once. The args
          // object is shared, so changes the handler makes are visible here afterwards.
          IAsyncResult iar = invoker.BeginInvoke(OnCharacters, new object[] {this, e});
          // Polls the async result, calling telronex40h3.a with 10 between checks, instead of blocking
          // on EndInvoke.
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          // EndInvoke rethrows any exception the handler raised on the control's thread, so it
          // reaches the catch below just as a direct call's exception would.
          invoker.EndInvoke(iar);
        }
      }
      else
        OnCharacters(this, e);
    }
    catch(Exception ex) {
      // Wraps the handler's exception with code -1 and a prefixed message. For example, a handler
      // throwing "Bad input" yields "External application error: Bad input".
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      // OnError is raised directly on the current thread, not through InvokeThrough, and only when
      // a handler is attached. The wrapped error is then passed to the engine through its
      // telronex40i0 view either way.
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// Comment callback. It passes the engine's text string through unchanged, and dispatch and error
/// routing match the Characters callback.
/// </summary>
void telronex40e5.e(string text) { //Comment
  if (OnComment != null) {
    ShiprequestCommentEventArgs e = new ShiprequestCommentEventArgs();
    e._Text = text;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnComment, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnComment(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// Connected callback. It copies the status code and description into fresh args for each call, so
/// a handler that keeps the args object still sees this call's values later.
/// </summary>
void telronex40e5.d(int statusCode, string description) { //Connected
  if (OnConnected != null) {
    ShiprequestConnectedEventArgs e = new ShiprequestConnectedEventArgs();
    e._StatusCode = statusCode;
    e._Description = description;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnConnected, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnConnected(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// ConnectionStatus callback. Its three arguments go into the args in the order the engine passed
/// them, and nothing is copied back.
/// </summary>
void telronex40e5.a(String connectionEvent, int statusCode, string description) { //ConnectionStatus
  if (OnConnectionStatus != null) {
    ShiprequestConnectionStatusEventArgs e = new ShiprequestConnectionStatusEventArgs();
    e._ConnectionEvent = connectionEvent;
    e._StatusCode = statusCode;
    e._Description = description;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnConnectionStatus, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnConnectionStatus(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// Disconnected callback. It has the same shape as Connected: status code and description in,
/// nothing returned to the engine.
/// </summary>
void telronex40e5.e(int statusCode, string description) { //Disconnected
  if (OnDisconnected != null) {
    ShiprequestDisconnectedEventArgs e = new ShiprequestDisconnectedEventArgs();
    e._StatusCode = statusCode;
    e._Description = description;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnDisconnected, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnDisconnected(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// EndElement callback. The namespace, local name, qualified name and isEmpty flag are forwarded
/// unchanged to the OnEndElement handler.
/// </summary>
void telronex40e5.a(string nameSpace, string element, string QName, bool isEmpty) { //EndElement
  if (OnEndElement != null) {
    ShiprequestEndElementEventArgs e = new ShiprequestEndElementEventArgs();
    e._Namespace = nameSpace;
    e._Element = element;
    e._QName = QName;
    e._IsEmpty = isEmpty;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnEndElement, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnEndElement(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// EndPrefixMapping callback. It forwards only the prefix, and handler errors follow the same route
/// as in the other callbacks.
/// </summary>
void telronex40e5.f(string prefix) { //EndPrefixMapping
  if (OnEndPrefixMapping != null) {
    ShiprequestEndPrefixMappingEventArgs e = new ShiprequestEndPrefixMappingEventArgs();
    e._Prefix = prefix;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnEndPrefixMapping, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnEndPrefixMapping(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// Error callback. If the OnError handler itself throws, the wrapped exception goes straight to the
/// engine without raising OnError again, so a failing error handler cannot re-enter itself.
/// </summary>
void telronex40e5.f(int errorCode, string description) { //Error
  ShiprequestErrorEventArgs e;

  // With no OnError handler attached, the call returns without any action, and unlike the catch
  // path, nothing is passed back to the engine.
  if (OnError != null) {
    e = new ShiprequestErrorEventArgs();
    e._ErrorCode = errorCode;
    e._Description = description;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnError, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnError(this, e);
    }
    catch(Exception ex) {
      // Uses the same -1 code and message prefix as the other callbacks, but the wrapper is only
      // handed to the engine, never reported through OnError.
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// EvalEntity callback. value is a one-slot array used as an in/out parameter: its current content
/// seeds the args, the handler may replace it through the Value setter, and the final Value is
/// written back.
/// </summary>
void telronex40e5.a(string entity, string[] value) { //EvalEntity
  if (OnEvalEntity != null) {
    ShiprequestEvalEntityEventArgs e = new ShiprequestEvalEntityEventArgs();
    e._Entity = entity;
    // Reads value[0], so the engine must pass an array with at least one element. An empty array
    // would throw IndexOutOfRangeException before any handler runs.
    e._Value = value[0];
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnEvalEntity, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnEvalEntity(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
    // Sits after the try/catch, so the write-back happens even when the handler threw. Example:
    // value[0] arrives as "a", the handler sets Value to "b", and value[0] becomes "b". With no
    // handler attached, value[0] is left untouched.
    value[0] = e._Value;
  }
}


/// <summary>
/// Header callback. It forwards one field name and its value per call, and nothing flows back to
/// the engine.
/// </summary>
void telronex40e5.a(string field, string value) { //Header
  if (OnHeader != null) {
    ShiprequestHeaderEventArgs e = new ShiprequestHeaderEventArgs();
    e._Field = field;
    e._Value = value;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnHeader, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnHeader(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// IgnorableWhitespace callback. The text is forwarded as a string without change, and dispatch
/// matches the Characters callback.
/// </summary>
void telronex40e5.g(string text) { //IgnorableWhitespace
  if (OnIgnorableWhitespace != null) {
    ShiprequestIgnorableWhitespaceEventArgs e = new ShiprequestIgnorableWhitespaceEventArgs();
    e._Text = text;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnIgnorableWhitespace, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnIgnorableWhitespace(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// Meta callback. It has the same single-string shape as Comment and PI, each raising its own
/// event.
/// </summary>
void telronex40e5.h(string text) { //Meta
  if (OnMeta != null) {
    ShiprequestMetaEventArgs e = new ShiprequestMetaEventArgs();
    e._Text = text;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnMeta, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnMeta(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// PI callback. It hands the engine's text to OnPI, and handler exceptions are reported and passed
/// back as in the others.
/// </summary>
void telronex40e5.i(string text) { //PI
  if (OnPI != null) {
    ShiprequestPIEventArgs e = new ShiprequestPIEventArgs();
    e._Text = text;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnPI, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnPI(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// Redirect callback. accept is a one-slot in/out array: the engine's current choice seeds Accept,
/// and the handler's final Accept is written back.
/// </summary>
void telronex40e5.a(string location, bool[] accept) { //Redirect
  if (OnRedirect != null) {
    ShiprequestRedirectEventArgs e = new ShiprequestRedirectEventArgs();
    e._Location = location;
    // Requires accept to have at least one element. The seeded value is what the handler sees as
    // the engine's proposed choice.
    e._Accept = accept[0];
    try {
      if ((invoker != null
        && invoker.InvokeRequired)) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnRedirect, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnRedirect(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
    // Runs after the try/catch, so a handler that set Accept and then threw still has its choice
    // written back. Without a handler, accept[0] keeps the engine's own value.
    accept[0] = e._Accept;
  }
}


/// <summary>
/// SetCookie callback. It forwards all six cookie attributes unchanged, and nothing is copied back.
/// </summary>
void telronex40e5.a(string name, string value, string expires, string domain, string path, bool secure) { //SetCookie
  if (OnSetCookie != null) {
    ShiprequestSetCookieEventArgs e = new ShiprequestSetCookieEventArgs();
    e._Name = name;
    e._Value = value;
    e._Expires = expires;
    e._Domain = domain;
    e._Path = path;
    e._Secure = secure;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnSetCookie, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnSetCookie(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// SpecialSection callback. It forwards the section identifier and text together in one args
/// object.
/// </summary>
void telronex40e5.b(string sectionId, string text) { //SpecialSection
  if (OnSpecialSection != null) {
    ShiprequestSpecialSectionEventArgs e = new ShiprequestSpecialSectionEventArgs();
    e._SectionId = sectionId;
    e._Text = text;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnSpecialSection, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnSpecialSection(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// Implements a telronex40bj member, not a telronex40e5 one. It stores the certificate bytes
/// without copying, and it seeds Accept from accept[0] and writes the handler's final Accept back.
/// </summary>
void telronex40bj.b3(byte[] certEncoded, String certSubject, String certIssuer, String status, bool[] accept) { //SSLServerAuthentication
  if (OnSSLServerAuthentication != null) {
    ShiprequestSSLServerAuthenticationEventArgs e = new ShiprequestSSLServerAuthenticationEventArgs();
    e._CertEncodedB = certEncoded;
    e._CertSubject = certSubject;
    e._CertIssuer = certIssuer;
    e._Status = status;
    e._Accept = accept[0];
    try {
      if ((invoker != null
        && invoker.InvokeRequired)) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnSSLServerAuthentication, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnSSLServerAuthentication(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
    // Placed after the try/catch, so the handler's Accept reaches the engine even when the handler
    // threw. With no handler attached, accept[0] is unchanged.
    accept[0] = e._Accept;
  }
}


/// <summary>
/// SSLStatus callback, also a telronex40bj member. It forwards the engine's message string, and
/// nothing is copied back.
/// </summary>
void telronex40bj.b2(string message) { //SSLStatus
  if (OnSSLStatus != null) {
    ShiprequestSSLStatusEventArgs e = new ShiprequestSSLStatusEventArgs();
    e._Message = message;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnSSLStatus, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnSSLStatus(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// StartElement callback. Its arguments mirror the EndElement callback's exactly, and it raises
/// OnStartElement with them.
/// </summary>
void telronex40e5.b(string nameSpace, string element, string QName, bool isEmpty) { //StartElement
  if (OnStartElement != null) {
    ShiprequestStartElementEventArgs e = new ShiprequestStartElementEventArgs();
    e._Namespace = nameSpace;
    e._Element = element;
    e._QName = QName;
    e._IsEmpty = isEmpty;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnStartElement, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnStartElement(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// StartPrefixMapping callback. It forwards both the prefix and its URI, unlike EndPrefixMapping,
/// which carries only the prefix.
/// </summary>
void telronex40e5.c(string prefix, string URI) { //StartPrefixMapping
  if (OnStartPrefixMapping != null) {
    ShiprequestStartPrefixMappingEventArgs e = new ShiprequestStartPrefixMappingEventArgs();
    e._Prefix = prefix;
    e._URI = URI;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnStartPrefixMapping, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnStartPrefixMapping(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}


/// <summary>
/// Status callback. It forwards the HTTP version string, numeric status code and description as the
/// engine reports them.
/// </summary>
void telronex40e5.b(string HTTPVersion, int statusCode, string description) { //Status
  if (OnStatus != null) {
    ShiprequestStatusEventArgs e = new ShiprequestStatusEventArgs();
    e._HTTPVersion = HTTPVersion;
    e._StatusCode = statusCode;
    e._Description = description;
    try {
      if (invoker != null && invoker.InvokeRequired) {
        lock(this) {
          IAsyncResult iar = invoker.BeginInvoke(OnStatus, new object[] {this, e});
          while(!iar.IsCompleted)
            telronex40h3.a(this, 10);
          invoker.EndInvoke(iar);
        }
      }
      else
        OnStatus(this, e);
    }
    catch(Exception ex) {
      telronex40eh eh = new telronex40eh(ex, -1, "External application error: " + ex.Message);
      if (OnError != null) {
        ShiprequestErrorEventArgs ee = new ShiprequestErrorEventArgs();
        ee._ErrorCode = eh.a();
        ee._Description = eh.b();
        OnError(this, ee);
      }
      ((telronex40i0)obj).d(eh);
    }
  }
}



    // **********************************************
    //  Design time properties
    // **********************************************

    [Description("A set of properties related to firewall access.")]
    [Browsable(true)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content)]
    [Category("ShipRequest")]
    public Firewall Firewall {
      // Wraps the engine's d7() object in a new Firewall on every read, so two reads give two
      // distinct wrapper objects. The result is null when the engine returns none.
      get {
        telronex40ga fwx = obj.d7();
        return fwx != null ? new Firewall(fwx) : null;
      }

      // Unwraps the given Firewall before passing it to the engine, and null passes null. A
      // telronex40eh from the engine becomes InShipShiprequestException, the same conversion the
      // setters and methods below use.
      set {
        try {
          ((telronex40g6)obj).a(value != null ? value.Unwrap() : null);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    /// <summary>
    /// The designer finds this through the ShouldSerialize naming convention. The firewall settings
    /// are written out only when the getter yields a wrapper, which costs one engine read.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeFirewall() {
      return !(this.Firewall == null);
    }
    [Description("A collection of namespaces in the current stack.")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Visible)]
    [Category("ShipRequest")]
    [Browsable(false)]
    public XMLNamespaceList Namespaces {
      // Builds a new list wrapper over the engine's j() on each read, passing true as the second
      // argument.
      get {
        return new XMLNamespaceList(obj.j(), true);
      }
    }

    [Description("Parameters to be sent in the request.")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content)]
    [Browsable(false)]
    [Category("ShipRequest")]
    public ShipParamList Parameters {
      // Builds a new wrapper over the engine's d() on each read. Unlike Namespaces, ParsedHeaders,
      // XAttributes and XChildren, which pass true, this one passes false.
      get {
        return new ShipParamList(obj.d(), false);
      }
    }

    [Description("Collection of headers returned from the last request.")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Visible)]
    [Browsable(false)]
    [Category("ShipRequest")]
    public HeaderList ParsedHeaders {
      // Builds a new list wrapper over the engine's ch() on each read. Holding on to an old
      // wrapper does not give a later read's result.
      get {
        return new HeaderList(obj.ch(), true);
      }
    }

    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content)]
    [Description("A set of properties related to proxy access.")]
    [Category("ShipRequest")]
    [Browsable(true)]
    public Proxy Proxy {
      // Wraps the engine's c5() in a new Proxy on each read, and returns null when the engine has
      // none.
      get {
        telronex40ea pr = obj.c5();
        return pr != null ? new Proxy(pr) : null;
      }

      // Calls the engine's a overload directly on telronex40b3, without the telronex40g6 cast the
      // Firewall and SSLAcceptServerCert setters use.
      set {
        try {
          obj.a(value != null ? value.Unwrap() : null);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    /// <summary>
    /// Writes the proxy settings only when the getter returns a non-null wrapper.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeProxy() {
      return !(this.Proxy == null);
    }
    [Browsable(true)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content)]
    [Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    [Category("ShipRequest")]
    [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
    public Certificate SSLAcceptServerCert {
      // Wraps the engine's d4() in a new Certificate on each read, and returns null when none is
      // set.
      get {
        telronex40a5 cr = obj.d4();
        return cr != null ? new Certificate(cr) : null;
      }

      // Uses the same cast and method name as the Firewall setter. C# overload resolution picks
      // the engine method from the static type that Certificate.Unwrap returns.
      set {
        try {
          ((telronex40g6)obj).a(value != null ? value.Unwrap() : null);
        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    /// <summary>
    /// Serializes the accepted certificate only when one is set.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLAcceptServerCert() {
      return !(SSLAcceptServerCert == null);
    }
    [Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
    [Description("The certificate to be used during SSL negotiation.")]
    [Browsable(true)]
    [Category("ShipRequest")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content)]
    public Certificate SSLCert {
      // Reads through the engine's bp() and writes through bq(), a different pair from the
      // accepted-certificate property.
      get {
        telronex40a5 cr = obj.bp();
        return cr != null ? new Certificate(cr) : null;
      }

      set {
        try {
          obj.bq(value != null ? value.Unwrap() : null);
        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    /// <summary>
    /// Serializes the client certificate only when the getter returns one.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLCert() {
      return !(SSLCert == null);
    }
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content)]
    [ReadOnly(true)]
    [Description("The server certificate for the last established connection.")]
    [Browsable(true)]
    [Category("ShipRequest")]
    public Certificate SSLServerCert {
      // Read-only. Each read wraps the engine's df() result in a new Certificate, or returns null.
      get {
        telronex40a5 cr = obj.df();
        return cr != null ? new Certificate(cr) : null;
      }
    }

    /// <summary>
    /// Returns false so the designer never writes this property out. It has no setter, so there
    /// would be nothing to assign it back to.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    private bool ShouldSerializeSSLServerCert() {
      return false;
    }
    [Browsable(false)]
    [Description("A collection of attributes of the current element.")]
    [Category("ShipRequest")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Visible)]
    public XMLAttributeList XAttributes {
      // Builds a new list wrapper over the engine's q() on each read.
      get {
        return new XMLAttributeList(obj.q(), true);
      }
    }

    [Category("ShipRequest")]
    [Description("Collection of child elements of the current element.")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Visible)]
    [Browsable(false)]
    public XMLElementList XChildren {
      // Builds a new list wrapper over the engine's f() on each read.
      get {
        return new XMLElementList(obj.f(), true);
      }
    }

    [Browsable(true)]
    [Category("ShipRequest")]
    [Description("When True, an internal object model of the XML document is created.")]
    [DefaultValue(true)]
    public bool BuildDOM {
      // Uses the same engine call the constructor makes with true, so a fresh component reports
      // true here.
      get {
        return obj.p();
      }
      set {
        try {
          obj.c(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [DefaultValue(false)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Browsable(false)]
    [Description("Shows whether the component is connected.")]
    [Category("ShipRequest")]
    public bool Connected {
      // Reads from the engine's d3(). Assigning goes to the engine's o(value), and an engine error
      // surfaces as InShipShiprequestException.
      get {
        return obj.d3();
      }
      set {
        try {
          obj.o(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Browsable(false)]
    [Category("ShipRequest")]
    [Description("Content type for posts and puts.")]
    [DefaultValue("")]
    public string ContentType {
      // Reads and writes the engine's content type string as given, with no local checks.
      get {
        return obj.cf();
      }
      set {
        try {
          obj.@as(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Description("Determines what happens when the server issues a redirect.")]
    [Browsable(true)]
    [DefaultValue(ShiprequestFollowRedirects.frNever)]
    [Category("ShipRequest")]
    public ShiprequestFollowRedirects FollowRedirects {
      // Casts the engine's int to the enum. An int with no named member still converts without
      // error and shows as a bare number.
      get {
        return (ShiprequestFollowRedirects)obj.ce();
      }
      // Passes the enum's underlying int. The constructor's aq(0) is this same call, so a fresh
      // component holds the member whose value is 0.
      set {
        try {
          obj.aq((int)value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Browsable(false)]
    [Description("The HTTP method used for the request.")]
    [DefaultValue("")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Category("ShipRequest")]
    public string HTTPMethod {
      // Stored and read through the engine with no local checks on the method name.
      get {
        return obj.co();
      }
      set {
        try {
          obj.a3(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Category("ShipRequest")]
    [ReadOnly(true)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Description("The current status of the component.")]
    [Browsable(true)]
    [DefaultValue(true)]
    public bool Idle {
      // Read-only, straight from the engine's ci() on each access.
      get {
        return obj.ci();
      }
    }

    [Category("ShipRequest")]
    [DefaultValue("")]
    [Browsable(true)]
    [Description("The path to a local file for downloading.  If the file exists, it is overwritten.")]
    public string LocalFile {
      // The constructor sets this to "" through the same a5 call the setter uses.
      get {
        return obj.db();
      }
      set {
        try {
          obj.a5(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Browsable(true)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Description("The name of the local host or user-assigned IP interface through which connections are initiated or accepted.")]
    [DefaultValue("")]
    [Category("ShipRequest")]
    public string LocalHost {
      // The constructor does not set this, so it starts as whatever the engine holds after it is
      // built.
      get {
        return obj.dd();
      }
      set {
        try {
          obj.a8(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Description("Other headers as determined by the user (optional).")]
    [DefaultValue("")]
    [Browsable(false)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Category("ShipRequest")]
    public string OtherHeaders {
      // Passed to the engine as a single string. Any splitting into separate headers happens in
      // the engine.
      get {
        return obj.cd();
      }
      set {
        try {
          obj.ax(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Description("The data to post with the URL if the POST method is used.")]
    [Category("ShipRequest")]
    [Browsable(false)]
    public byte[] PostDataB {
      // Returns the engine's ca() result directly. PostData decodes the same source.
      get {
        return obj.ca();
      }
      set {
        try {
          // Clone makes a separate array, so the caller may reuse or change its own array
          // afterwards without affecting the stored post data. A null value is passed as null.
          obj.a((value != null ? (byte[])value.Clone() : null));        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Browsable(false)]
    [Description("The data to post with the URL if the POST method is used.")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [DefaultValue("")]
    [Category("ShipRequest")]
    public string PostData {
      get {
        // Decoded from the stored bytes with telronex40f.a on each read, so PostData and PostDataB
        // always refer to the same data.
        return nsoftware.core.j2cs.telronex40f.a(obj.ca());
      }
      // Converts the string with the telronex40f.a overload that takes a string, then stores it
      // through obj.a like PostDataB. Both properties therefore feed one store.
      set {
        try {
          obj.a(nsoftware.core.j2cs.telronex40f.a(value));        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    /// <summary>
    /// Takes a slice of value, so a large buffer does not need trimming first. Any telronex40eh
    /// from slicing or storing surfaces as InShipShiprequestException.
    /// </summary>
    public void SetPostData(byte[] value, int offset, int length) {
      try {
        // Only the length bytes starting at offset are taken from value, by way of telronex40l.i.
        obj.a(telronex40l.i(value, offset, length));      }
      catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }

    [Category("ShipRequest")]
    [DefaultValue("")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [ReadOnly(true)]
    [Browsable(false)]
    [Description("The first line of the last server response.")]
    public string StatusLine {
      // Read-only, taken from the engine's cg() on each access.
      get {
        return obj.cg();
      }
    }

    [DefaultValue(60)]
    [Description("A timeout for the component.")]
    [Category("ShipRequest")]
    [Browsable(true)]
    public int Timeout {
      // The constructor sets 60 through the same b0 call the setter uses. Values are passed to the
      // engine without local range checks.
      get {
        return obj.ei();
      }
      set {
        try {
          obj.b0(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Category("ShipRequest")]
    [ReadOnly(true)]
    [Browsable(false)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Description("The contents of the last response from the server.")]
    public byte[] TransferredDataB {
      // Returns the engine's c4() result directly. TransferredData decodes the same bytes.
      get {
        return obj.c4();
      }
    }

    [DefaultValue("")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Category("ShipRequest")]
    [Description("The contents of the last response from the server.")]
    [Browsable(false)]
    public string TransferredData {
      // Decodes the engine's c4() bytes with telronex40f.a on every read, so repeated reads
      // convert again each time.
      get {
        return nsoftware.core.j2cs.telronex40f.a(obj.c4());
      }
    }

    [Category("ShipRequest")]
    [DefaultValue(0L)]
    [Browsable(true)]
    [Description("The maximum of bytes of data to be transferred.")]
    public long TransferredDataLimit {
      // Starts at 0L through the constructor's b(0L) call, the same overload the setter uses.
      get {
        return obj.cq();
      }
      set {
        try {
          obj.b(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Browsable(false)]
    [Description("The full set of headers as received from the server.")]
    [Category("ShipRequest")]
    [DefaultValue("")]
    [ReadOnly(true)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    public string TransferredHeaders {
      // Read-only, taken from the engine's cy() on each access. The header list form is in
      // ParsedHeaders.
      get {
        return obj.cy();
      }
    }

    [Category("ShipRequest")]
    [DefaultValue(true)]
    [Description("When True, the parser checks that the document consists of well-formed XML.")]
    [Browsable(true)]
    public bool Validate {
      // Reads through r(). Writes use the engine's bool a overload, which the constructor calls
      // with true.
      get {
        return obj.r();
      }
      set {
        try {
          obj.a(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [DefaultValue("")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Description("The name of the current element.")]
    [ReadOnly(true)]
    [Browsable(true)]
    [Category("XPath")]
    public string XElement {
      // Read-only, taken from the engine's k() on each access.
      get {
        return obj.k();
      }
    }

    [Category("ShipRequest")]
    [DefaultValue("")]
    [Browsable(true)]
    [Description("An XPath to check the server response for errors.")]
    public string XErrorPath {
      // The constructor starts this as "" through the same e call the setter uses.
      get {
        return obj.l();
      }
      set {
        try {
          obj.e(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Browsable(true)]
    [DefaultValue("")]
    [ReadOnly(true)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Category("XPath")]
    [Description("The namespace of the current element.")]
    public string XNamespace {
      // Read-only, taken from the engine's h() on each access.
      get {
        return obj.h();
      }
    }

    [Browsable(true)]
    [ReadOnly(true)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Description("The parent of the current element.")]
    [Category("XPath")]
    [DefaultValue("")]
    public string XParent {
      // Read-only, taken from the engine's o() getter on each access.
      get {
        return obj.o();
      }
    }

    [Category("XPath")]
    [Description("Provides a way to point to a specific element in the response.")]
    [DefaultValue("")]
    [Browsable(true)]
    public string XPath {
      // The constructor starts this as "" through the same d call the setter uses. Engine errors
      // on assignment surface as InShipShiprequestException.
      get {
        return obj.n();
      }
      set {
        try {
          obj.d(value);        }
        catch(telronex40eh e) {
          throw new InShipShiprequestException(e);
        }
      }
    }

    [Category("XPath")]
    [Description("The prefix of the current element.")]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [ReadOnly(true)]
    [Browsable(true)]
    [DefaultValue("")]
    public string XPrefix {
      // Read-only, taken from the engine's e() getter on each access.
      get {
        return obj.e();
      }
    }

    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [Description("A snapshot of the current element in the document.")]
    [DefaultValue("")]
    [Browsable(true)]
    [ReadOnly(true)]
    [Category("XPath")]
    public string XSubTree {
      // Read-only, taken from the engine's m() on each access.
      get {
        return obj.m();
      }
    }

    [ReadOnly(true)]
    [Description("The text of the current element.")]
    [Browsable(true)]
    [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
    [DefaultValue("")]
    [Category("XPath")]
    public string XText {
      // Read-only, taken from the engine's g() on each access.
      get {
        return obj.g();
      }
    }

    // **********************************************
    //  Methods for our control
    // **********************************************

    /// <summary>
    ///  Adds a parameter to the request.
    /// </summary>
    /// <remarks>
    /// Adds a parameter to the request.
    /// 
    /// </remarks>
    /// <param name="paramName"> An HTTP parameter. </param>
    /// <param name="paramValue"> The paramValue for the paramName. </param>

    public void AddParameter(string paramName, string paramValue) {
      // On an instance whose constructor left rtk_pass false, the first request method call runs
      // telronex40g5.a with the current rtk, which may be null or a RuntimeLicense value. The flag
      // then skips this step on later calls.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      try {
        // The name and value go to the engine as given. Only telronex40eh is converted, and other
        // exception types reach the caller unchanged.
        obj.a(paramName, paramValue);        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }
    /// <summary>
    ///  Returns the value of the specified attribute.
    /// </summary>
    /// <remarks>
    /// Returns the value of the specified attribute.
    /// 
    /// </remarks>
    /// <param name="attrName"> The name of the attribute. </param>

    public string Attr(string attrName) {
      // Shares the license step with the other request methods, so calling Attr first also settles
      // rtk_pass.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      try {
        // Returns the engine's answer for the attribute name unchanged. An engine error becomes
        // InShipShiprequestException.
        return obj.c(attrName);        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }
    /// <summary>
    ///  Decodes the contents of a Base64-encoded string into a byte array.
    /// </summary>
    /// <remarks>
    /// Decodes the contents of a Base64-encoded string into a byte array.
    /// 
    /// </remarks>
    /// <param name="encodedData"> The encoded string. </param>

    public byte[] Base64Decode(string encodedData) {
      // Runs the license step even for this decoding helper, since every request method starts
      // with it.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      try {
        // Passes the encoded string to the engine's a overload that takes a string, and returns
        // its byte array.
        return obj.a(encodedData);        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }
    /// <summary>
    ///  Sets or retrieves component-specific configuration information.
    /// </summary>
    /// <remarks>
    /// Sets or retrieves component-specific configuration information.
    /// 
    /// </remarks>
    /// <param name="configurationString"> A configuration string. </param>

    public string Config(string configurationString) {
      bool b;
      // The license step comes before the NodeID test, so even a NodeID query settles rtk_pass.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      // "NodeID" is answered by telronex40v.a() and never reaches obj; every other string goes to
      // obj.be.
      b = configurationString == "NodeID";
      // The == comparison is ordinal and case-sensitive, so "nodeid" or " NodeID" goes to the
      // engine's be method. A null string also goes there, since null == "NodeID" is false.
      if (b)
        return telronex40v.a();
      // Only the be call sits inside the try. The NodeID branch returns before it, so an exception
      // from telronex40v.a() is not converted.
      try {
        return obj.be(configurationString);        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }
    /// <summary>
    ///  Processes events from the internal message queue.
    /// </summary>
    /// <remarks>
    /// Processes events from the internal message queue.
    /// 
    /// </remarks>

    public void DoEvents() {
      // Runs the license step and then the engine's ek(), with engine errors converted as
      // elsewhere.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      try {
        obj.ek();        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }
    /// <summary>
    ///  Sends a GET request to a URL.
    /// </summary>
    /// <remarks>
    /// Sends a GET request to a URL.
    /// 
    /// </remarks>
    /// <param name="URL"> The URL to submit the request to. </param>

    public void Get(string URL) {
      // The URL goes to the engine's b9 unchanged. Events raised during the request come back
      // through the callbacks above on this call's thread unless InvokeThrough marshals them.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      try {
        obj.b9(URL);        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }
    /// <summary>
    ///  Interrupt the current action.
    /// </summary>
    /// <remarks>
    /// Interrupt the current action.
    /// 
    /// </remarks>

    public void Interrupt() {
      // Runs the license step and then the engine's b1(). An engine error becomes
      // InShipShiprequestException.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      try {
        obj.b1();        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }
    /// <summary>
    ///  Resets the component to its initial state.
    /// </summary>
    /// <remarks>
    /// Resets the component to its initial state.
    /// 
    /// </remarks>

    public void Reset() {
      // Calls the engine's b(). The constructor's defaults are not reapplied here.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      try {
        obj.b();        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }
    /// <summary>
    ///  Submits the request to a URL.
    /// </summary>
    /// <remarks>
    /// Submits the request to a URL.
    /// 
    /// </remarks>
    /// <param name="URL"> The URL to submit the request to. </param>

    public void SubmitTo(string URL) {
      // Last of the request methods, with the same license step as the rest.
      if (!rtk_pass) {
        telronex40g5.a(50, typeof(Shiprequest), rtk);
        rtk_pass = true;
      }
      try {
        // The URL goes to the engine's b overload that takes a string, distinct from the
        // parameterless b that Reset calls.
        obj.b(URL);        
      } catch(telronex40eh e) {
        throw new InShipShiprequestException(e);
      }
    }

  }
}
