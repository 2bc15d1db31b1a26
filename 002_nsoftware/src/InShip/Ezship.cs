/*
 * Exposes a shipping component that forms, designers or plain code can host. Most properties and
 * methods forward to one inner object held in obj: returned values are wrapped in public types,
 * and telronex40eh errors are rethrown as InShipEzshipException. The constructor builds that
 * object, seeds its settings, and checks licensing by one of several routes, recording in rtk_pass
 * whether the key check has run. The inner object calls back through the interface methods further
 * down, which raise the public events either directly or marshalled through the InvokeThrough
 * control. Dispose releases the license and then the inner object.
 */
using System;
using System.Threading;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

using nsoftware.InShip;

namespace nsoftware.InShip {
	/// <summary>
	/// LicenseManager.Validate calls for this type are answered by EzshipExtraValues, named here.
	/// The class also implements telronex40m so the inner object can call back into it.
	/// </summary>
	[LicenseProvider(typeof(EzshipExtraValues))]
	[DefaultEvent("OnSSLStatus")]
	public class Ezship : System.ComponentModel.Component, nsoftware.core.telronex40m  {
	

		/// <summary>
		/// Holds all shipping state and carries out requests; created in the constructor with this
		/// instance passed for both arguments. If that construction throws telronex40eh, the
		/// exception is swallowed and obj stays null.
		/// </summary>
		internal nsoftware.core.telronex40bo obj;
		/// <summary>
		/// Private token for LockContext and UnlockContext, so only this class can unlock the
		/// license context it swaps in.
		/// </summary>
		private static readonly object licenseManagerLock = new object();


		/// <summary>
		/// Runtime key, taken from the constructor argument or the RuntimeLicense setter, or
		/// fetched lazily by the RuntimeLicense getter; passed to telronex40g5.a when a method runs
		/// before any key check.
		/// </summary>
		private string rtk;
		/// <summary>
		/// License returned by LicenseManager.Validate on the default constructor path; released in
		/// MyDispose.
		/// </summary>
		private License lob;

		#region Event Declarations
		public delegate void OnErrorHandler(object sender, EzshipErrorEventArgs e);
		public delegate void OnNotificationHandler(object sender, EzshipNotificationEventArgs e);
		public delegate void OnSSLServerAuthenticationHandler(object sender, EzshipSSLServerAuthenticationEventArgs e);
		public delegate void OnSSLStatusHandler(object sender, EzshipSSLStatusEventArgs e);

	
		#endregion

		/// <summary>
		/// Backing delegates for the four events. The add and remove accessors change them under a
		/// lock on this instance; the raising methods read them without that lock.
		/// </summary>
		private OnErrorHandler onError;
		private OnNotificationHandler onNotification;
		private OnSSLServerAuthenticationHandler onSSLServerAuthentication;
		private OnSSLStatusHandler onSSLStatus;

		/// <summary>
		/// Always returns null, so GetHttpContext returns null as well and the constructor's
		/// HTTP-context licensing branch is never taken.
		/// </summary>
		private static object GetHttpContextBase() {
		  return null;
		}

		/// <summary>
		/// Turns any exception from the lookup into null.
		/// </summary>
		private static object GetHttpContext() {
		  try {
		    return GetHttpContextBase();
		  } catch {
		    return null;
		  }
		}

		#region Constructor/Dispose

		/// <summary>
		/// Each shorter constructor passes null for whichever of container and key it lacks.
		/// </summary>
		public Ezship() : this(null, null) { }
		public Ezship(string rtk) : this(null, rtk) { }
		public Ezship(IContainer container) : this(container, null) { }

