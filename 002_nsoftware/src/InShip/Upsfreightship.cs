/*
 * Wraps a freight-shipment request engine as a designer-usable Component whose settings,
 * collections and results all live in the internal object held in obj. Each property reads or
 * writes through obj. Complex values are wrapped in public detail types, and any telronex40eh
 * thrown by obj is rethrown as InShipUpsfreightshipException. The constructor first seeds obj and
 * then settles licensing, setting rtk_pass. Config, GetShipmentDocuments and Reset each re-check
 * rtk_pass before touching obj. obj calls back into this instance through the interface methods b2
 * and b3, which raise public events, optionally marshalled onto a UI thread through InvokeThrough.
 */
namespace nsoftware.InShip {
	using System;
	using nsoftware.InShip;
	using System.ComponentModel;

	/// <summary>
	/// The designer opens OnSSLStatus as the default event, and LicenseManager.Validate in the
	/// constructor uses UpsfreightshipExtraValues as this type's license provider.
	/// </summary>
	[System.ComponentModel.DefaultEvent("OnSSLStatus")]
	[System.ComponentModel.LicenseProviderAttribute(typeof(UpsfreightshipExtraValues))]
	public class Upsfreightship : System.ComponentModel.Component, nsoftware.core.telronex40f1 {
		/// <summary>
		/// Holds every setting, collection and result of the component; created in the constructor
		/// and disposed by MyDispose.
		/// </summary>
		internal nsoftware.core.telronex40do obj;
		/// <summary>
		/// Static key for LicenseManager.LockContext and UnlockContext; unlocking needs the same
		/// object that locked, so all instances share this one.
		/// </summary>
		private static readonly object licenseManagerLock = new object();
		/// <summary>
		/// Runtime key; null means no key is known yet, the RuntimeLicense getter fills it lazily,
		/// and setting "-" clears it back to null.
		/// </summary>
		private string rtk;
		/// <summary>
		/// License returned by LicenseManager.Validate on the default constructor path, kept so
		/// MyDispose can release it.
		/// </summary>
		private System.ComponentModel.License lob;

		/// <summary>
		/// Each public event has its own delegate type paired with an args class; these delegates
		/// are what BeginInvoke receives when events are marshalled.
		/// </summary>
		public delegate void OnErrorHandler(object sender, UpsfreightshipErrorEventArgs e);
		public delegate void OnNotificationHandler(object sender, UpsfreightshipNotificationEventArgs e);
		public delegate void OnSSLServerAuthenticationHandler(object sender, UpsfreightshipSSLServerAuthenticationEventArgs e);
		public delegate void OnSSLStatusHandler(object sender, UpsfreightshipSSLStatusEventArgs e);

		static private object GetHttpContextBase()
		{
			return null;
		}

		/// <summary>
		/// Any exception from GetHttpContextBase becomes null, so the constructor only needs a null
		/// test.
		/// </summary>
		static private object GetHttpContext()
		{
			try {
				return Upsfreightship.GetHttpContextBase();
			}
			catch {
				return null;
			}
		}

		/// <summary>
		/// No container and no key, so licensing is decided by the later branches of the full
		/// constructor.
		/// </summary>
		public Upsfreightship()
			: this(null, null)
		{
		}

		/// <summary>
		/// A supplied key takes the second licensing branch, which registers it at once and marks
		/// rtk_pass.
		/// </summary>
		public Upsfreightship(string rtk)
			: this(null, rtk)
		{
		}

		/// <summary>
		/// Lets a designer container own the instance, so disposing the container disposes this
		/// component.
		/// </summary>
		public Upsfreightship(System.ComponentModel.IContainer container)
			: this(container, null)
		{
		}

		/// <summary>
		/// True once a key has been registered or licensing has passed; while false, Config,
		/// GetShipmentDocuments and Reset call telronex40g5.a with rtk before their own work and
		/// then set it.
		/// </summary>
		private bool rtk_pass = false;

