/*
 * Builds a component that passes its tracking operations and most property reads and writes to a
 * single engine object, obj, which the constructor creates. Any telronex40eh the engine throws is
 * rethrown as InShipFedextrackException. The engine reaches back into the component through the
 * explicit telronex40hk and telronex40bj members, which raise the public events. Those events go
 * through the InvokeThrough control's thread when one is set. Licensing is settled in the
 * constructor, either with a supplied key or through LicenseManager. Each public operation also
 * runs a key check, guarded by rtk_pass, before it touches obj, and Dispose releases the held
 * License and the engine.
 */
namespace nsoftware.InShip {
using System;
using System.ComponentModel;
using System.Windows.Forms;
using nsoftware.core;
using System.Security.Permissions;
/// <summary>
///   The Fedextrack component tracks FedEx shipments.
/// </summary>
/// <remarks>
///   Fedextrack can be used by clients to get delivery information about FedEx shipments.
/// </remarks>
[LicenseProvider(typeof(FedextrackExtraValues))]
[DefaultEvent("OnSSLStatus")]
public class Fedextrack : System.ComponentModel.Component, nsoftware.core.telronex40hk {
    
    private static object GetHttpContextBase() {
        return null;
    }

    /// <summary>
    /// Any exception from GetHttpContextBase is swallowed and turned into null, so the
    /// constructor's licensing branch can test the result without a try block of its own.
    /// </summary>
    private static object GetHttpContext() {
        try {
            return GetHttpContextBase();
        } catch {}
        
        return null;
    }

	/// <summary>
	/// The three shorter constructors all lead into the two-argument one, passing null for the
	/// container, the key or both; a null key sends licensing down the LicenseManager path further
	/// on.
	/// </summary>
	public Fedextrack() : this((System.ComponentModel.IContainer)null, (string)null) {}

	public Fedextrack(string rtk) : this((System.ComponentModel.IContainer)null, rtk) {}

	public Fedextrack(System.ComponentModel.IContainer container) : this(container, (string)null) {}