		/// <summary>
		/// Becomes true once a key check has run. Config, GetShipmentLabels and Reset run
		/// telronex40g5.a with rtk on their first call while it is still false, for example after
		/// the LicenseManager path below.
		/// </summary>
		private bool rtk_pass = false;
		public Ezship(IContainer container, string rtk) {


			// A container that holds the component will dispose it together with its other
			// components.
			if (container != null) {
				container.Add(this);
			}


			try {
				obj = new nsoftware.core.telronex40bo(this, this);

				// These are the same calls the LabelImageType, ServiceType-like and other setters
				// make: g as in LabelImageType, i as in Provider, h as in ServiceType, a(string)
				// as in ShipDate and a(long) as in ShipmentSpecialServices, seeded with zero or
				// empty.
				obj.g(0);
				obj.i(0);
				obj.h(0);
				obj.a("");
				obj.a(0L);

				// Same call as the Timeout setter; 60 matches that property's DefaultValue.
				obj.b0(60);
			} catch (nsoftware.core.telronex40eh ex) {
			}

			// Licensing takes the first branch that applies: telronex40i0.a() returning true, then
			// an explicit key, then an HTTP context at runtime, and otherwise
			// LicenseManager.Validate.
			if (nsoftware.core.telronex40i0.a()) {
                rtk_pass = true;
			} else if (rtk != null) {
				this.rtk = rtk;
				// Checks the explicit key at once with the same 12 and type used at every
				// telronex40g5.a call, so later methods need no further check.
				nsoftware.core.telronex40g5.a(12, typeof(Ezship), rtk);
				rtk_pass = true;
			} else if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime) {
				// The current context is saved first so finally can restore it even when
				// validation throws; any exception from Validate is swallowed and rtk_pass stays
				// false.
				lock(typeof(LicenseManager)) {
					LicenseContext ctx = LicenseManager.CurrentContext;
					try {

						LicenseManager.CurrentContext = new nsoftware.core.telronex40ei();
						LicenseManager.LockContext(licenseManagerLock);
						LicenseManager.Validate(typeof(Ezship), this);
					} catch (Exception ex) {
					} finally {
						LicenseManager.UnlockContext(licenseManagerLock);
						LicenseManager.CurrentContext = ctx;
					}
				}
			} else {

				// Asks EzshipExtraValues through LicenseManager and keeps the returned License so
				// it can be released on dispose.
				lob = LicenseManager.Validate(typeof(Ezship), this);

			}



		}