		/// <summary>
		/// The order is container registration, then creating and seeding obj, then licensing, so
		/// obj already exists if license validation throws.
		/// </summary>
		public Upsfreightship(System.ComponentModel.IContainer container, string rtk)
		{
			if (container != null)
				container.Add(this);
			try {
				// This instance is passed twice, as the two callback targets obj is built with.
				obj = new nsoftware.core.telronex40do(this, this);
				// These calls use the same members as the setters of CODPayorType, CODTotalAmount,
				// CODType, HandlingUnit, HazMatContactName, HazMatContactPhone, ServiceType and
				// Timeout, so each starts at zero or empty. Timeout starts at 60, matching its
				// DefaultValue attribute.
				obj.c(0);
				obj.u("");
				obj.o(0);
				obj.f("");
				obj.c("");
				obj.e("");
				obj.b(0);
				obj.b0(60);
			}
			catch (nsoftware.core.telronex40eh e) {
			}
			// The four licensing branches are tried in order and only the first that applies runs:
			// telronex40i0.a() returning true, then an explicit key, then the context-and-runtime
			// case, then plain LicenseManager validation.
			if (nsoftware.core.telronex40i0.a()) 
                rtk_pass = true;
            else if (rtk != null)
            {
                // The key is kept for RuntimeLicense and registered through the same
                // telronex40g5.a call the public methods make, so setting rtk_pass here spares
                // them a second registration.
                this.rtk = rtk;
                nsoftware.core.telronex40g5.a(36, typeof(Upsfreightship), rtk);
                rtk_pass = true;
            }
            else if (GetHttpContext() != null && System.ComponentModel.LicenseManager.CurrentContext.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime)
            {
                // Locking the LicenseManager type keeps another thread from swapping
                // CurrentContext while this block temporarily replaces it.
                lock (typeof(System.ComponentModel.LicenseManager))
                {
                    // The caller's context is saved so the finally block can restore it whatever
                    // Validate does.
                    System.ComponentModel.LicenseContext oldContext = System.ComponentModel.LicenseManager.CurrentContext;
                    try
                    {
                        // A telronex40ei context is installed, then locked with licenseManagerLock
                        // so no other code can change CurrentContext during validation.
                        System.ComponentModel.LicenseManager.CurrentContext = new nsoftware.core.telronex40ei();
                        System.ComponentModel.LicenseManager.LockContext(licenseManagerLock);
                        // Unlike the default branch, the returned License is not stored in lob.
                        System.ComponentModel.LicenseManager.Validate(typeof(Upsfreightship), this);
                    }
                    catch (Exception ex) { }
                    finally
                    {
                        // Unlocking comes before restoring the context, because LicenseManager
                        // refuses to set CurrentContext while it is locked.
                        System.ComponentModel.LicenseManager.UnlockContext(licenseManagerLock);
                        System.ComponentModel.LicenseManager.CurrentContext = oldContext;
                    }
                }
            }
			else {
				// LicenseManager.Validate throws LicenseException when no valid license is
				// granted, so construction fails on this path; the returned License is kept in lob
				// for disposal.
				lob = System.ComponentModel.LicenseManager.Validate(typeof(nsoftware.InShip.Upsfreightship), this);
            }
		}

		/// <summary>
		/// Releases the license first and then obj; clearing lob means a repeated call skips the
		/// license.
		/// </summary>
		private void MyDispose()
		{
			if (lob != null) {
				lob.Dispose();
				lob = null;
			}
			if (obj != null)
				obj.Dispose();
		}