  /// <summary>
  /// Becomes true once the key check has been satisfied; each public operation tests it, calls
  /// telronex40g5.a with rtk while it is false, then sets it, so a check that throws leaves it
  /// false and is tried again on the next call.
  /// </summary>
  private bool rtk_pass = false;
	public Fedextrack(System.ComponentModel.IContainer container, string rtk) {
		if (container != null) {
			// Adding the component to the container lets the container's own disposal reach
			// Dispose(bool), which frees lob and obj.
			container.Add(this);
		}
		
		try {
			// The engine is built with this component passed for both arguments. The calls that
			// follow use the same engine setters as PackageIndex, ShipDate, ShipDateEnd,
			// ShipDateStart, ShipperAccountNumber and Timeout, so those start at their declared
			// defaults of 0, "" and 60, and IdentifierType is set to 0. A telronex40eh from any of
			// these calls is swallowed, and the calls after it are skipped.
			obj = new nsoftware.core.telronex40dp(this, this);
			obj.a(0);
			obj.b(0);
			obj.am("");
			obj.c("");
			obj.e("");
			obj.f("");
			obj.b0(60);
		} catch (nsoftware.core.telronex40eh) {}

		// When telronex40i0.a() returns true, all key handling is skipped and the per-operation
		// check is marked as done.
		if (nsoftware.core.telronex40i0.a()) {			
			rtk_pass = true;
		}
		else {
			// A supplied key is kept in rtk, so RuntimeLicense returns it, and it is passed
			// straight to telronex40g5.a; an exception from that call propagates out of the
			// constructor.
			if (rtk != null) {
				this.rtk = rtk;
				nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), rtk);
				rtk_pass = true;
			}
			else {
				// Only when GetHttpContext yields an object and LicenseManager is in Runtime mode
				// does validation run under a temporary telronex40ei context. Locking
				// typeof(LicenseManager) keeps threads on this path from interleaving their swaps.
				// UnlockContext has to run before the old context is restored, because the
				// CurrentContext setter refuses changes while a lock is held.
				if (GetHttpContext() != null && System.ComponentModel.LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
					lock (typeof(LicenseManager)) {
						System.ComponentModel.LicenseContext old_context = System.ComponentModel.LicenseManager.CurrentContext;
						try {
							LicenseManager.CurrentContext = new nsoftware.core.telronex40ei();
							LicenseManager.LockContext(licenseManagerLock);
							// On this path any validation failure is swallowed and the returned
							// License is discarded, so lob stays null.
							LicenseManager.Validate(typeof(Fedextrack), this);
						} catch (Exception) {
						} finally {
							LicenseManager.UnlockContext(licenseManagerLock);
							LicenseManager.CurrentContext = old_context;
						}
					}			
				} else {
					// On the ordinary path the License is stored in lob for MyDispose to release.
					// Validate throws LicenseException when no license is granted, and nothing
					// catches it here, so construction fails.
					lob = LicenseManager.Validate(typeof(Fedextrack), this);
				}
			}
		}
	}

	/// <summary>
	/// Releases the License first and clears lob so a later call skips it; obj is disposed whenever
	/// it is non-null, but the field itself is not cleared.
	/// </summary>
	private void MyDispose() {
		if (lob != null) {
			lob.Dispose();
			lob = null;
		}		
		if (obj != null) obj.Dispose();	}

  [System.ComponentModel.Browsable(false)]
	[System.ComponentModel.Category("FedExTrack")]
	[System.ComponentModel.Description("Runtime license key (derived automatically from the development license).")]
	[System.ComponentModel.DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public string RuntimeLicense {
		// Returns the cached key when it is non-empty. Otherwise the getter asks telronex40g5.a
		// for one, ignores the rewrite output and caches the result in rtk. Any exception is
		// swallowed and a null result becomes "", so this getter never returns null.
		get {
			if (rtk != null && rtk.Length > 0) return rtk;
			try {
				int rewrite = 0;
				rtk = nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), ref rewrite); 
			} catch (Exception) {}
			return rtk == null?"":rtk; 
		}
		// A null or empty value leaves rtk unchanged, while "-" is stored and then cleared to
		// null, so the next read fetches a key again. For example, after "ABC", setting "" keeps
		// "ABC" and setting "-" leaves rtk null.
		set {
			if (value != null && value.Length > 0) rtk = value; 
			if (value == "-") rtk = null; 
		}
	}

  /// <summary>
  /// MyDispose runs whether disposing is true or false, and base.Dispose sits in finally so the
  /// base cleanup still happens if releasing lob or obj throws.
  /// </summary>
  protected override void Dispose(bool disposing) {
    try {
      MyDispose();
    } finally {
      base.Dispose(disposing);
    }
  }

	[System.ComponentModel.Description("Information about the component. Click to visit the product web page.")]
	[System.ComponentModel.ParenthesizePropertyName (true)]
	[System.ComponentModel.DefaultValue("Shipping Integrator V4 - www.shipping-integrator.example")]
	[System.ComponentModel.Editor (typeof(AboutFedextrackTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
	public string About {
		// The setter discards any value, so every read returns the same fixed text.
		get { return "Shipping Integrator V4 [" + "Build 4335" + "]"; } 
		set {}
	}

  /// <summary>
  ///   Information about errors during data delivery.
  /// </summary>
  [System.ComponentModel.Description("Information about errors during data delivery.")]
  public event OnErrorHandler OnError;

  /// <summary>
  ///   Notification returned by the server upon successful request (if applicable).
  /// </summary>
  [System.ComponentModel.Description("Notification returned by the server upon successful request (if applicable).")]
  public event OnNotificationHandler OnNotification;

  /// <summary>
  ///   Fired after the server presents its certificate to the client.
  /// </summary>
  /// <remarks>
  ///   This event is fired after the server presents its certificate to the client (when the server requests aserver
  ///   certificate to authenticate itself). The client may inspect the received certificate, accept it (by setting Accept
  ///   to true) or disconnect (by leaving Accept as false or setting it to false).
  /// </remarks>
  [System.ComponentModel.Description("Fired after the server presents its certificate to the client.")]
  public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;

  /// <summary>
  ///   Shows the progress of the secure connection.
  /// </summary>
  /// <remarks>
  ///   This event is fired to indicate changes in the secure connection and provide additional information about
  ///   the process.
  /// </remarks>
  [System.ComponentModel.Description("Shows the progress of the secure connection.")]
  public event OnSSLStatusHandler OnSSLStatus;

  /// <summary>
  /// The control through whose thread the callback members raise their events; when it is null, or
  /// the current thread already owns it, handlers run on the calling thread. The OnError raised
  /// from their catch blocks always runs directly.
  /// </summary>
  private System.Windows.Forms.Control invoker = null;
  [System.ComponentModel.Browsable(true)]
  [System.ComponentModel.DefaultValue(null)]
  [System.ComponentModel.Description("If set to a valid Control, all event calls are synchronized through it.")]
  public System.Windows.Forms.Control InvokeThrough {
    set { invoker = value; } 
    get { return invoker; }
  }

  /// <summary>
  /// Both accessors go straight to the engine: reads come from obj.et() and writes go through obj
  /// cast to telronex40i0, so the value is never held by this component.
  /// </summary>
  [System.ComponentModel.Browsable(false)]
  [System.ComponentModel.Description("Gets or sets an object that can be used to synchronize access to this component.")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
  public Object SyncRoot { get { return obj.et(); } set { ((nsoftware.core.telronex40i0)obj).f(value); } }

  /// <summary>
  /// Engine created once in the constructor, used by nearly every property and operation, and
  /// disposed in MyDispose; being internal, it is reachable from other types in this assembly.
  /// </summary>
  internal nsoftware.core.telronex40dp obj;
  /// <summary>
  /// Runtime key, set by the string constructor or the RuntimeLicense setter or filled lazily by
  /// its getter, and passed to each key check.
  /// </summary>
  private string rtk;
	/// <summary>
	/// License granted by LicenseManager.Validate on the ordinary path; it stays null on the other
	/// paths and is released in MyDispose.
	/// </summary>
	private System.ComponentModel.License lob;
  

	/// <summary>
	/// As in every operation here, the key check runs before and outside the try, so a failure
	/// there surfaces unconverted. The string from obj.h is returned unchanged, and only
	/// telronex40eh becomes InShipFedextrackException; other exceptions pass through as they are.
	/// </summary>
	public string FaxProofOfDelivery(string trackingNumber) {
    if (!rtk_pass) {
      nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), rtk);
      rtk_pass = true;
    }
    try {
			return obj.h(trackingNumber);
    }
    catch(nsoftware.core.telronex40eh e) {
      throw new InShipFedextrackException(e);
    }
  }

	/// <summary>
	/// Returns the byte array from obj.d as is, with the same check-then-forward pattern as
	/// FaxProofOfDelivery.
	/// </summary>
	public byte[] GetProofOfDelivery(string trackingNumber) {
    if (!rtk_pass) {
      nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), rtk);
      rtk_pass = true;
    }
    try {
			return obj.d(trackingNumber);
    }
    catch(nsoftware.core.telronex40eh e) {
      throw new InShipFedextrackException(e);
    }
  }

	/// <summary>
	/// Forwards the tracking number to obj.i and returns nothing, so the only result visible here
	/// is success or an InShipFedextrackException.
	/// </summary>
	public void RequestEmailNotification(string trackingNumber) {
    if (!rtk_pass) {
      nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), rtk);
      rtk_pass = true;
    }
    try {
			obj.i(trackingNumber);
    }
    catch(nsoftware.core.telronex40eh e) {
      throw new InShipFedextrackException(e);
    }
  }

  /// <summary>
  /// Forwards to obj.dh with no arguments, inside the same key check and exception conversion as
  /// the other operations.
  /// </summary>
  public void Reset() {
    if (!rtk_pass) {
      nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), rtk);
      rtk_pass = true;
    }
    try {
			obj.dh();
    }
    catch(nsoftware.core.telronex40eh e) {
      throw new InShipFedextrackException(e);
    }
  }

	/// <summary>
	/// Both strings go unchanged to obj.a; this two-string overload is separate from the int and
	/// single-object overloads used by the constructor and the property setters.
	/// </summary>
	public void SaveProofOfDelivery(string trackingNumber, string filename) {
    if (!rtk_pass) {
      nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), rtk);
      rtk_pass = true;
    }
    try {
			obj.a(trackingNumber, filename);
    }
    catch(nsoftware.core.telronex40eh e) {
      throw new InShipFedextrackException(e);
    }
  }

	/// <summary>
	/// idValue goes to obj.g unchanged and nothing is returned here.
	/// </summary>
	public void TrackShipment(string idValue) {
    if (!rtk_pass) {
      nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), rtk);
      rtk_pass = true;
    }
    try {
			obj.g(idValue);
    }
    catch(nsoftware.core.telronex40eh e) {
      throw new InShipFedextrackException(e);
    }
  }


  /// <summary>
  /// Raises OnError only when a handler is attached. Off the InvokeThrough thread, the handler is
  /// queued with BeginInvoke and this thread polls IsCompleted, calling telronex40h3.a between
  /// checks, before EndInvoke; lock(this) lets only one marshalled event per component wait at a
  /// time. A handler that throws "boom" is wrapped with code -1 and the description "External
  /// application error: boom", then handed to the engine through telronex40i0.d without raising
  /// OnError again.
  /// </summary>
  private void FireError(int errorCode, string description) {
    if (OnError != null) {
      FedextrackErrorEventArgs e = new FedextrackErrorEventArgs();
      e._ErrorCode = errorCode;
      e._Description = description;
      try {
      if (invoker != null && invoker.InvokeRequired) {
        lock (this) {
        IAsyncResult iar = invoker.BeginInvoke(OnError, new object[] {this, e});
        while (!iar.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
        invoker.EndInvoke(iar);
        }
      } else {
        OnError(this, e);
      }
      }
      catch (Exception ex) {
        nsoftware.core.telronex40eh ib = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
        ((nsoftware.core.telronex40i0)obj).d(ib);
      }
    }
  }

  /// <summary>
  /// Engine callback that raises OnNotification with the same dispatch as FireError. If the handler
  /// throws, the wrapped telronex40eh is first reported by raising OnError directly on this thread,
  /// with values read from ib.a() and ib.b(), and then handed to the engine via telronex40i0.d.
  /// </summary>
  void nsoftware.core.telronex40hk.k(string message) {
    if (OnNotification != null) {
      FedextrackNotificationEventArgs e = new FedextrackNotificationEventArgs();
      e._Message = message;
      try {
      if (invoker != null && invoker.InvokeRequired) {
        lock (this) {
        IAsyncResult iar = invoker.BeginInvoke(OnNotification, new object[] {this, e});
        while (!iar.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
        invoker.EndInvoke(iar);
        }
      } else {
        OnNotification(this, e);
      }
      }
      catch (Exception ex) {
        nsoftware.core.telronex40eh ib = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
        if (OnError != null) {
          FedextrackErrorEventArgs err = new FedextrackErrorEventArgs();
          err._ErrorCode = ib.a();
          err._Description = ib.b();
          OnError(this, err);
        }
        ((nsoftware.core.telronex40i0)obj).d(ib);
      }
    }
  }

  /// <summary>
  /// Explicit member of telronex40bj, which the class implements only through telronex40hk. accept
  /// is a one-element in/out slot: its value seeds e._Accept, and after dispatch, including after a
  /// caught handler exception, e._Accept is copied back. So a handler that sets Accept to true
  /// turns accept[0] from false to true, while with no handler attached accept[0] keeps the
  /// engine's value.
  /// </summary>
  void nsoftware.core.telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept) {
    if (OnSSLServerAuthentication != null) {
      FedextrackSSLServerAuthenticationEventArgs e = new FedextrackSSLServerAuthenticationEventArgs();
      e._CertEncodedB = certEncoded;
      e._CertSubject = certSubject;
      e._CertIssuer = certIssuer;
      e._Status = status;
      e._Accept = accept[0];
      try {
      if (invoker != null && invoker.InvokeRequired) {
        lock (this) {
        IAsyncResult iar = invoker.BeginInvoke(OnSSLServerAuthentication, new object[] {this, e});
        while (!iar.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
        invoker.EndInvoke(iar);
        }
      } else {
        OnSSLServerAuthentication(this, e);
      }
      }
      catch (Exception ex) {
        nsoftware.core.telronex40eh ib = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
        if (OnError != null) {
          FedextrackErrorEventArgs err = new FedextrackErrorEventArgs();
          err._ErrorCode = ib.a();
          err._Description = ib.b();
          OnError(this, err);
        }
        ((nsoftware.core.telronex40i0)obj).d(ib);
      }
      accept[0] = e._Accept;
    }
  }

  /// <summary>
  /// Raises OnSSLStatus with the engine's message, using the same dispatch and error reporting as
  /// the notification callback.
  /// </summary>
  void nsoftware.core.telronex40bj.b2(string message) {
    if (OnSSLStatus != null) {
      FedextrackSSLStatusEventArgs e = new FedextrackSSLStatusEventArgs();
      e._Message = message;
      try {
      if (invoker != null && invoker.InvokeRequired) {
        lock (this) {
        IAsyncResult iar = invoker.BeginInvoke(OnSSLStatus, new object[] {this, e});
        while (!iar.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
        invoker.EndInvoke(iar);
        }
      } else {
        OnSSLStatus(this, e);
      }
      }
      catch (Exception ex) {
        nsoftware.core.telronex40eh ib = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
        if (OnError != null) {
          FedextrackErrorEventArgs err = new FedextrackErrorEventArgs();
          err._ErrorCode = ib.a();
          err._Description = ib.b();
          OnError(this, err);
        }
        ((nsoftware.core.telronex40i0)obj).d(ib);
      }
    }
  }



	#region PropertyShouldSerializeMethods
	/// <summary>
	/// Designer convention: a private ShouldSerialize method named after a property tells the
	/// designer whether to persist it. Each of these calls the getter, which builds a new wrapper,
	/// and persists only when the engine returned an object.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	private bool ShouldSerializeFedExAccount() { return (this.FedExAccount == null) ? false : true; }

  
	[EditorBrowsable(EditorBrowsableState.Never)]
	private bool ShouldSerializeFirewall() { return (this.Firewall == null) ? false : true; }

  
	[EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeProxy() { return (this.Proxy == null) ? false : true; }
  
	[EditorBrowsable(EditorBrowsableState.Never)]
	private bool ShouldSerializeRecipientAddress() { return (this.RecipientAddress == null) ? false : true; }
  
	/// <summary>
	/// SenderAddress has no setter, so it is never persisted.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSenderAddress() { return false; }
  
	[EditorBrowsable(EditorBrowsableState.Never)]
  private bool ShouldSerializeSenderContact() { return (this.SenderContact == null) ? false : true; }

	[EditorBrowsable(EditorBrowsableState.Never)]
	private bool ShouldSerializeSSLAcceptServerCert() { return (this.SSLAcceptServerCert == null) ? false : true; }

	[EditorBrowsable(EditorBrowsableState.Never)]
	private bool ShouldSerializeSSLCert() { return (this.SSLCert == null) ? false : true; }

	/// <summary>
	/// SSLServerCert has no setter and is filled only by the engine, so it is never persisted.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	private bool ShouldSerializeSSLServerCert() { return false; }

	#endregion

	/// <summary>
	/// Each read wraps whatever obj.bg() returns in a new FedExAccount, so two reads give two
	/// distinct wrappers. A null assignment is passed to the engine as null rather than rejected
	/// here, and the engine's telronex40eh is converted.
	/// </summary>
	[Category("FedExTrack")]
	[Description("Login information for FedEx.")]
	[Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public FedExAccount FedExAccount { 
		get { 
			nsoftware.core.telronex40i4 field = obj.bg(); 
			return field == null ? null : new FedExAccount(field); 
		} 
		set { 
			try {
				obj.a(value == null ? null : value.Unwrap());
			} catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

	/// <summary>
	/// Same wrapping pattern as FedExAccount, over obj.c5() and the same obj.a setter name with a
	/// different argument type.
	/// </summary>
	[Category("FedExTrack")]
	[Description("A set of properties related to proxy access.")]
	[Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public Proxy Proxy { 
		get { 
			nsoftware.core.telronex40ea field = obj.c5(); 
			return field == null ? null : new Proxy(field); 
		} 
		set { 
			try {
				obj.a(value == null ? null : value.Unwrap());
			} catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

	[Category("FedExTrack")]
	[Description("A set of properties related to firewall access.")]
	[Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public Firewall Firewall { 
		get { 
			nsoftware.core.telronex40ga field = obj.d7(); 
			return field == null ? null : new Firewall(field); 
		} 
		// The setter casts obj to telronex40g6 to reach its a overload, unlike the FedExAccount
		// and Proxy setters, which call obj.a directly.
		set { 
			try {
				((nsoftware.core.telronex40g6)obj).a(value == null ? null : value.Unwrap());
			} catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

	/// <summary>
	/// A new NotifyDetailList over obj.q() is built on every read with false; TrackEvents does the
	/// same with true, so the flag is the only difference in how the two lists are built.
	/// </summary>
	[Category("FedExTrack")]
	[Description("Collection of recipients to get notified.")]
	[Browsable(false)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public NotifyDetailList Notify { get { return new NotifyDetailList(obj.q(), false); } }
	/**
	 * Identifies the sender that requests an email notification or SPOD (via fax).
	 */
	[Category("FedExTrack")]
	[Description("Identifies the sender that requests an email notification or SPOD (via fax).")]
	[Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public ContactDetail SenderContact { 
		// Same wrapping pattern, over obj.o(), with a null assignment passed through as null.
		get { 
			nsoftware.core.telronex40hp field = obj.o(); 
			return field == null ? null : new ContactDetail(field); 
		} 
		set { 
			try {
				obj.a(value == null ? null : value.Unwrap());
			} catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}
  /**
   * Identifies the sender's address.
   */
	[Category("FedExTrack")]
	[Description("Identifies the sender's address.")]
	[Browsable(true)]
  [ReadOnly(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public AddressDetail SenderAddress { 
		// Read-only here, because nothing in this component writes the engine's sender address.
		get { 
			nsoftware.core.telronex40at field = obj.d(); 
			return field == null ? null : new AddressDetail(field); 
		} 
	}
  /**
   * Identifies the recipient's address  to which the shipment is destined.
   */
	[Category("FedExTrack")]
	[Description("Identifies the recipient's address  to which the shipment is destined.")]
	[Browsable(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public AddressDetail RecipientAddress { 
		// Same pattern, and the same wrapper type as SenderAddress, but read from obj.w() and
		// writable through obj.a.
		get { 
			nsoftware.core.telronex40at field = obj.w(); 
			return field == null ? null : new AddressDetail(field); 
		} 
		set { 
			try {
				obj.a(value == null ? null : value.Unwrap());
			} catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

  /// <summary>
  ///   A set of properties allowing you to specify an SSL certificate to be used during SSL negotiation.
  /// </summary>
	[Category("FedExTrack")]
	[Description("The certificate to be used during SSL negotiation.")]
	[Browsable(true)]
	[Editor (typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public Certificate SSLCert { 
		get { 
			nsoftware.core.telronex40a5 field = obj.bp(); 
			return field == null ? null : new Certificate(field); 
		} 
		// The setter uses obj.bq rather than an a overload, so SSLCert and SSLAcceptServerCert
		// reach the engine through different members.
		set { 
			try {
				obj.bq(value == null ? null : value.Unwrap());
			} catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

  /// <summary>
  ///   Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.
  /// </summary>
	[Category("FedExTrack")]
	[Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
	[Browsable(true)]
	[Editor (typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public Certificate SSLAcceptServerCert { 
		get { 
			nsoftware.core.telronex40a5 field = obj.d4(); 
			return field == null ? null : new Certificate(field); 
		} 
		// Like the Firewall setter, this casts obj to telronex40g6 to pick its a overload.
		set {
			try {
				((nsoftware.core.telronex40g6)obj).a(value == null ? null : value.Unwrap());
			} catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

  /// <summary>
  ///   The server certificate for the last established connection.
  /// </summary>
  /// <remarks>
  ///   This is a read-only property. After a successful SSL negotiation, this field will return the certificate
  ///   provided by the server.
  /// </remarks>
	[Category("FedExTrack")]
	[Description("The server certificate for the last established connection.")]
	[Browsable(true)]
  [ReadOnly(true)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
	public Certificate SSLServerCert { 
		// Wraps obj.df() on each read; a null from the engine gives null.
		get { 
			nsoftware.core.telronex40a5 field = obj.df(); 
			return field == null ? null : new Certificate(field); 
		}
	}

	[Category("FedExTrack")]
	[Description("The date on which the package was tendered to FedEx.")]
	[Browsable(true)]
  [DefaultValue("")]
	public string ShipDate {
		// Strings are passed to the engine as given, so any format rule is applied, if at all, by
		// obj.am, and its telronex40eh surfaces as InShipFedextrackException.
		get { return obj.a9(); }
		set { try { obj.am(value); }
			catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}
	
	[Category("FedExTrack")]
	[Description("Start of ship date range used to narrow search.")]
	[Browsable(true)]
  [DefaultValue("")]
	public string ShipDateStart {
		// Read through obj.h() and written through obj.e, the same setter the constructor calls
		// with "".
		get { return obj.h(); }
		set {
			try { obj.e(value); }
			catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

	[Category("FedExTrack")]
	[Description("End of ship date range used to narrow search.")]
	[Browsable(true)]
  [DefaultValue("")]
	public string ShipDateEnd {
		// Read through obj.g() and written through obj.c, which the constructor also calls with
		// "".
		get { return obj.g(); }
		set {
			try { obj.c(value); }
			catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

	[Category("FedExTrack")]
	[Description("Account number associated with shipment.")]
	[Browsable(true)]
  [DefaultValue("")]
	public string ShipperAccountNumber {
		get { return obj.j(); }
		set {
			try { obj.f(value); }
			catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

  /**
   * A timeout for the component.
   */
	[Category("FedExTrack")]
	[Description("A timeout for the component.")]
	[Browsable(true)]
  [DefaultValue(60)]
	public int Timeout {
		// The constructor already sets 60 through obj.b0, matching DefaultValue, so the designer
		// sees a new component's Timeout as unchanged.
		get { return obj.ei(); }
		set {
			try { obj.b0(value); }
			catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}
  

	/// <summary>
	/// Result properties like this one are Hidden from designer serialization and ReadOnly, since
	/// they have no setter and come only from the engine.
	/// </summary>
	[Browsable(true)]
	[Description("FedEx carrier code description used for shipment.")]
	[Category("FedExTrack")]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string CarrierCodeDescription { get { return obj.f(); } }
  

	[Browsable(true)]
	[Description("Estimated package pickup date for shipments that haven't been picked up yet.")]
	[Category("FedExTrack")]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string EstimatedPickupDate { get { return obj.y(); } }

	[Category("FedExTrack")]
	[Description("Type of shipment identifier by which the shipment is to be tracked.")]
	[Browsable(true)]
  [DefaultValue(FedextrackIdentifierTypes.fitTrackingNumberOrDoorTag)]
	public FedextrackIdentifierTypes IdentifierType  {
		// Stored in the engine as an int and cast back on read, so an int with no matching enum
		// member comes back as that raw number.
		get { return (FedextrackIdentifierTypes)obj.k(); }
		set {
			try {obj.a((int)value); }
			catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}

	[Category("FedExTrack")]
	[Description("The number of packages returned for a given tracking number or any other shipment identifier.")]
  [DefaultValue(1)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	[Browsable(true)]
	public int PackageCount { get { return obj.u(); } }
  /**
   * Index of the package to be tracked.
   */
	[Category("FedExTrack")]
	[Description("The package index in a shipment being tracked.")]
	[Browsable(true)]
  [DefaultValue(0)]
	public int PackageIndex {
		// Written through obj.b, the same call the constructor makes with 0, so any range rule
		// lives in the engine and its telronex40eh is rethrown as InShipFedextrackException.
		get { return obj.t(); }
		set {
			try { obj.b(value); }
			catch(nsoftware.core.telronex40eh e) {
				throw new InShipFedextrackException(e); 
			}
		}
	}
	[Category("FedExTrack")]
	[Description("Tracking number for the package at PackageIndex.")]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	[Browsable(true)]
	public string PackageTrackingNumber { get { return obj.r(); } }

	[Category("FedExTrack")]
	[Description("Actual date when the package at PackageIndex was delivered at destination (if applicable).")]
	[Browsable(true)]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackageDeliveryDate { get { return obj.m(); } }

	[Category("FedExTrack")]
	[Description("Projected delivery date for the package at PackageIndex based on the ship date, service and destination address.")]
	[Browsable(true)]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackageDeliveryEstimate { get { return obj.l(); } }

	[Category("FedExTrack")]
	[Description("Relative location at which package at PackageIndex was left (if package delivered).")]
	[Browsable(true)]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackageDeliveryLocation { get { return obj.z(); } }
  

	[Browsable(true)]
	[Description("Delivery status description of the package at PackageIndex.")]
	[Category("FedExTrack")]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackageDeliveryStatus { get { return obj.v(); } }
  
	[Category("FedExTrack")]
	[Description("References (other than tracking number) assigned to the package at PackageIndex by either shipper or customer.")]
	[Browsable(true)]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackageReferences { get { return obj.n(); } }

	[Browsable(true)]
	[Description("String describing the service type used to ship the package at PackageIndex being tracked.")]
	[Category("FedExTrack")]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackageServiceTypeDescription { get { return obj.p(); } }
  

	[Browsable(true)]
	[Description("Description of packaging type of the package at PackageIndex.")]
	[Category("FedExTrack")]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackagePackagingType { get { return obj.e(); } }
  
	[Category("FedExTrack")]
	[Description("Signature of person who signed for package at PackageIndex.")]
	[Browsable(true)]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackageSignedBy { get { return obj.x(); } }
	[Browsable(true)]
	[Description("Weight of the package at PackageIndex.")]
	[Category("FedExTrack")]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string PackageWeight { get { return obj.i(); } }
	[Browsable(true)]
	[Description("Total shipment weight.")]
	[Category("FedExTrack")]
  [DefaultValue("")]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	[ReadOnly(true)]
	public string TotalWeight { get { return obj.be(); } }
	
	[Category("FedExTrack")]
	[Description("Collection of tracking details for all scanning events that occur during the shipping process of the package at PackageIndex.")]
	[Browsable(false)]
  [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
	public TrackDetailList TrackEvents { get { return new TrackDetailList(obj.s(), true); } }
  
  /// <summary>
  /// The key check runs first, even for NodeID. Only the exact, case-sensitive string "NodeID" is
  /// answered by telronex40v.a() without reaching obj; any other string, such as "nodeid", goes to
  /// obj.be(string) with the usual exception conversion.
  /// </summary>
  public string Config(string configurationString) {
    if (!rtk_pass) {
      nsoftware.core.telronex40g5.a(24, typeof(Fedextrack), rtk);
      rtk_pass = true;
    }
    if (configurationString == "NodeID") return nsoftware.core.telronex40v.a();
    try {
      return obj.be(configurationString);
    }
    catch(nsoftware.core.telronex40eh e) {
      throw new InShipFedextrackException(e);
    }
  }

  /// <summary>
  /// Key object shared by all instances for LockContext and UnlockContext; UnlockContext has to
  /// receive the same object that locked the context, so it is static and readonly.
  /// </summary>
  private static readonly object licenseManagerLock = new object();

  /// <summary>
  /// Handler signatures for the four public events; every raise site here passes this component as
  /// sender.
  /// </summary>
  public delegate void OnErrorHandler(object sender, FedextrackErrorEventArgs e);
  public delegate void OnNotificationHandler(object sender, FedextrackNotificationEventArgs e);
  public delegate void OnSSLServerAuthenticationHandler(object sender, FedextrackSSLServerAuthenticationEventArgs e);
  public delegate void OnSSLStatusHandler(object sender, FedextrackSSLStatusEventArgs e);

}

}