		/// <summary>
		/// Releases the license before the inner object; lob is set to null so a repeated call
		/// skips it.
		/// </summary>
		private void MyDispose() {

			if (lob != null) {
				lob.Dispose();
				lob = null;
			}
			if (obj != null) obj.Dispose();




		}
		#endregion

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DefaultValue("")]
 		[Category("EzShip")]
 		[Description("Runtime license key (derived automatically from the development license).")]
		public string RuntimeLicense {
			// Returns the stored key when non-empty. Otherwise it asks telronex40g5.a for one,
			// caches the result in rtk, and returns an empty string when none comes back or the
			// call throws. The needed count it fills is not read here.
			get {
                          if ((rtk != null) && (rtk.Length > 0)) return rtk;

                          try {
                            int needed = 0;
                            rtk = nsoftware.core.telronex40g5.a(12, typeof(Ezship), ref needed);
                          } catch (Exception ex) {
                          }
                          return (rtk == null) ? "": rtk;
                        }
			set {
                          // Null and empty values are ignored, so they never clear a stored key.
                          // "-" passes the length check and is then replaced by null, which makes
                          // it the one value that clears rtk.
                          if ((value != null) && (value.Length > 0)) rtk = value;
                          if (value == "-") rtk = null;
			}
		}

		/// <summary>
		/// base.Dispose runs in finally, so the component is still removed from its container even
		/// if releasing the inner object throws.
		/// </summary>
		protected override void Dispose(bool disposing) {
			try {
				MyDispose();
			} finally {
				base.Dispose(disposing);
			}
		}
		#region Events
	
		#region OnError

		[Description("Information about errors during data delivery.")]
		public event OnErrorHandler OnError {
			// Synchronized accessors lock on this instance. Adding or removing a handler therefore
			// waits while another thread holds that lock, including during a marshalled event
			// call.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onError += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onError -= value; }
		}
		#endregion

		#region OnNotification

		[Description("Notification returned by the server upon successful request (if applicable).")]
		public event OnNotificationHandler OnNotification {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onNotification += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onNotification -= value; }
		}
		#endregion

		#region OnSSLServerAuthentication

		[Description("Fired after the server presents its certificate to the client.")]
		public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onSSLServerAuthentication += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onSSLServerAuthentication -= value; }
		}

		#endregion

		#region OnSSLStatus
		[Description("Shows the progress of the secure connection.")]
		public event OnSSLStatusHandler OnSSLStatus {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onSSLStatus += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onSSLStatus -= value; }
		}
		#endregion

		#endregion


		#region Runtime

		/// <summary>
		/// When set and InvokeRequired is true for the calling thread, every event handler runs on
		/// this control's thread.
		/// </summary>
		private System.Windows.Forms.Control invoker;

		[Browsable(true)]
 		[Description("If set to a valid Control, all event calls are synchronized through it.")]
		[DefaultValue(null)]
		public Control InvokeThrough{
			get{ return this.invoker;}
			set{this.invoker = value;}
		}

		/// <summary>
		/// Forwards to the inner object rather than using this instance, so what is locked is
		/// whatever object it holds.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
 		[Description("Gets or sets an object that can be used to synchronize access to this component.")]
		public object SyncRoot { get{ return obj.et();} set { obj.f(value);} }
		#endregion
    
		

		/// <summary>
		/// The value is fixed and the setter discards input; the property exists so the designer
		/// can show AboutEzshipTypeEditor.
		/// </summary>
		[DefaultValue("Shipping Integrator V4 - www.nsoftware.com")]
		[Description("Information about the component. Click to visit the product web page.")]
		[Editor(typeof(AboutEzshipTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[ParenthesizePropertyName(true)]
		public string About {
			get{
       	return "Shipping Integrator V4 [Build 4335]";
			} set{}
		}
		#region AbstractEvent Invokation
		/// <summary>
		/// Error callback from the inner object. Off the control's thread, the handler is queued
		/// with BeginInvoke and this thread calls telronex40h3.a(this, 10) in a loop until the call
		/// completes, then EndInvoke ends it. A handler exception is wrapped with code -1 and
		/// passed to the inner object's d; unlike the other raisers it is not reported through
		/// OnError, so a throwing OnError handler is not called again for its own failure.
		/// </summary>
		void nsoftware.core.telronex40m.a(int errorCode, string description) {
			{
				if (onError != null) {
					EzshipErrorEventArgs e = new EzshipErrorEventArgs();
					e._ErrorCode = errorCode;
					e._Description = description;
					try {
						if ((invoker != null) && (invoker.InvokeRequired)) {

							// The lock is held for the whole wait, so marshalled raises from other
							// threads and the event accessors queue behind this call.
							lock(this) {
								IAsyncResult res = invoker.BeginInvoke(onError, new object[] {this, e});
								while(!res.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
								invoker.EndInvoke(res);
							}

						}
						else {
							onError(this, e);
						}
					} catch (System.Exception ex) {

                                        nsoftware.core.telronex40eh cne = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);

                                        ((nsoftware.core.telronex40i0) obj).d(cne);

					}

				}

		}
		}

		/// <summary>
		/// Same marshalling as the error callback. A handler exception is first reported through
		/// OnError, called directly on the current thread even when InvokeThrough is set, and then
		/// passed to the inner object's d.
		/// </summary>
		private void FireNotification(string message) {
			{
				if (onNotification != null) {
					EzshipNotificationEventArgs e = new EzshipNotificationEventArgs();
					e._Message = message;
					try {
						if ((invoker != null) && (invoker.InvokeRequired)) {

							lock(this) {
								IAsyncResult res = invoker.BeginInvoke(onNotification, new object[] {this, e});
								while(!res.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
								invoker.EndInvoke(res);
							}

						}
						else {
							onNotification(this, e);
						}
					} catch (System.Exception ex) {

                                        nsoftware.core.telronex40eh cne = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);

                                        if (onError != null) {
                                                EzshipErrorEventArgs eerr = new EzshipErrorEventArgs();
                                                eerr._ErrorCode = cne.a();
                                                eerr._Description = cne.b();
                                                onError(this, eerr);
                                        }

                                        ((nsoftware.core.telronex40i0) obj).d(cne);

					}

				}

		}
		}

		/// <summary>
		/// accept is a one-element in/out flag. Its first item seeds e._Accept, and after the
		/// handler runs e._Accept is written back, so a handler can accept a certificate the inner
		/// object marked rejected, or the reverse. With no handler attached the array is left
		/// untouched.
		/// </summary>
		void nsoftware.core.telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept) {
			{
				if (onSSLServerAuthentication != null) {
					EzshipSSLServerAuthenticationEventArgs e = new EzshipSSLServerAuthenticationEventArgs();
					e._CertEncodedB = certEncoded;
					e._CertSubject = certSubject;
					e._CertIssuer = certIssuer;
					e._Status = status;
					e._Accept = accept[0];
					try {
						if ((invoker != null) && (invoker.InvokeRequired)) {

							lock(this) {
								IAsyncResult res = invoker.BeginInvoke(onSSLServerAuthentication, new object[] {this, e});
								while(!res.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
								invoker.EndInvoke(res);
							}

						}
						else {
							onSSLServerAuthentication(this, e);
						}
					} catch (System.Exception ex) {

                                        nsoftware.core.telronex40eh cne = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);

                                        if (onError != null) {
                                                EzshipErrorEventArgs eerr = new EzshipErrorEventArgs();
                                                eerr._ErrorCode = cne.a();
                                                eerr._Description = cne.b();
                                                onError(this, eerr);
                                        }

                                        ((nsoftware.core.telronex40i0) obj).d(cne);

					}

					// This sits after the catch, so a value the handler set before throwing still
					// takes effect.
					accept[0] = e._Accept;
				}

		}
		}

		/// <summary>
		/// Progress messages about the secure connection, raised with the same marshalling and
		/// error reporting as FireNotification.
		/// </summary>
		void nsoftware.core.telronex40bj.b2(string message) {
			{
				if (onSSLStatus != null) {
					EzshipSSLStatusEventArgs e = new EzshipSSLStatusEventArgs();
					e._Message = message;
					try {
						if ((invoker != null) && (invoker.InvokeRequired)) {

							lock(this) {
								IAsyncResult res = invoker.BeginInvoke(onSSLStatus, new object[] {this, e});
								while(!res.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
								invoker.EndInvoke(res);
							}

						}
						else {
							onSSLStatus(this, e);
						}
					} catch (System.Exception ex) {

                                        nsoftware.core.telronex40eh cne = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);

                                        if (onError != null) {
                                                EzshipErrorEventArgs eerr = new EzshipErrorEventArgs();
                                                eerr._ErrorCode = cne.a();
                                                eerr._Description = cne.b();
                                                onError(this, eerr);
                                        }

                                        ((nsoftware.core.telronex40i0) obj).d(cne);

					}

				}

		}
		}
		#endregion


		#region Lite Properties


        [Description("Login information for the specified Provider.")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("EzShip")]
        public EzAccount Account {
            // Each read wraps the inner value in a new EzAccount, so two reads return different
            // wrapper instances; a null inner value reads as null, and null is passed through on
            // set.
            get { nsoftware.core.telronex40cj x = obj.h(); return (x == null) ? null : new EzAccount(x); }
            set {
                try {
                    obj.a((value == null) ? null : value.Unwrap());
                }
                    catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
            }
        }

        /// <summary>
        /// The designer calls ShouldSerialize followed by the property name to decide whether to
        /// write the value; here that is whenever the inner object holds an account.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeAccount() {
 		  return Account != null;
 		}

		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Description("A set of properties related to firewall access.")]
		[Category("EzShip")]
		public Firewall Firewall {
			get { nsoftware.core.telronex40ga x = obj.p(); return (x == null) ? null : new Firewall(x); }
			set { 
				try {
					obj.a((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall() {
			return Firewall != null;
		}

		[Description("Collection of packages contained in the shipment.")]
		[Category("EzShip")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(false)]
		public PackageDetailList Packages {
			// A new list over obj.q() is built on every read, so the property has no setter; items
			// are changed through the list.
			get { return new PackageDetailList(obj.q(), false); }
		}
		[Description("Identifies the payor of transportation charges for the requested shipment.")]
		[Category("EzShip")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		public PayorDetail Payor {
			get { nsoftware.core.telronex40ax x = obj.g(); return (x == null) ? null : new PayorDetail(x); }
			set { 
				try {
					obj.a((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializePayor() {
			return Payor != null;
		}

		[Description("A set of properties related to proxy access.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		[Category("EzShip")]
		public Proxy Proxy {
			get { nsoftware.core.telronex40ea x = obj.f(); return (x == null) ? null : new Proxy(x); }
			set { 
				try {
					obj.a((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy() {
			return Proxy != null;
		}

		[Description("Identifies the recipient's address.")]
		[Browsable(true)]
		[Category("EzShip")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AddressDetail RecipientAddress {
			// RecipientAddress and SenderAddress share a wrapper type and are told apart only by
			// which setter overload runs: a for the recipient, b for the sender.
			get { nsoftware.core.telronex40at x = obj.j(); return (x == null) ? null : new AddressDetail(x); }
			set { 
				try {
					obj.a((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientAddress() {
			return RecipientAddress != null;
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Category("EzShip")]
		[Browsable(true)]
		[Description("Identifies the recipient's contact info.")]
		public ContactDetail RecipientContact {
			get { nsoftware.core.telronex40hp x = obj.e(); return (x == null) ? null : new ContactDetail(x); }
			set { 
				try {
					obj.a((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientContact() {
			return RecipientContact != null;
		}
		[Description("Identifies the sender's address.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		[Category("EzShip")]
		public AddressDetail SenderAddress {
			// Must keep calling obj.b on set; obj.a with the same type is RecipientAddress.
			get { nsoftware.core.telronex40at x = obj.d(); return (x == null) ? null : new AddressDetail(x); }
			set { 
				try {
					obj.b((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderAddress() {
			return SenderAddress != null;
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		[Description("Identifies the sender's contact info.")]
		[Category("EzShip")]
		public ContactDetail SenderContact {
			// Set through obj.b, while RecipientContact uses obj.a with the same type.
			get { nsoftware.core.telronex40hp x = obj.r(); return (x == null) ? null : new ContactDetail(x); }
			set { 
				try {
					obj.b((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderContact() {
			return SenderContact != null;
		}

		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Category("EzShip")]
		[Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
		public Certificate SSLAcceptServerCert {
			get { nsoftware.core.telronex40a5 x = obj.o(); return (x == null) ? null : new Certificate(x); }
			set { 
				try {
					obj.a((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert() {
			return SSLAcceptServerCert != null;
		}
		[Browsable(true)]
		[Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Category("EzShip")]
		[Description("The certificate to be used during SSL negotiation.")]
		public Certificate SSLCert {
			// Set through obj.b, while SSLAcceptServerCert uses obj.a with the same type.
			get { nsoftware.core.telronex40a5 x = obj.i(); return (x == null) ? null : new Certificate(x); }
			set { 
				try {
					obj.b((value == null) ? null : value.Unwrap());
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert() {
			return SSLCert != null;
		}

		[Browsable(true)]
		[Category("EzShip")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[ReadOnly(true)]
		[Description("The server certificate for the last established connection.")]
		public Certificate SSLServerCert {
			// Read-only, and its ShouldSerialize method returns false, so the designer never
			// writes it.
			get { nsoftware.core.telronex40a5 x = obj.u(); return (x == null) ? null : new Certificate(x); }
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert() {
			return false;
		}

		[Browsable(true)]
		[DefaultValue(EzshipLabelImageTypes.itNone)]
		[Category("EzShip")]
		[Description("Type of image or printer commands the label is to be formatted in.")]
		public EzshipLabelImageTypes LabelImageType {
			// The inner integer is cast to the enum without a range check, so an unknown value
			// reads as an unnamed enum value.
			get { return (EzshipLabelImageTypes) obj.n(); }
			set { 
				try {
					obj.g((int) value);
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(true)]
		[ReadOnly(true)]
		[DefaultValue("")]
		[Description("Tracking number assigned to the whole MPS shipment.")]
		[Category("EzShip")]
		public string MasterTrackingNumber {
			get { return obj.s(); }
		}

		[Browsable(true)]
		[DefaultValue(EzshipProviders.pFedEx)]
		[Category("EzShip")]
		[Description("Which provider to use.")]
		public EzshipProviders Provider {
			// Set through obj.i with the enum's integer value; read back through obj.b.
			get { return (EzshipProviders) obj.b(); }
			set { 
				try {
					obj.i((int) value);
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}

		[Category("EzShip")]
		[DefaultValue(ServiceTypes.stUnspecified) ]
		[Description("Identifies the domestic service to use in a ship request.")]
		[Browsable(true)]
		public ServiceTypes ServiceType {
			get { return (ServiceTypes) obj.m(); }
			set {
				try {
					obj.h((int) value);
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[Browsable(true)]
		[DefaultValue("")]
		[Category("EzShip")]
		[Description("Date package will be mailed.")]
		public string ShipDate {
			// Passed to the inner object as given; format checks, if any, surface as
			// InShipEzshipException.
			get { return obj.a(); }
			set {
				try {
					obj.a(value);
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
           
		[Browsable(true)]
		[DefaultValue(0L)]
		[Category("EzShip")]
		[Description("Contains the collection of special services offered.")]
		public long ShipmentSpecialServices{
			// Written through the long overload of obj.a; ShipDate uses the string overload of the
			// same name.
			get { return obj.k(); }
			set {
				try {
					obj.a(value);
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}

		[Browsable(true)]
		[DefaultValue(60)]
		[Category("EzShip")]
		[Description("A timeout for the component.")]
		public int Timeout{
			// Read through obj.ei and written through obj.b0, the call the constructor seeds with
			// 60.
			get { return obj.ei(); }
			set {
				try {
					obj.b0(value);
				}
 				catch (nsoftware.core.telronex40eh e) { throw new InShipEzshipException(e); }
			}
		}
		[Browsable(true)]
		[DefaultValue("")]
		[ReadOnly(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Category("EzShip")]
		[Description("The total net charge applied to the whole shipment (specific to the AccountNumber ).")]
		public string TotalNetCharge {
			get { return obj.l(); }
		}

		#endregion


		#region Methods

		/// <summary>
		/// Runs the pending key check first. "NodeID" is answered by telronex40v.a() without the
		/// inner object; any other string goes to obj.be, whose telronex40eh errors become
		/// InShipEzshipException.
		/// </summary>
		public string Config(string configurationString){
			if (!rtk_pass) {
				nsoftware.core.telronex40g5.a(12, typeof(Ezship), rtk);
				rtk_pass = true;
			}
			if (configurationString == "NodeID") {
				return nsoftware.core.telronex40v.a();
			}
			try {
				return obj.be(configurationString);
			}
 			catch (nsoftware.core.telronex40eh e) {
   		 throw new InShipEzshipException(e); 
 		}
 		}
		/// <summary>
		/// Same pending key check, then obj.c; results are read afterwards through properties such
		/// as MasterTrackingNumber and TotalNetCharge.
		/// </summary>
		public void GetShipmentLabels(){
			if (!rtk_pass) {
				nsoftware.core.telronex40g5.a(12, typeof(Ezship), rtk);
				rtk_pass = true;
			}
  try {
   obj.c();
 }
 catch (nsoftware.core.telronex40eh e) {
   throw new InShipEzshipException(e); 
 }
 }
		/// <summary>
		/// Same pending key check, then obj.t with the same error wrapping.
		/// </summary>
		public void Reset(){
			if (!rtk_pass) {
				nsoftware.core.telronex40g5.a(12, typeof(Ezship), rtk);
				rtk_pass = true;
			}
  try {
   obj.t();
 }
 catch (nsoftware.core.telronex40eh e) {
   throw new InShipEzshipException(e); 
 }
 }

		#endregion

		

	}

}
