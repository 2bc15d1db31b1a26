namespace nsoftware.InShip
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.CompilerServices;

    /// <summary>The UPSFreightRates component is used to obtain UPS Freight shipping rates for delivery.</summary>
    /// <remarks>
    /// The UPSFreightRates component is used to retrieve a list of the costs associated with a shipment based on the information provided.
    ///   #Authenticating<br />
    ///   The authentication (user name and password) is provided in the #UPSAccount properties. These are the same credentials that you use when logging in to UPS's website.
    ///   <br />
    ///   <br />
    ///   #Lists<br />
    ///   The <B>Charges</B> list is a multi-dimensional array containing information about each charge that is applicable for the shipment.
    /// </remarks>
    [DefaultEvent("OnSSLStatus")]
    [LicenseProvider(typeof(nsoftware.InShip.UpsfreightratesExtraValues))]
    public class Upsfreightrates : System.ComponentModel.Component, nsoftware.core.telronex40gx
    {
        internal nsoftware.core.telronex40gy obj;

        private string rtk;
        private System.ComponentModel.License license = null;

        // ErrorHandler
        public delegate void OnErrorHandler(object sender, UpsfreightratesErrorEventArgs e);
        private OnErrorHandler errorHandler;
        // NotificationHandler
        public delegate void OnNotificationHandler(object sender, UpsfreightratesNotificationEventArgs e);
        private OnNotificationHandler notificationHandler;
        // SSLServerAuthenticationHandler
        public delegate void OnSSLServerAuthenticationHandler(object sender, UpsfreightratesSSLServerAuthenticationEventArgs e);
        private OnSSLServerAuthenticationHandler sslServerAuthenticationHandler;
        // SSLStatusHandler
        public delegate void OnSSLStatusHandler(object sender, UpsfreightratesSSLStatusEventArgs e);
        private OnSSLStatusHandler sslStatusHandler;

        private System.Windows.Forms.Control invoker = null;

        /// <summary>
        /// This always returns null, and GetHttpContext wraps it so any exception also becomes
        /// null. As shown, the HTTP-context branch of the constructor is never taken.
        /// </summary>
        private static object GetHttpContextBase()
        {
            return null;
        }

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

        /// <summary>Creates a new Upsfreightrates component.</summary>
        public Upsfreightrates() : this(null, null)
        {
        }

        /// <summary>Creates a new Upsfreightrates component.</summary>
        public Upsfreightrates(string rtk) : this(null, rtk)
        {
        }

        /// <summary>Creates a new Upsfreightrates component.</summary>
        public Upsfreightrates(System.ComponentModel.IContainer container) : this(container, null)
        {
        }

        private bool rtk_pass = false;

        private static readonly object licenseManagerLock = new object();

        /// <summary>Creates a new Upsfreightrates component.</summary>
        public Upsfreightrates(System.ComponentModel.IContainer container, string rtk)
        {
            // Required to use the designer.
            if(container != null) {
                // Adding to the container first lets the designer track and dispose this
                // component.
                container.Add(this);
            }

            // The default values below match the DefaultValue attributes on CODType,
            // RequestedService and Timeout (60), so designer serialisation treats a fresh instance
            // as unchanged. Any telronex40eh raised while setting them is swallowed, which leaves obj
            // possibly set up only in part rather than failing construction.
            try {
                // obj is created before the license checks, so MyDispose and the properties find
                // it in place whichever license branch runs.
                obj = new nsoftware.core.telronex40gy(this, this);
                obj.c(0);
                obj.u("");
                obj.o((int)(nsoftware.InShip.UpsfreightratesCODTypes)nsoftware.InShip.UpsfreightratesCODTypes.fcodtsCertifiedCheck);
                obj.f("");
                obj.a("");
                obj.a((int)(nsoftware.InShip.UpsfreightratesRequestedServices)nsoftware.InShip.UpsfreightratesRequestedServices.stUPSFreight);
                obj.b("");
                obj.b0(60);
            }
            catch (nsoftware.core.telronex40eh) {}

            // When this check passes, the constructor returns early with rtk_pass set. No runtime
            // key is recorded and no LicenseManager validation runs.
            if (nsoftware.core.telronex40i0.a()) {
                rtk_pass = true;
                return;
            }

            // An explicit key passed to the constructor is stored and checked at once. The check
            // is never repeated later, because rtk_pass becomes true.
            if (rtk != null) {
                this.rtk = rtk;
                nsoftware.core.telronex40g5.a(35, typeof(Upsfreightrates), rtk);
                rtk_pass = true;
            } else if (GetHttpContext() != null && System.ComponentModel.LicenseManager.CurrentContext.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime) {
                // cause license validation to fail by verifying with an empty context.
                lock (typeof(System.ComponentModel.LicenseManager)) {
                    System.ComponentModel.LicenseContext prevCtx = System.ComponentModel.LicenseManager.CurrentContext;
                    try {
                        // LicenseManager's context is process-wide. The previous context is saved,
                        // a different one is swapped in while the context is locked, and the
                        // finally block unlocks and restores it even if Validate throws. Without
                        // the restore, later license checks elsewhere in the process would run
                        // against the swapped context.
                        System.ComponentModel.LicenseManager.CurrentContext =
                            new nsoftware.core.telronex40ei();
                        // LockContext must be paired with UnlockContext using the same key object.
                        // The static licenseManagerLock is that key, and it is shared by every
                        // instance.
                        System.ComponentModel.LicenseManager.LockContext(licenseManagerLock);
                        System.ComponentModel.LicenseManager.Validate(typeof(nsoftware.InShip.Upsfreightrates), this);
                    } catch (Exception) {
                    } finally {
                        System.ComponentModel.LicenseManager.UnlockContext(licenseManagerLock);
                        System.ComponentModel.LicenseManager.CurrentContext = prevCtx;
                    }
                }
            } else {
                // In the default branch a failed validation throws out of the constructor, because
                // nothing catches it here. The returned license is kept so MyDispose can release
                // it.
                license = System.ComponentModel.LicenseManager.Validate(typeof(nsoftware.InShip.Upsfreightrates), this);
            }
        }

        private void MyDispose()
        {
            // The license is released and nulled so a second dispose does not release it twice.
            // obj is not nulled, so a second call disposes it again.
            if (license != null) {
                license.Dispose();
                license = null;
            }
            if (obj != null) obj.Dispose();
        }

        [Category("UPSFreightRates"), Description("Runtime license key (derived automatically from the development license)."), DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(false)]
        public string RuntimeLicense
        {
            get
            {
                // A cached non-empty key is returned without recomputation. An empty or null rtk
                // triggers derivation.
                if (rtk != null && rtk.Length > 0) return rtk;
                try
                {
                    int p = 0;
                    // Any failure to derive the key is ignored, and the getter then returns ""
                    // rather than null.
                    rtk = nsoftware.core.telronex40g5.a(35, typeof(nsoftware.InShip.Upsfreightrates), ref p);
                }
                catch (Exception)
                {
                }
                return (rtk != null) ? rtk : "";
            }
            set
            {
                // Null or "" is ignored, so the current key is kept. "-" is the only value that
                // clears the key, which makes the next get try to derive it again.
                if (value != null && value.Length > 0) rtk = value;
                if (value == "-") rtk = null;
            }
        }

        protected override void Dispose(bool disposing)
        {
            // The finally block makes sure base.Dispose runs even if releasing the license or obj
            // throws.
            try
            {
                MyDispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        [EditorAttribute(typeof(nsoftware.InShip.AboutUpsfreightratesTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
        [System.ComponentModel.ParenthesizePropertyName(true)]
        [System.ComponentModel.Description("Information about the component. Click to visit the product web page.")]
        [System.ComponentModel.DefaultValue("Shipping Integrator V4 - www.vendor.example")]
        public string About
        {
            get 
            { 
                // The getter ignores any stored value and always returns the fixed build string.
                // The setter discards its value so the designer can still write the property.
                return "Shipping Integrator V4 [Build 4335]"; 
            }
            set {}
        }


        /// <summary>Information about errors during data delivery.</summary>
        /// <remarks>
        /// The OnError event is fired in case of exceptional conditions during shipping/tracking/locating transactions.
        /// 
        /// The *ErrorCode* parameter will indicate the error code, and the *Description* parameter will contain a textual description of the error.
        /// 
        /// </remarks>
        [Description("Information about errors during data delivery.")]
        public event OnErrorHandler OnError
        {
            // Synchronized add and remove lock on the instance. Raising code reads the delegate
            // field without that lock, so it always sees either the whole old list or the whole
            // new list.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { errorHandler = (OnErrorHandler)System.Delegate.Combine(errorHandler, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { errorHandler = (OnErrorHandler)System.Delegate.Remove(errorHandler, value); }
        }

        void FireError(int errorCode, string description)
        {
            // With no subscriber, no event args are built and nothing is reported, including the
            // error itself.
            if (errorHandler != null) {
                UpsfreightratesErrorEventArgs e = new UpsfreightratesErrorEventArgs();
                e._ErrorCode = errorCode;
                e._Description = description;
                try {
                    // Marshalling happens only when a control is set and the current thread is not
                    // that control's thread. Otherwise the handler runs synchronously on the
                    // calling thread.
                    if (invoker != null && invoker.InvokeRequired) {
                        lock (this) {
                            // The lock on this component serialises marshalled raises, so only one
                            // BeginInvoke per instance is waiting on the control's thread at a
                            // time. The wait loop below polls IsCompleted in 10-unit steps rather
                            // than blocking on the wait handle, and EndInvoke then rethrows any
                            // handler exception so the catch below sees it.
                            System.IAsyncResult ar = invoker.BeginInvoke(errorHandler, new object[] { this, e });
                            while(!ar.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
                            invoker.EndInvoke(ar);
                        }
                    } else {
                        errorHandler(this, e);
                    }
                }
                catch(Exception ie_e) {
                    // A handler exception is wrapped with code -1 and the "External application
                    // error: " prefix, then passed back through obj's d method instead of escaping
                    // from this callback. OnError is not raised again here, because this path is
                    // the OnError raise itself.
                    nsoftware.core.telronex40eh ex = new nsoftware.core.telronex40eh(ie_e, -1, "External application error: " + ie_e.Message);
                    ((nsoftware.core.telronex40i0)obj).d(ex);
                }
            }
        }
 
 
 
 
 
 
        /// <summary>Notification returned by the server upon successful request (if applicable).</summary>
        /// <remarks>
        /// If any request against the associated UPS or UPS Freight Account provides notification, the notification information will be fired using this event.
        /// </remarks>
        [Description("Notification returned by the server upon successful request (if applicable).")]
        public event OnNotificationHandler OnNotification
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { notificationHandler = (OnNotificationHandler)System.Delegate.Combine(notificationHandler, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { notificationHandler = (OnNotificationHandler)System.Delegate.Remove(notificationHandler, value); }
        }

        void FireNotification(string message)
        {
            // With no subscriber, the message is dropped.
            if (notificationHandler != null) {
                UpsfreightratesNotificationEventArgs e = new UpsfreightratesNotificationEventArgs();
                e._Message = message;
                try {
                    if (invoker != null && invoker.InvokeRequired) {
                        lock (this) {
                            System.IAsyncResult ar = invoker.BeginInvoke(notificationHandler, new object[] { this, e });
                            while(!ar.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
                            invoker.EndInvoke(ar);
                        }
                    } else {
                        notificationHandler(this, e);
                    }
                }
                catch(Exception ie_e) {
                    nsoftware.core.telronex40eh ex = new nsoftware.core.telronex40eh(ie_e, -1, "External application error: " + ie_e.Message);
                    // A failing Notification handler is reported through OnError first. That call
                    // is direct rather than marshalled through InvokeThrough, so it runs on the
                    // current thread even when a control is set.
                    if (errorHandler != null) {
                        UpsfreightratesErrorEventArgs e_err = new UpsfreightratesErrorEventArgs();
                        e_err._ErrorCode = ex.a();
                        e_err._Description = ex.b();
                        errorHandler(this, e_err);
                    }
                    ((nsoftware.core.telronex40i0)obj).d(ex);
                }
            }
        }
 
 
 
 
 
 
        /// <summary>Fired after the server presents its certificate to the client.</summary>
        /// <remarks>This event is fired for informational and decision-making purposes. If the {{*ssl}}AcceptServerCert property is not set, and no event is handled, the component will default to accepting the first certificate received.
        /// **\** If neither {{*ssl}}AcceptServerCert nor {{*ssl}}CertStore have not been set, all server certificates will be accepted unconditionally, and this event will only be fired for informational purposes. If {{*ssl}}AcceptServerCert or {{*ssl}}CertStore have been set, this event also establishes whether the server certificate is accepted or rejected.
        /// 
        /// **\**The certificate received may be examined in its entirety through the {{*ssl}}ServerCert property.
        /// 
        /// The parameters {{e.CertEncoded}}, {{e.CertSubject}}, and {{e.CertIssuer}} show the encoded details of the server certificate. (When using the C++ library, the {{e.CertEncoded}} pointer is valid only during the event. To use it outside of the event body, you must make a local copy.) The {{Status}} parameter contains a text message indicating whether the certificate is valid. Use {{e.Accept}} to accept or reject the certificate based on the information provided.
        /// 
        /// Note: If {{*ssl}}CertStore has been set, the Accept parameter will be ignored. The component will handle the acceptance or rejection of the certificate.</remarks>
        [Description("Fired after the server presents its certificate to the client.")]
        public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { sslServerAuthenticationHandler = (OnSSLServerAuthenticationHandler)System.Delegate.Combine(sslServerAuthenticationHandler, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { sslServerAuthenticationHandler = (OnSSLServerAuthenticationHandler)System.Delegate.Remove(sslServerAuthenticationHandler, value); }
        }

        void nsoftware.core.telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept)
        {
            // With no subscriber, accept[0] is left as the caller passed it.
            if (sslServerAuthenticationHandler != null) {
                UpsfreightratesSSLServerAuthenticationEventArgs e = new UpsfreightratesSSLServerAuthenticationEventArgs();
                e._CertEncodedB = certEncoded;
                e._CertSubject = certSubject;
                e._CertIssuer = certIssuer;
                e._Status = status;
                // The incoming accept value seeds e.Accept. A handler that leaves it untouched
                // therefore keeps the component's own verdict.
                e._Accept = accept[0];
                try {
                    if (invoker != null && invoker.InvokeRequired) {
                        lock (this) {
                            System.IAsyncResult ar = invoker.BeginInvoke(sslServerAuthenticationHandler, new object[] { this, e });
                            while(!ar.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
                            invoker.EndInvoke(ar);
                        }
                    } else {
                        sslServerAuthenticationHandler(this, e);
                    }
                }
                catch(Exception ie_e) {
                    nsoftware.core.telronex40eh ex = new nsoftware.core.telronex40eh(ie_e, -1, "External application error: " + ie_e.Message);
                    if (errorHandler != null) {
                        UpsfreightratesErrorEventArgs e_err = new UpsfreightratesErrorEventArgs();
                        e_err._ErrorCode = ex.a();
                        e_err._Description = ex.b();
                        errorHandler(this, e_err);
                    }
                    ((nsoftware.core.telronex40i0)obj).d(ex);
                }
                // Copying Accept back into the caller's one-element array is how the decision
                // reaches the caller. It runs after the catch, so a handler that throws still
                // returns whatever Accept held when it threw. With no handler attached, accept[0]
                // stays as it came in.
                accept[0] = e._Accept;
            }
        }
 
 
 
 
 
 
        /// <summary>Shows the progress of the secure connection.</summary>
        /// <remarks>This event is fired to indicate changes in the secure connection.</remarks>
        [Description("Shows the progress of the secure connection.")]
        public event OnSSLStatusHandler OnSSLStatus
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { sslStatusHandler = (OnSSLStatusHandler)System.Delegate.Combine(sslStatusHandler, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { sslStatusHandler = (OnSSLStatusHandler)System.Delegate.Remove(sslStatusHandler, value); }
        }

        void nsoftware.core.telronex40bj.b2(string message)
        {
            // With no subscriber, the status message is dropped.
            if (sslStatusHandler != null) {
                UpsfreightratesSSLStatusEventArgs e = new UpsfreightratesSSLStatusEventArgs();
                e._Message = message;
                try {
                    if (invoker != null && invoker.InvokeRequired) {
                        lock (this) {
                            System.IAsyncResult ar = invoker.BeginInvoke(sslStatusHandler, new object[] { this, e });
                            while(!ar.IsCompleted) nsoftware.core.telronex40h3.a(this, 10);
                            invoker.EndInvoke(ar);
                        }
                    } else {
                        sslStatusHandler(this, e);
                    }
                }
                catch(Exception ie_e) {
                    nsoftware.core.telronex40eh ex = new nsoftware.core.telronex40eh(ie_e, -1, "External application error: " + ie_e.Message);
                    // As with the other events, a failing SSLStatus handler is reported directly
                    // through OnError and then passed on to obj's d method.
                    if (errorHandler != null) {
                        UpsfreightratesErrorEventArgs e_err = new UpsfreightratesErrorEventArgs();
                        e_err._ErrorCode = ex.a();
                        e_err._Description = ex.b();
                        errorHandler(this, e_err);
                    }
                    ((nsoftware.core.telronex40i0)obj).d(ex);
                }
            }
        }
 
 
 
 
 
        /// <summary>If set to a valid Control, all event calls are synchronized through it.</summary>
        /// <remarks>
        /// Unless this property is set, events will not be synchronized with any control's message loop. This is sometimes desirable, but if set to a valid Control (via Control.Handle), all further event calls will be synchronized through that Control's message loop, and the user will not have to worry about calling Control.Invoke.
        /// Example: [C#]<br />axUpsfreightrates1.InvokeThrough = this;<br /># Upsfreightrates axUpsfreightrates1;<br /></remarks>
        [DefaultValue(null), Description("If set to a valid Control, all event calls are synchronized through it."), Browsable(true)]
        public System.Windows.Forms.Control InvokeThrough
        {
            get { return this.invoker; }
            // The control is stored as given. Setting null makes every later event run on the
            // raising thread.
            set { this.invoker = value; }
        }


        /// <summary>Gets or sets an object that can be used to synchronize access to this component.</summary>
        /// <remarks>
        /// Setting this property to an instance of System.Windows.Forms.Control will cause the component to synchronize method calls and event handlers. If the event handler resides on the main thread of an application, Control.Invoke will be used to transfer execution to the main thread in a thread-safe way.
        /// </remarks>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("Gets or sets an object that can be used to synchronize access to this component.")]
        public object SyncRoot
        {
            // SyncRoot is kept by obj, not in this class. The setter passes the value straight
            // through.
            get { return this.obj.et(); }
            set { ((nsoftware.core.telronex40i0)obj).f(value); }
        }
    
        /// <summary>Collection of shipment charges.</summary>
        /// <remarks>
        /// The *Charges* properties are a multi-dimensional array that contains the charge details about each charge.
        /// For each index the following properties apply:
        /// &nbsp;&nbsp;FreightCharges[CodeValue] indicates other charges.
        /// &nbsp;&nbsp;FreightCharges[CodeValue] indicates transportation charges.
        /// &nbsp;&nbsp;AccessorialCharges[CodeValue] is the monetary amount of the charge.
        /// &nbsp;&nbsp;AccessorialCharges[CurrencyCode] indicates the currency code.
        /// 
        /// The following types of charges are available:
        /// 
        /// ChargeCode&nbsp;&nbsp;&nbsp;Charge
        /// ACC&nbsp;&nbsp;&nbsp;Appointment Delivery
        /// CFC&nbsp;&nbsp;&nbsp;Commercial Invoice Fee
        /// HAN&nbsp;&nbsp;&nbsp;Handling Unit
        /// HST&nbsp;&nbsp;&nbsp;Harmonized Sales Tax
        /// ICC&nbsp;&nbsp;&nbsp;Inside City Delivery
        /// IFD&nbsp;&nbsp;&nbsp;Inside Resident Delivery
        /// IRD&nbsp;&nbsp;&nbsp;Inside Residential Delivery
        /// IRP&nbsp;&nbsp;&nbsp;Inside Residential Pickup
        /// LGD&nbsp;&nbsp;&nbsp;Liftgate Delivery
        /// LGP&nbsp;&nbsp;&nbsp;Liftgate Pickup
        /// OSD&nbsp;&nbsp;&nbsp;Overseas Delivery Charge
        /// OSP&nbsp;&nbsp;&nbsp;Overseas Pickup Charge
        /// OTH&nbsp;&nbsp;&nbsp;Other Charges
        /// RAC&nbsp;&nbsp;&nbsp;Residential Address Surcharge
        /// RSH&nbsp;&nbsp;&nbsp;Redirect Service Charge
        /// TRS&nbsp;&nbsp;&nbsp;Transportation Charges (See coupon usage instructions)
        /// 
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("Collection of shipment charges.")]
        public ChargeDetailList Charges
        { 
            // Each get wraps obj's list in a new ChargeDetailList, so two reads give two different
            // wrapper instances. The false flag is passed unchanged to the list wrapper.
            get { return new ChargeDetailList(this.obj.aq(), false); }
        }

        /// <summary>Collection of commodity items of the shipment.</summary>
        /// <remarks>
        /// The Commodities list holds information about each commodity in the shipment.
        /// The following table indicates the required data for each type of shipment:
        /// 
        /// -------------------------------
        /// Origin &amp; Destination Region
        /// UnitPrice Required
        /// Commodity Type
        /// -------------------------------
        /// Puerto Rico, US
        /// Yes
        /// 04
        /// -------------------------------
        /// Puerto Rico, Puerto Rico
        /// No
        /// 04
        /// -------------------------------
        /// US, Puerto Rico
        /// Yes
        /// 03
        /// -------------------------------
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("Collection of commodity items of the shipment.")]
        public CommodityDetailList Commodities
        { 
            // As with Charges, each read returns a new wrapper over obj's commodity list.
            get { return new CommodityDetailList(this.obj.ac(), false); }
        }

        /// <summary>A set of parameters for controlling firewall access.</summary>
        /// <remarks>This type contains members that can be used to configure firewall-related settings if such a configuration is needed.</remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("A set of properties related to firewall access.")]
        public Firewall Firewall
        { 
            get { 
                nsoftware.core.telronex40ga ret = this.obj.d7();
                // A null from obj is passed on as null rather than an empty Firewall.
                // ShouldSerializeFirewall depends on this.
                return ret != null ? new Firewall(ret) : null;
            }
            set {
                try {
                    ((nsoftware.core.telronex40g6)this.obj).a((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeFirewall()
        {
            // Serialisation is skipped only when the getter yields null. Reading the property
            // creates a wrapper each time it is called.
            return this.Firewall != null ;
        }

        /// <summary>Identifies the OverSeasLeg detail. Required when origin or destination is Hawaii, Alaska, and Puerto Rico.</summary>
        /// <remarks>
        /// The <B>OverSeasLeg</B> is used to identify the detail about the overseas leg shipment. SHCOOMPI overseas leg movement is supported in the US, Hawaii, Alaska, Puerto Rico, and Canada.
        /// 
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("Identifies the OverSeasLeg detail. Required when origin or destination is Hawaii, Alaska, and Puerto Rico.")]
        public OverSeasLegDetail OverSeasLeg
        { 
            get { 
                nsoftware.core.telronex40bf ret = this.obj.ae();
                return ret != null ? new OverSeasLegDetail(ret) : null;
            }
            set {
                try {
                    // Several setters call the same overload name a, and the argument's unwrapped
                    // type picks the target. Changing what Unwrap returns could send a value to a
                    // different setting.
                    this.obj.a((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeOverSeasLeg()
        {
            return this.OverSeasLeg != null ;
        }

        /// <summary>Identifies the payor of transportation charges for the shipment.</summary>
        /// <remarks>
        /// The <B>Payor</B> object is used to identify the bill payor for the shipment.
        /// 
        /// Example:
        /// {{Payor
        ///  AccountNumber=[YourAccountNumber]
        ///  AddressLine1=[Address1]
        ///  City=[City]
        ///  CompanyName=[CompanyName]
        ///  Contact=[Contact]
        ///  CountryCode=[Country code]
        ///  PersonName=[PersonName]
        ///  StateProvince=[State/Province]
        ///  PostalCode=[Postal code]
        /// }}
        /// 
        /// 
        /// 
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("Identifies the payor of transportation charges for the shipment.")]
        public PayorDetail Payor
        { 
            get { 
                nsoftware.core.telronex40ax ret = this.obj.r();
                return ret != null ? new PayorDetail(ret) : null;
            }
            set {
                try {
                    this.obj.a((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializePayor()
        {
            return this.Payor != null ;
        }

        /// <summary>A set of parameters for controlling proxy access.</summary>
        /// <remarks>This type contains members that can be used to configure proxy-related settings if such a configuration is needed.</remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("A set of properties related to proxy access.")]
        public Proxy Proxy
        { 
            get { 
                nsoftware.core.telronex40ea ret = this.obj.c5();
                return ret != null ? new Proxy(ret) : null;
            }
            set {
                try {
                    this.obj.a((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeProxy()
        {
            return this.Proxy != null ;
        }

        /// <summary>Identifies the recipient's address.</summary>
        /// <remarks>
        /// The <B>RecipientAddress</B> object is used to identify the address of the receiving party.
        /// 
        /// Example (address data parts separated by new lines):
        /// 
        ///  References=ST1200;23658746
        ///  City=Atlanta
        ///  StateProvince=GA
        ///  PostalCode=30328
        ///  CountryCode=US
        /// 
        /// 
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("Identifies the recipient's address.")]
        public AddressDetail RecipientAddress
        { 
            get { 
                nsoftware.core.telronex40at ret = this.obj.az();
                return ret != null ? new AddressDetail(ret) : null;
            }
            set {
                try {
                    // The recipient and sender addresses both hold AddressDetail, but they go
                    // through separate setters, b and c. Swapping them would exchange the two
                    // parties.
                    this.obj.b((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeRecipientAddress()
        {
            return this.RecipientAddress != null ;
        }

        /// <summary>Identifies the sender's address.</summary>
        /// <remarks>
        /// The SenderAddress object is used to identify the address of the sending party. Use the #CompanyName property to provide either the senders name or company name.
        /// 
        /// Note: When using the UPS toolkit, the UPS credentials profile needs to be set on the component after defining the sender address.
        /// Example (address data parts separated by new lines):
        /// 
        ///  References=ST1200;23658746
        ///  City=Atlanta
        ///  StateProvince=GA
        ///  PostalCode=30328
        ///  CountryCode=US
        /// 
        /// 
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("Identifies the sender's address.")]
        public AddressDetail SenderAddress
        { 
            get { 
                nsoftware.core.telronex40at ret = this.obj.bk();
                return ret != null ? new AddressDetail(ret) : null;
            }
            set {
                try {
                    this.obj.c((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeSenderAddress()
        {
            return this.SenderAddress != null ;
        }

        /// <summary>Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.</summary>
        /// <remarks>This may be used to unconditionally accept the server certificate that matches a specific certificate.</remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
        [EditorAttribute(typeof(nsoftware.InShip.CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public nsoftware.InShip.Certificate SSLAcceptServerCert
        { 
            get { 
                nsoftware.core.telronex40a5 ret = this.obj.d4();
                return ret != null ? new Certificate(ret) : null;
            }
            set {
                try {
                    ((nsoftware.core.telronex40g6)this.obj).a((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeSSLAcceptServerCert()
        {
            return this.SSLAcceptServerCert != null ;
        }

        /// <summary>The certificate to be used during SSL negotiation.</summary>
        /// <remarks>
        /// If the server requests or requires a client certificate during SSL negotiation, the certificate specified by this property will be sent to the server.
        /// 
        /// This property is used for clients only.
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("The certificate to be used during SSL negotiation.")]
        [EditorAttribute(typeof(nsoftware.InShip.CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public nsoftware.InShip.Certificate SSLCert
        { 
            get { 
                nsoftware.core.telronex40a5 ret = this.obj.bp();
                return ret != null ? new Certificate(ret) : null;
            }
            set {
                try {
                    this.obj.bq((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeSSLCert()
        {
            return this.SSLCert != null ;
        }

        /// <summary>The server certificate for the last established connection.</summary>
        /// <remarks>
        /// This is the certificate sent by the server for the last established connection. It is available starting from the OnSSLServerAuthentication event. The property is null for connections with no security.
        /// 
        /// Note: This is a read-only certificate. Any attempt to manipulate its properties (such as ValidFrom, ValidTo, et al.) will result in an exception.
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [ReadOnly(true)]
        [Category("UPSFreightRates")]
        [Description("The server certificate for the last established connection.")]
        public nsoftware.InShip.Certificate SSLServerCert
        { 
            get { 
                nsoftware.core.telronex40a5 ret = this.obj.df();
                return ret != null ? new Certificate(ret) : null;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeSSLServerCert()
        {
            // SSLServerCert is read-only and describes the last connection, so it is never
            // serialised.
            return false;
        }

        /// <summary>Login information for UPS.</summary>
        /// <remarks>
        /// UPS associates your account number with your username and password. It also uses your geographical location to make sure that you properly receive your shipping costs.
        /// 
        ///              Login information for UPS Freight requests
        /// &nbsp;              
        /// <B>Username</B> &nbsp;&nbsp; The username that you use to login to the UPS site to obtain Freight shipping costs.
        /// &nbsp;              
        /// <B>Password</B> &nbsp;&nbsp; The password that is associated with your UPS username.
        /// &nbsp;              
        /// <B>AccessKey</B> &nbsp;&nbsp; The key that is used to access UPS services.
        /// &nbsp;              
        /// <B>AccountNumber</B> &nbsp;&nbsp; The UPS Account Number that is associated with your UPS username.
        /// &nbsp;          
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Browsable(true)]
        [Category("UPSFreightRates")]
        [Description("Login information for UPS.")]
        public UPSAccount UPSAccount
        { 
            get { 
                nsoftware.core.telronex40bb ret = this.obj.a7();
                return ret != null ? new UPSAccount(ret) : null;
            }
            set {
                try {
                    this.obj.a((value != null) ? value.Unwrap() : null);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        private bool ShouldSerializeUPSAccount()
        {
            return this.UPSAccount != null ;
        }

        /// <summary>Represents the billable weight associated with the shipment.</summary>
        /// <remarks>Return the DimWeight associated with the package.</remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(true)]
        [ReadOnly(true)]
        [Category("UPSFreightRates")]
        [Description("Represents the billable weight associated with the shipment.")]
        [DefaultValue("")]
        public string BillableWeight
        {
            get { return this.obj.g(); }
        }

        /// <summary>The type of payment that will be used for the COD payment.</summary>
        /// <remarks>The type of payment that will be used for the COD payment.</remarks>
        [Browsable(true)]
        [DefaultValue(UpsfreightratesCODPayorTypes.fcodptCollect)]
        [Category("UPSFreightRates")]
        [Description("The type of payment that will be used for the COD payment.")]
        public UpsfreightratesCODPayorTypes CODPayorType
        {
            get {
                int ret = this.obj.f();
                // The boxing cast lets an out-of-range int from obj become an undefined enum value
                // rather than throwing.
                return (UpsfreightratesCODPayorTypes)(object)ret;
            }
            set {
                try {
                    // The enum's integer value is passed unchecked. Any range check happens in
                    // obj, and a failure there comes back as InShipUpsfreightratesException.
                    this.obj.c((int)value);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        /// <summary>The total amount of additional fees.</summary>
        /// <remarks>Indicates the amount that must be paid on delivery (COD) as additional fees.</remarks>
        [Browsable(true)]
        [DefaultValue("")]
        [Category("UPSFreightRates")]
        [Description("The total amount of additional fees.")]
        public string CODTotalAmount
        {
            get { return this.obj.ay(); }
            set {
                try {
                    // The amount is kept as a string, and any format check is left to obj. The
                    // constructor sets it to "" to match DefaultValue("").
                    this.obj.u(value);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        /// <summary>The code that indicates the type of funds that will be used for the COD payment.</summary>
        /// <remarks>This property represents the type of funds that will be used for the COD payment.</remarks>
        [Browsable(true)]
        [DefaultValue(UpsfreightratesCODTypes.fcodtsCertifiedCheck)]
        [Category("UPSFreightRates")]
        [Description("The code that indicates the type of funds that will be used for the COD payment.")]
        public UpsfreightratesCODTypes CODType
        {
            get {
                int ret = this.obj.ba();
                return (UpsfreightratesCODTypes)(object)ret;
            }
            set {
                try {
                    this.obj.o((int)value);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        /// <summary>Represents the dimensional weight associated with the shipment.</summary>
        /// <remarks>Return the DimWeight associated with the package.</remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(true)]
        [ReadOnly(true)]
        [Category("UPSFreightRates")]
        [Description("Represents the dimensional weight associated with the shipment.")]
        [DefaultValue("")]
        public string DimensionalWeight
        {
            get { return this.obj.j(); }
        }

        /// <summary>Describe the Handling Units (Movable Pieces) in this Shipment.</summary>
        /// <remarks>This element follows the XML element format to describe multiple Pallets, Packages, Containers and Roll loads.</remarks>
        [Browsable(true)]
        [DefaultValue("")]
        [Category("UPSFreightRates")]
        [Description("Describe the Handling Units (Movable Pieces) in this Shipment.")]
        public string HandlingUnit
        {
            get { return this.obj.s(); }
            set {
                try {
                    this.obj.f(value);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        /// <summary>Identifies the recipient's name or company name.</summary>
        /// <remarks>
        /// Identifies the recipient's name or company name.
        /// </remarks>
        [Browsable(true)]
        [DefaultValue("")]
        [Category("UPSFreightRates")]
        [Description("Identifies the recipient's name or company name.")]
        public string RecipientName
        {
            get { return this.obj.b(); }
            set {
                try {
                    this.obj.a(value);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        /// <summary>The service selected for the shipment.</summary>
        /// <remarks>
        /// The RequestedService property allows you to choose the service to use when calculating your shipping charges.
        /// </remarks>
        [Browsable(true)]
        [DefaultValue(UpsfreightratesRequestedServices.stUPSFreight)]
        [Category("UPSFreightRates")]
        [Description("The service selected for the shipment.")]
        public UpsfreightratesRequestedServices RequestedService
        {
            get {
                int ret = this.obj.a();
                return (UpsfreightratesRequestedServices)(object)ret;
            }
            set {
                try {
                    this.obj.a((int)value);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        /// <summary>Identifies the sender's locations name or company name.</summary>
        /// <remarks>
        /// Identifies the sender's locations name or company name.
        /// </remarks>
        [Browsable(true)]
        [DefaultValue("")]
        [Category("UPSFreightRates")]
        [Description("Identifies the sender's locations name or company name.")]
        public string SenderName
        {
            get { return this.obj.d(); }
            set {
                try {
                    this.obj.b(value);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        /// <summary>A timeout for the component.</summary>
        /// <remarks>
        /// A timeout for the component.
        /// 
        /// If the #Timeout property is set to 0, the component will be blocking, and will not return control until it has finished processing, or until it encounters an error condition or times out internally.
        /// 
        /// If #Timeout is set to a positive value, the component will be non-blocking. Method calls will return immediately, and any remaining processing will continue in the background. To determine when/if an asynchronous operation has finished, the application can monitor the component's events.  Attempting to set a property or call a method while the component is still processing a previous call will result in an error.
        /// 
        /// The default value for the #Timeout property is 60  seconds. This is longer than the maximum allowed server side timeout.  If your timeout is too short, your request may be aborted in mid process, and lead to query failure errors.
        /// To set your timeout to its default value, set it to -1.
        /// </remarks>
        [Browsable(true)]
        [DefaultValue(60)]
        [Category("UPSFreightRates")]
        [Description("A timeout for the component.")]
        public int Timeout
        {
            // The value is passed to obj unchanged, including 0 and -1. What those mean is
            // documented in the remarks above.
            get { return this.obj.ei(); }
            set {
                try {
                    this.obj.b0(value);
                } catch(nsoftware.core.telronex40eh ex) {
                    throw new InShipUpsfreightratesException(ex);
                }
            }
        }

        /// <summary>Represents the total shipment charge.</summary>
        /// <remarks>
        /// This property represents the total shipment charge.
        /// 
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(true)]
        [ReadOnly(true)]
        [Category("UPSFreightRates")]
        [Description("Represents the total shipment charge.")]
        [DefaultValue("")]
        public string TotalCharge
        {
            get { return this.obj.am(); }
        }

        public string Config(string configurationString)
        {
            // Config, GetRates and Reset each run the deferred runtime-key check once per
            // instance, before their first real work. If the constructor already passed, this is
            // skipped. If rtk is still null, the check runs with null.
            if (!rtk_pass) {
                nsoftware.core.telronex40g5.a(35, typeof(Upsfreightrates), rtk);
                rtk_pass = true;
            }
            // "NodeID" is answered locally and never forwarded to obj. The comparison is exact and
            // case-sensitive.
            if (configurationString == "NodeID") {
                return nsoftware.core.telronex40v.a();
            }
            try {
                // Core telronex40eh failures are rethrown as InShipUpsfreightratesException so callers
                // see a single exception type. The same pattern is used in every setter and
                // method.
                return this.obj.be(configurationString);
            } catch(nsoftware.core.telronex40eh ex) {
                throw new InShipUpsfreightratesException(ex);
            }
        }

        /// <summary>Obtains rates from UPS.</summary>
        /// <remarks>
        /// This method is used to retrieve a list of UPS Freight shipping rates associated with the provided shipment.  You must set the properties for: #RequestedService, #SenderAddress, #RecipientAddress, #UPSAccount, and #Commodities.
        /// 
        /// Once you have performed your required actions, you can call Reset to clear out all of your settings and perform additional actions on different shipments.
        /// 
        /// Rates are retrieved in the #Charges list, with an index of FreightCharges for the Transportation charges and AccessorialCharges for all other charges,.  #CODTotalAmount, #TotalCharge, #DimensionalWeight, and #BillableWeight are provided for you as a convenience but are also available in the list.
        /// 
        /// 
        /// </remarks>
        public void GetRates()
        {
            if (!rtk_pass) {
                nsoftware.core.telronex40g5.a(35, typeof(Upsfreightrates), rtk);
                rtk_pass = true;
            }
            try {
                // Results are read afterwards through Charges, TotalCharge, BillableWeight,
                // DimensionalWeight and CODTotalAmount, all of which read from obj.
                this.obj.c();
            } catch(nsoftware.core.telronex40eh ex) {
                throw new InShipUpsfreightratesException(ex);
            }
        }

        /// <summary>Resets the component.</summary>
        /// <remarks>
        /// This method resets the component, clearing the transaction data and restoring all settings to their defaults.
        /// </remarks>
        public void Reset()
        {
            if (!rtk_pass) {
                nsoftware.core.telronex40g5.a(35, typeof(Upsfreightrates), rtk);
                rtk_pass = true;
            }
            try {
                // Reset is delegated to obj as a whole. The InvokeThrough control stored in this
                // class is not cleared, and neither is the license state.
                this.obj.cw();
            } catch(nsoftware.core.telronex40eh ex) {
                throw new InShipUpsfreightratesException(ex);
            }
        }

    }

}