		/// <summary>
		/// The getter returns rtk when it is non-empty, otherwise asks telronex40g5.a for a key and
		/// caches it. The setter ignores null and "", stores any other value, and treats "-" as a
		/// request to forget the key.
		/// </summary>
		[System.ComponentModel.Browsable(false),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Runtime license key (derived automatically from the development license)."),System.ComponentModel.DefaultValue("")]
		public string RuntimeLicense {
 			get {
				if (rtk != null && rtk.Length > 0)
					return rtk;
				else
				{
					try {
						// rtmlen only satisfies the ref parameter; its value is not read
						// afterwards.
						int rtmlen = 0;
                        rtk = nsoftware.core.telronex40g5.a(36, typeof(Upsfreightship), ref rtmlen);
					}
					catch(Exception ex) {
					}
					// A failed or absent lookup yields "" rather than null, matching the
					// DefaultValue of "".
					return rtk == null ? "" : rtk;
				}
			}
			set {
 				if (value != null && value.Length > 0)
                    rtk = value;
                // Trace for "-": its length is 1, so the first test stores "-" in rtk, and this
                // test then resets rtk to null, so the next get recomputes the key.
                if (value == "-")
                    rtk = null;
            }
		}

		/// <summary>
		/// MyDispose runs inside try so base.Dispose still runs, detaching the component from its
		/// site, even if releasing obj throws.
		/// </summary>
		override protected void Dispose(bool disposing)
		{
			try {
				MyDispose();
			}
			finally {
				base.Dispose(disposing);
			}
		}

		/// <summary>
		/// The getter always returns the fixed build string and the setter discards its value.
		/// </summary>
		[System.ComponentModel.ParenthesizePropertyName(true),System.ComponentModel.Editor(typeof(nsoftware.InShip.AboutUpsfreightshipTypeEditor), typeof(System.Drawing.Design.UITypeEditor)),System.ComponentModel.DefaultValue("Shipping Integrator V4 - www.vendor.example"),System.ComponentModel.Description("Information about the component. Click to visit the product web page.")]
		public string About {
			get { return "Shipping Integrator V4 [Build 4335]"; }
			set { ; }
		}

		/// <summary>
		///  Information about errors during data delivery.
		/// </summary>
		[System.ComponentModel.Description("Information about errors during data delivery.")]
		public event Upsfreightship.OnErrorHandler OnError;

		/// <summary>
		///  Notification returned by the server upon successful request (if applicable).
		/// </summary>
		[System.ComponentModel.Description("Notification returned by the server upon successful request (if applicable).")]
		public event Upsfreightship.OnNotificationHandler OnNotification;

		/// <summary>
		///  Fired after the server presents its certificate to the client.
		/// </summary>
		[System.ComponentModel.Description("Fired after the server presents its certificate to the client.")]
		public event Upsfreightship.OnSSLServerAuthenticationHandler OnSSLServerAuthentication;

		/// <summary>
		///  Shows the progress of the secure connection.
		/// </summary>
		[System.ComponentModel.Description("Shows the progress of the secure connection.")]
		public event Upsfreightship.OnSSLStatusHandler OnSSLStatus;


		/// <summary>
		/// When set and the caller is not on the control's thread, every event handler is run on
		/// that control's thread through BeginInvoke.
		/// </summary>
		private System.Windows.Forms.Control invoker;

		[System.ComponentModel.Description("If set to a valid Control, all event calls are synchronized through it."),System.ComponentModel.DefaultValue(null),System.ComponentModel.Browsable(true)]
		public System.Windows.Forms.Control InvokeThrough {
			get { return (System.Windows.Forms.Control) invoker; }
			set { invoker = value; }
		}

		#region Event Handlers
		/// <summary>
		/// Builds the error args and runs OnError handlers. A handler exception is wrapped with
		/// code -1 and an "External application error: " prefix and handed to obj through the
		/// telronex40i0 cast, without raising OnError again.
		/// </summary>
		private void FireError(int errorCode, string description)
		{
			UpsfreightshipErrorEventArgs args = new UpsfreightshipErrorEventArgs();
			args._ErrorCode = errorCode;
			args._Description = description;
			System.IAsyncResult result;
			if (OnError != null) {
				try {
					// lock(this) serialises marshalled calls from several threads. The loop polls
					// IsCompleted, calling telronex40h3.a(this, 10) between checks, and EndInvoke
					// then completes the call.
					if (invoker != null && invoker.InvokeRequired)
						lock (this) {
							result = invoker.BeginInvoke(OnError, new object[]{this, args});
							while (!result.IsCompleted)
								nsoftware.core.telronex40h3.a(this, 10);
							invoker.EndInvoke(result);
						}
					else
						OnError(this, args);
				} catch (Exception ex) {
					nsoftware.core.telronex40eh throwException = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
					((nsoftware.core.telronex40i0) obj).d(throwException);
				}
			}
		}

		/// <summary>
		/// Same dispatch as FireError. If a handler throws, OnError is raised directly on the
		/// calling thread, not through invoker, with code and text taken from the wrapped
		/// exception, and the exception is then handed to obj.
		/// </summary>
		private void FireNotification(string message)
		{
			UpsfreightshipNotificationEventArgs args = new UpsfreightshipNotificationEventArgs();
			args._Message = message;
			System.IAsyncResult result;
			if (OnNotification != null) {
				try {
					if (invoker != null && invoker.InvokeRequired)
						lock (this) {
							result = invoker.BeginInvoke(OnNotification, new object[]{this, args});
							while (!result.IsCompleted)
								nsoftware.core.telronex40h3.a(this, 10);
							invoker.EndInvoke(result);
						}
					else
						OnNotification(this, args);
				} catch (Exception ex) {
					nsoftware.core.telronex40eh throwException = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
						if (OnError != null) {
							UpsfreightshipErrorEventArgs ea = new UpsfreightshipErrorEventArgs();
							ea._ErrorCode = throwException.a();
							ea._Description = throwException.b();
							OnError(this, ea);
						}
					((nsoftware.core.telronex40i0) obj).d(throwException);
				}
			}
		}

		/// <summary>
		/// Copies accept[0] into the args and writes args._Accept back after the handlers, so the
		/// one-element array carries the handler's choice back to the caller. With no handler
		/// attached, accept[0] is left unchanged.
		/// </summary>
		void nsoftware.core.telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept)
		{
			UpsfreightshipSSLServerAuthenticationEventArgs args = new UpsfreightshipSSLServerAuthenticationEventArgs();
			args._CertEncodedB = certEncoded;
			args._CertSubject = certSubject;
			args._CertIssuer = certIssuer;
			args._Status = status;
			args._Accept = accept[0];
			System.IAsyncResult result;
			if (OnSSLServerAuthentication != null) {
				try {
					if (invoker != null && invoker.InvokeRequired)
						lock (this) {
							result = invoker.BeginInvoke(OnSSLServerAuthentication, new object[]{this, args});
							while (!result.IsCompleted)
								nsoftware.core.telronex40h3.a(this, 10);
							invoker.EndInvoke(result);
						}
					else
						OnSSLServerAuthentication(this, args);
				} catch (Exception ex) {
					nsoftware.core.telronex40eh throwException = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
						if (OnError != null) {
							UpsfreightshipErrorEventArgs ea = new UpsfreightshipErrorEventArgs();
							ea._ErrorCode = throwException.a();
							ea._Description = throwException.b();
							OnError(this, ea);
						}
					((nsoftware.core.telronex40i0) obj).d(throwException);
				}
				// The write-back follows the catch, so a value a handler set before throwing is
				// still returned.
				accept[0] = args._Accept;
			}
		}

		/// <summary>
		/// Relays an SSL progress message to OnSSLStatus handlers, with the same marshalling and
		/// error handling as FireNotification.
		/// </summary>
		void nsoftware.core.telronex40bj.b2(string message)
		{
			UpsfreightshipSSLStatusEventArgs args = new UpsfreightshipSSLStatusEventArgs();
			args._Message = message;
			System.IAsyncResult result;
			if (OnSSLStatus != null) {
				try {
					if (invoker != null && invoker.InvokeRequired)
						lock (this) {
							result = invoker.BeginInvoke(OnSSLStatus, new object[]{this, args});
							while (!result.IsCompleted)
								nsoftware.core.telronex40h3.a(this, 10);
							invoker.EndInvoke(result);
						}
					else
						OnSSLStatus(this, args);
				} catch (Exception ex) {
					nsoftware.core.telronex40eh throwException = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
						if (OnError != null) {
							UpsfreightshipErrorEventArgs ea = new UpsfreightshipErrorEventArgs();
							ea._ErrorCode = throwException.a();
							ea._Description = throwException.b();
							OnError(this, ea);
						}
					((nsoftware.core.telronex40i0) obj).d(throwException);
				}
			}
		}

		#endregion

		/// <summary>
		/// The getter reads obj.et() and the setter goes through the telronex40i0 view of obj.
		/// </summary>
		[System.ComponentModel.Browsable(false),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),System.ComponentModel.Description("Gets or sets an object that can be used to synchronize access to this component.")]
		public object SyncRoot {
			get { return (object) obj.et(); }
			set { ((nsoftware.core.telronex40i0) obj).f(value); }
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Collection of shipment charges.")]
		public ChargeDetailList Charges {
			// Each get builds a new list wrapper over obj.aq(); the false flag differs from
			// References, which passes true.
			get { return new ChargeDetailList(obj.aq(), false); }
		}

		/// <summary>
		///  Specifies the contact address detail of the contact to whom to send COD funds. If not specified, sender address will be used.
		/// </summary>
		[System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Specifies the contact address detail of the contact to whom to send COD funds. If not specified, sender address will be used.")]
		public AddressDetail CODRemitToAddress {
			// A null from obj gives null, otherwise a new wrapper per get, so two gets return
			// different objects; the setter passes the unwrapped value, or null.
			get { 
				nsoftware.core.telronex40at retVal = obj.ak();
				return retVal != null ? new AddressDetail(retVal) : null;
 			}
			set { 
				try {
					obj.a(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		/// <summary>
		/// Designer serialisation finds ShouldSerialize methods by name even when private, so this
		/// property is written only while its getter returns non-null; each check builds a
		/// throwaway wrapper.
		/// </summary>
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeCODRemitToAddress()
		{
			return (CODRemitToAddress != null);
		}

		/// <summary>
		///  Specifies the contact detail of the contact to whom to send COD funds. If not specified, funds will be sent to the sender.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Specifies the contact detail of the contact to whom to send COD funds. If not specified, funds will be sent to the sender.")]
		public ContactDetail CODRemitToContact {
			get { 
				nsoftware.core.telronex40hp retVal = obj.i();
				return retVal != null ? new ContactDetail(retVal) : null;
 			}
			set { 
				try {
					obj.d(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeCODRemitToContact()
		{
			return (CODRemitToContact != null);
		}

		[System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Collection of commodity items of the shipment.")]
		public CommodityDetailList Commodities {
			get { return new CommodityDetailList(obj.ac(), false); }
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Collection of information about each of the requested documents.")]
		public DocumentInfoList Documents {
			get { return new DocumentInfoList(obj.at(), false); }
		}

		/// <summary>
		///  A set of properties related to firewall access.
		/// </summary>
		[System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Description("A set of properties related to firewall access.")]
		public Firewall Firewall {
			get { 
				nsoftware.core.telronex40ga retVal = obj.d7();
				return retVal != null ? new Firewall(retVal) : null;
 			}
			set { 
				try {
					((nsoftware.core.telronex40g6) obj).a(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall()
		{
			return (Firewall != null);
		}

		[System.ComponentModel.Browsable(false),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Collection of e-mail notifications to be sent.")]
		public NotifyDetailList Notify {
			get { return new NotifyDetailList(obj.ad(), false); }
		}

		/// <summary>
		///  Identifies the OverSeasLeg detail. Required when origin or destination is Hawaii, Alaska, and Puerto Rico.
		/// </summary>
		[System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Identifies the OverSeasLeg detail. Required when origin or destination is Hawaii, Alaska, and Puerto Rico.")]
		public OverSeasLegDetail OverSeasLeg {
			get { 
				nsoftware.core.telronex40bf retVal = obj.ae();
				return retVal != null ? new OverSeasLegDetail(retVal) : null;
 			}
			set { 
				try {
					// OverSeasLeg, CODRemitToAddress, Payor, PickupRequester, Proxy and UPSAccount
					// all call a member named a; overload resolution on the unwrapped argument
					// type picks which one runs.
					obj.a(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeOverSeasLeg()
		{
			return (OverSeasLeg != null);
		}

		/// <summary>
		///  Identifies the payor of transportation charges for the shipment.
		/// </summary>
		[System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Identifies the payor of transportation charges for the shipment.")]
		public PayorDetail Payor {
			get { 
				nsoftware.core.telronex40ax retVal = obj.r();
				return retVal != null ? new PayorDetail(retVal) : null;
 			}
			set { 
				try {
					obj.a(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializePayor()
		{
			return (Payor != null);
		}

		/// <summary>
		///  Identifies the pickup requester's contact info. Used with the EarliestPickupTime and LatestPickupTime configuration settings.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Identifies the pickup requester's contact info. Used with the EarliestPickupTime and LatestPickupTime configuration settings.")]
		public ContactDetail PickupRequester {
			get { 
				nsoftware.core.telronex40hp retVal = obj.b();
				return retVal != null ? new ContactDetail(retVal) : null;
 			}
			set { 
				try {
					obj.a(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializePickupRequester()
		{
			return (PickupRequester != null);
		}

		/// <summary>
		///  A set of properties related to proxy access.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("A set of properties related to proxy access.")]
		public Proxy Proxy {
			get { 
				nsoftware.core.telronex40ea retVal = obj.c5();
				return retVal != null ? new Proxy(retVal) : null;
 			}
			set { 
				try {
					obj.a(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy()
		{
			return (Proxy != null);
		}

		/// <summary>
		///  Identifies the recipient's address.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Identifies the recipient's address.")]
		public AddressDetail RecipientAddress {
			get { 
				nsoftware.core.telronex40at retVal = obj.az();
				return retVal != null ? new AddressDetail(retVal) : null;
 			}
			set { 
				try {
					obj.b(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientAddress()
		{
			return (RecipientAddress != null);
		}

		/// <summary>
		///  Identifies the recipient's contact info.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Identifies the recipient's contact info.")]
		public ContactDetail RecipientContact {
			get { 
				nsoftware.core.telronex40hp retVal = obj.au();
				return retVal != null ? new ContactDetail(retVal) : null;
 			}
			set { 
				try {
					obj.c(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientContact()
		{
			return (RecipientContact != null);
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(false),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible),System.ComponentModel.Description("Collection of reference numbers for the shipment.")]
		public ReferenceDetailList References {
			// Unlike the other list properties, this one passes true to its wrapper and uses
			// Visible rather than Content serialisation.
			get { return new ReferenceDetailList(obj.k(), true); }
		}

		/// <summary>
		///  Identifies the sender's address.
		/// </summary>
		[System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Identifies the sender's address.")]
		public AddressDetail SenderAddress {
			get { 
				nsoftware.core.telronex40at retVal = obj.bk();
				return retVal != null ? new AddressDetail(retVal) : null;
 			}
			set { 
				try {
					obj.c(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderAddress()
		{
			return (SenderAddress != null);
		}

		/// <summary>
		///  Identifies the sender's contact info.
		/// </summary>
		[System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Identifies the sender's contact info.")]
		public ContactDetail SenderContact {
			get { 
				nsoftware.core.telronex40hp retVal = obj.ap();
				return retVal != null ? new ContactDetail(retVal) : null;
 			}
			set { 
				try {
					obj.b(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderContact()
		{
			return (SenderContact != null);
		}

		/// <summary>
		///  Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.
		/// </summary>
		[System.ComponentModel.Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor)),System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
		public Certificate SSLAcceptServerCert {
			get { 
				nsoftware.core.telronex40a5 retVal = obj.d4();
				return retVal != null ? new Certificate(retVal) : null;
 			}
			set { 
				try {
					((nsoftware.core.telronex40g6) obj).a(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert()
		{
			return (SSLAcceptServerCert != null);
		}

		/// <summary>
		///  The certificate to be used during SSL negotiation.
		/// </summary>
		[System.ComponentModel.Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor)),System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("The certificate to be used during SSL negotiation.")]
		public Certificate SSLCert {
			get { 
				nsoftware.core.telronex40a5 retVal = obj.bp();
				return retVal != null ? new Certificate(retVal) : null;
 			}
			set { 
				try {
					obj.bq(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert()
		{
			return (SSLCert != null);
		}

		/// <summary>
		///  The server certificate for the last established connection.
		/// </summary>
		[System.ComponentModel.Browsable(true),System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("The server certificate for the last established connection."),System.ComponentModel.ReadOnly(true)]
		public Certificate SSLServerCert {
			// Read-only, with no setter; the matching ShouldSerialize returns false, so the
			// designer never writes it to code.
			get { 
				nsoftware.core.telronex40a5 retVal = obj.df();
				return retVal != null ? new Certificate(retVal) : null;
 			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert()
		{
			return false;
		}

		/// <summary>
		///  Login information for UPS.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content),System.ComponentModel.Description("Login information for UPS.")]
		public UPSAccount UPSAccount {
			get { 
				nsoftware.core.telronex40bb retVal = obj.a7();
				return retVal != null ? new UPSAccount(retVal) : null;
 			}
			set { 
				try {
					obj.a(value != null ? value.Unwrap() : null);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		private bool ShouldSerializeUPSAccount()
		{
			return (UPSAccount != null);
		}

		/// <summary>
		/// Read-only and Hidden from serialisation; the value comes straight from obj.g() as a
		/// string.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),System.ComponentModel.Description("Represents the billable weight associated with the shipment."),System.ComponentModel.DefaultValue(""),System.ComponentModel.ReadOnly(true)]
		public string BillableWeight {
			get { return obj.g(); }
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),System.ComponentModel.Description("The retrieval key for the stored BOL (Bill of Lading)."),System.ComponentModel.DefaultValue(""),System.ComponentModel.ReadOnly(true)]
		public string BOLID {
			get { return obj.d(); }
		}
	
		/// <summary>
		/// The int from obj is cast to the enum without a range check, so a number outside the enum
		/// comes back as that raw number; the setter sends the enum's int value.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.Description("The type of payment that will be used for the COD payment."),System.ComponentModel.DefaultValue(UpsfreightshipCODPayorTypes.fcodptCollect)]
		public UpsfreightshipCODPayorTypes CODPayorType {
			get { return (UpsfreightshipCODPayorTypes) obj.f(); }
			set { 
				try {
					obj.c((int) value);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.Description("The total amount of additional fees."),System.ComponentModel.DefaultValue("")]
		public string CODTotalAmount {
			get { return obj.ay(); }
			set { 
				try {
					obj.u(value);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.Description("The code that indicates the type of funds that will be used for the COD payment."),System.ComponentModel.DefaultValue(UpsfreightshipCODTypes.fcodtsCertifiedCheck)]
		public UpsfreightshipCODTypes CODType {
			get { return (UpsfreightshipCODTypes) obj.ba(); }
			set { 
				try {
					obj.o((int) value);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),System.ComponentModel.Description("Represents the dimensional weight associated with the shipment."),System.ComponentModel.DefaultValue(""),System.ComponentModel.ReadOnly(true)]
		public string DimensionalWeight {
			get { return obj.j(); }
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.Description("Describe the Handling Units (Movable Pieces) in this Shipment."),System.ComponentModel.DefaultValue("")]
		public string HandlingUnit {
			get { return obj.s(); }
			set { 
				try {
					obj.f(value);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.Description("Identifies the contact name for questions of the hazardous materials. Required when any commodity  is marked as a hazardous material."),System.ComponentModel.DefaultValue("")]
		public string HazMatContactName {
			get { return obj.u(); }
			set { 
				try {
					obj.c(value);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.Description("Identifies the contact phone for questions of the hazardous materials. Required when any commodity  is marked as a hazardous material."),System.ComponentModel.DefaultValue("")]
		public string HazMatContactPhone {
			get { return obj.o(); }
			set { 
				try {
					obj.e(value);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.Description("The service selected for the shipment."),System.ComponentModel.DefaultValue(UpsfreightshipServiceTypes.stUPSFreight)]
		public UpsfreightshipServiceTypes ServiceType {
			// Enum to int and back, as with CODPayorType; the constructor seeds the same member
			// with 0.
			get { return (UpsfreightshipServiceTypes) obj.aw(); }
			set { 
				try {
					obj.b((int) value);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),System.ComponentModel.Description("The shipment number assigned to the shipment."),System.ComponentModel.DefaultValue(""),System.ComponentModel.ReadOnly(true)]
		public string ShipmentNumber {
			get { return obj.c(); }
		}


		/// <summary>
		///  A timeout for the component.
		/// </summary>
		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.Description("A timeout for the component."),System.ComponentModel.DefaultValue(60)]
		public int Timeout {
			// Read through obj.ei() but written through obj.b0, the member the constructor seeds
			// with 60.
			get { return obj.ei(); }
			set { 
				try {
					obj.b0(value);
				}
				catch (nsoftware.core.telronex40eh e) {
					throw new InShipUpsfreightshipException(e);
				}
			}
		}

		[System.ComponentModel.Category("UPSFreightShip"),System.ComponentModel.Browsable(true),System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),System.ComponentModel.Description("Represents the total shipment charge."),System.ComponentModel.DefaultValue(""),System.ComponentModel.ReadOnly(true)]
		public string TotalCharge {
			get { return obj.am(); }
		}


		/// <summary>
		/// The exact, case-sensitive string "NodeID" is answered by telronex40v.a() without
		/// consulting obj, so "nodeid" goes to obj.be instead. Every other string is passed to obj
		/// and its result returned as a string.
		/// </summary>
		public string Config(string configurationString)
		{
			if(!rtk_pass)
			{
				nsoftware.core.telronex40g5.a(36, typeof(Upsfreightship), rtk);
				rtk_pass = true;
			}
			if (configurationString == "NodeID")
				return nsoftware.core.telronex40v.a();
			try {
				return (string) obj.be(configurationString);
			}
			catch (nsoftware.core.telronex40eh e) {
				throw new InShipUpsfreightshipException(e);
			}
		}

		/// <summary>
		/// Ensures key registration, then runs obj.e(), converting any telronex40eh into
		/// InShipUpsfreightshipException.
		/// </summary>
		public void GetShipmentDocuments()
		{
			if(!rtk_pass)
			{
				nsoftware.core.telronex40g5.a(36, typeof(Upsfreightship), rtk);
				rtk_pass = true;
			}
			try {
				obj.e();
			}
			catch (nsoftware.core.telronex40eh e) {
				throw new InShipUpsfreightshipException(e);
			}
		}

		/// <summary>
		/// Ensures key registration, then calls obj.cw(), converting any telronex40eh the same way.
		/// </summary>
		public void Reset()
		{
			if(!rtk_pass)
			{
				nsoftware.core.telronex40g5.a(36, typeof(Upsfreightship), rtk);
				rtk_pass = true;
			}
			try {
				obj.cw();
			}
			catch (nsoftware.core.telronex40eh e) {
				throw new InShipUpsfreightshipException(e);
			}
		}

	}

}
