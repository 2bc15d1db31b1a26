using System;
using System.ComponentModel;
using System.Configuration;
using System.Runtime.InteropServices;
using System.Security.Cryptography.X509Certificates;
using System.Windows.Forms;

namespace nsoftware.InShip {
	/// <summary>
	/// The Uspsrates component is used to query the USPS web site for rates and other quote information for a package that is being shipped via US mail (USPS).
	/// </summary>
	/// <remarks>
	///  Uspsrates retrieves rates and other quote information (such as areas the particular service is available to, estimated time of arrival, and the markup or discount information for this service) directly from the United States Postal Service (USPS).  This information is useful for checking to ensure an account has been set up correctly, or as a diagnostic tool in case problems arise.  
	///  <para>
	/// <b>Step 1:</b>
	/// </para><para> First, enter the source and destination of the package into the  <see cref="SenderAddress"/>  and  <see cref="RecipientAddress"/>  fields.
	///  </para><para>
	/// <b>Step 2:</b>
	/// </para><para> Enter the USPS account information into the  <see cref="USPSAccount"/>  field.
	///  </para><para>
	/// <b>Step 3:</b>
	/// </para><para> In the  <see cref="Packages"/>  property create a  <see cref="PackageDetail"/>  record describing the package to measure the rate for.
	///  </para><para>
	/// <b>Step 4:</b>
	/// </para><para> Call  <see cref="GetRates"/>  to perform the request to USPS.  If the request is successful, certain fields will be populated in the Uspsrates component (indexed at 0), and the corresponding  <see cref="Services"/>  collection will be populated with any rates that were available.
	///  </para><para><i>Important Note:</i></para><para> If the address information (for either the destination or source) are invalid in any way, USPS returns an error message, but no rates.  The message is communicated by raising an error.
	/// </para>
	/// </remarks>
	[LicenseProvider(typeof(UspsratesExtraValues))]
	[DefaultEvent("OnSSLStatus")]
	public class Uspsrates : Component, nsoftware.core.telronex40bg
	{
		/// <summary>
		/// Every property and method forwards to this core object. If it is null, each member
		/// throws NullReferenceException rather than a component exception.
		/// </summary>
		internal nsoftware.core.telronex40ex obj;

		private string rtk;

		/// <summary>
		/// Runtime license setter.
		/// </summary>
		[Category("USPSRates")]
		[Description("Runtime license key (derived automatically from the development license).")]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DefaultValue("")]
		public string RuntimeLicense
		{
			set
			{
				// Null and empty values are ignored, so they never clear an existing key. The
				// single value "-" is the only way to reset it. After a reset, the next get tries
				// to derive the key again.
				if (value != null && value.Length > 0) rtk = value;
				if (value == "-") rtk = null;
			}
			get
			{
				// A stored key is returned as-is. Otherwise the getter tries to fetch one, and any
				// failure during that fetch is swallowed.
				if (rtk != null && rtk.Length > 0) return rtk; 
				try
				{
					int szPlatformData = 0;
					rtk = nsoftware.core.telronex40g5.a(41, typeof(Uspsrates), ref szPlatformData);
				}
				catch(Exception){}
				// The getter never returns null. A missing key is reported as an empty string,
				// which matches the DefaultValue attribute.
				return (rtk == null) ? "" : rtk;
			}
		}

		private global::System.ComponentModel.License lob = null;

		/// <summary>
		/// Releases all resources used by this object.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// MyDispose runs first, inside try. This way base.Dispose still runs, and the
			// component still leaves its container, even if releasing the license or the core
			// object throws.
			try
			{
				MyDispose();
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		/// <summary>
		/// Creates a new instance of Uspsrates.
		/// </summary>
		public Uspsrates()
			: this(null, null)
		{
		}

		/// <summary>
		/// Creates a new instance of Uspsrates.
		/// </summary>
		public Uspsrates(string rtk)
			: this(null, rtk)
		{
		}

		/// <summary>
		/// Creates a new instance of Uspsrates.
		/// </summary>
		public Uspsrates(IContainer container)
			: this(container, null)
		{
		}

		/// <summary>
		/// This becomes true once a runtime key has been registered or the core check has passed.
		/// It is never set back to false.
		/// </summary>
		private bool rtk_pass = false;
		/// <summary>
		/// Creates a new instance of Uspsrates.
		/// </summary>
		public Uspsrates(IContainer container, string rtk)
		{
			// The component is added to the container before anything else. This ties its disposal
			// to the container's lifetime.
			if (container != null)
				container.Add(this);

			// These calls set the starting state that matches the DefaultValue attributes on the
			// public properties. Machinable is true, PostageProvider is ppNone, RequestedService
			// is stUnspecified, ShipmentSpecialServices is 0, Timeout is 60 and TotalValue is
			// empty. Changing a value here without changing its attribute would make the designer
			// serialize the wrong defaults.
			try
			{
				obj = new nsoftware.core.telronex40ex(this, this);
				obj.a(true);
				obj.w((int)UspsratesPostageProviders.ppNone);
				obj.h((int)ServiceTypes.stUnspecified);
				((nsoftware.core.telronex40b6)obj).a(0L);
				obj.b0(60);
				obj.c("");
			}
			catch(nsoftware.core.telronex40eh){}

			// Licensing is settled once, here, by the first branch that applies: a passing core
			// check, then an explicit key, then a web host at run time, then the standard
			// LicenseManager check. Only the first two set rtk_pass. Every other path leaves it
			// false, so the first public method call registers the key again.
			if (nsoftware.core.telronex40i0.a())
				rtk_pass = true;
			else if (rtk != null)
			{
				this.rtk = rtk;
				nsoftware.core.telronex40g5.a(41, typeof(Uspsrates), rtk);
				rtk_pass = true;
			}
			else if (GetHttpContext() != null && LicenseManager.CurrentContext.UsageMode == LicenseUsageMode.Runtime)
			{
				// LicenseManager.CurrentContext is process-wide state, so it is swapped only while
				// holding a lock on the LicenseManager type. The previous context is always
				// restored in the finally block, even when validation throws.
				lock (typeof(LicenseManager))
				{
					LicenseContext tmp = LicenseManager.CurrentContext;
					try
					{
						LicenseManager.CurrentContext = new nsoftware.core.telronex40ei();
						// LockContext stops other code from replacing the context while Validate
						// runs with the substitute. The matching UnlockContext must use the same
						// licenseManagerLock object, or it will throw.
						LicenseManager.LockContext(licenseManagerLock);
						LicenseManager.Validate(typeof(Uspsrates), this);
					}
					catch (Exception) { }
					finally
					{
						LicenseManager.UnlockContext(licenseManagerLock);
						LicenseManager.CurrentContext = tmp;
					}
				}
			}
			else lob = LicenseManager.Validate(typeof(Uspsrates), this);
		}

		/// <summary>
		/// This is a static token for LockContext and UnlockContext, shared by every instance.
		/// </summary>
		private static readonly object licenseManagerLock = new object();

		/// <summary>
		/// Both the license and the core object are released here. lob is set to null so a second
		/// call does not dispose it twice. obj is not set to null, so a repeated Dispose calls
		/// obj.Dispose again.
		/// </summary>
		private void MyDispose()
		{
			if (lob != null)
			{
				lob.Dispose();
				lob = null;
			}
			if (obj != null)
				obj.Dispose();
		}

		/// <summary>
		/// This always returns null, so GetHttpContext is always null. As a result, the web-host
		/// licensing branch in the constructor is never taken.
		/// </summary>
		private static object GetHttpContextBase()
		{
			return null;
		}

		/// <summary>
		/// Any failure while looking up the host context is treated the same as having no context.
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
		/// Information about the component. Click to visit the product web page.
		/// </summary>
		[Editor(typeof(AboutUspsratesTypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[ParenthesizePropertyName(true)]
		[DefaultValue(@"Shipping Integrator V4 - www.shipping-integrator.example")]
		[Description("Information about the component. Click to visit the product web page.")]
		public string About
		{
			get
			{
				// The value returned here differs from the DefaultValue attribute. The setter does
				// nothing, so designer writes are ignored.
				return @"Shipping Integrator V4 [Build 4335]";
			}
			set
			{
			}
		}

		/// <summary>
		///  Fires when information is available about errors during data delivery.
		/// </summary>
		/// <remarks>
		///  The event handler receives a parameter (e) of type UspsratesErrorEventArgs that contains the fields:  &quot;&lt;UL&gt;&lt;LI&gt;ErrorCode - the USPS error code&lt;/LI&gt;Description- the text of the USPS error message&lt;/UL&gt;
		/// </remarks>
		[Description("Information about errors during data delivery.")]
		public event OnErrorHandler OnError;
		/// <summary>
		/// The code surfaced by OnError is either the USPS error code or -1, the code used when an
		/// event handler throws.
		/// </summary>
		public delegate void OnErrorHandler(object sender, UspsratesErrorEventArgs e);

		/// <summary>
		///  Fires when USPS sends back a successful response (with or without a warning).
		/// </summary>
		/// <remarks>
		///  The event handler receives a parameter (e) of type UspsratesNotificationEventArgs that contains the fields:  &quot;&lt;UL&gt;&lt;LI&gt;Message - the message string returned by USPS&lt;/LI&gt;&lt;/UL&gt;
		/// </remarks>
		[Description("Notification returned by the server upon successful request (if applicable).")]
		public event OnNotificationHandler OnNotification;
		public delegate void OnNotificationHandler(object sender, UspsratesNotificationEventArgs e);

		/// <summary>
		///  Fires after the server presents its certificate to the client.
		/// </summary>
		/// <remarks>
		///  The event handler receives a parameter (e) of type UspsratesSSLServerAuthenticationEventArgs that contains the fields:  &quot;&lt;UL&gt;&lt;LI&gt;CertEncoded - the server certificate in binary format. &lt;/LI&gt;&lt;LI&gt;CertSubject - the subject of the server certificate. &lt;/LI&gt;&lt;LI&gt;CertIssuer - the issuer of the server certificate. &lt;/LI&gt;&lt;LI&gt;Status - a description of the status of the server certificate. &lt;/LI&gt;&lt;LI&gt;Accept - a flag that the client uses to accept the server certificate. &lt;/LI&gt;&lt;/UL&gt;  When the server certificate is received, the component will fire the OnServerAuthentication event.  If the certificate cannot be validated, the component will indicate this in the parameters that are passed to the event handler.  If the certificate is not acceptable (e.g. is expired, does not match one of the preset server certificates, or is from an untrusted issuer), The event handler may inspect the parameters to get more information about the offending certificate.  If the handler determines the certificate fails verification, the handler may set accept to False, and this will cause the component to terminate the secure connection with an exception.  If components successfully validates the certificate, it automatically sets Accept to True.  In this case, the event handler is only needed to perform extraordinary certificate validation.  To perform extraordinary validation, set Accept to True if and only if Status reports the validate has succeeded.
		/// </remarks>
		[Description("Fired after the server presents its certificate to the client.")]
		public event OnSSLServerAuthenticationHandler OnSSLServerAuthentication;
		public delegate void OnSSLServerAuthenticationHandler(object sender, UspsratesSSLServerAuthenticationEventArgs e);

		/// <summary>
		/// Shows the progress of the secure connection.
		/// </summary>
		/// <remarks>
		/// The event is fired for informational and logging purposes only.
		/// The <b>Message</b> parameter holds the SSL handshake message, and the client application may choose to display or log this as it wishes. 
		/// </remarks>
		[Description("Shows the progress of the secure connection.")]
		public event OnSSLStatusHandler OnSSLStatus;
		public delegate void OnSSLStatusHandler(object sender, UspsratesSSLStatusEventArgs e);

		/// <summary>
		///  If set to a valid Control, all event calls are synchronized through it.
		/// </summary>
		/// <remarks>
		///  Setting this property to a valid Control ensures that events will fire in the thread that owns the Control. This is useful since most .NET UI controls do not allow controls to be accessed by any other threads than ones that created them.  Set this property to a valid Control (e.g. the form) when utilizing this class in a UI thread.
		/// </remarks>
		[Description("If set to a valid Control, all event calls are synchronized through it.")]
		[DefaultValue((string) null)]
		[Browsable(true)]
		public Control InvokeThrough
		{
			get { return invoker; }
			set
			{
				invoker = value;
			}
		}

		/// <summary>
		/// When this is null, events fire on whatever thread the core uses.
		/// </summary>
		private Control invoker = null;

		/// <summary>
		///  An object used to attempt synchronization of most method calls and property accesses (set and get).
		/// </summary>
		/// <remarks>
		///  Unlike more heavyweight forms of synchronization (such as serialization or Thread.lock), setting this property to an object does not guarantee any cross-thread safety.  This is because this class is not entirely thread-safe, and access to private data fields in other parts of the the class cannot be prevented.  However, simple method calls and property sets and gets are serialized safely to within a reasonable extent.  In addition, this property can be used as a locking mechanism by the programmer for when consistency and thread-safety is required across multiple property accesses, method calls, and events.
		/// </remarks>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Gets or sets an object that can be used to synchronize access to this component.")]
		public object SyncRoot
		{
			get
			{
				// SyncRoot is stored in and read from the core object, not in a field of this
				// class.
				return obj.et();
			}
			set
			{
				((nsoftware.core.telronex40i0)obj).f(value);
			}
		}

		private void FireError(int errorCode, string description)
		{
			if (OnError != null)
			{
				UspsratesErrorEventArgs e = new UspsratesErrorEventArgs();

				e._ErrorCode = errorCode;
				e._Description = description;
				try
				{
					// When a marshalling control is set and the caller is on another thread, the
					// handler is posted to the UI thread. The caller then waits by polling every
					// 10 units until the handler completes. Holding lock(this) during the wait
					// means only one marshalled event from this component is in flight at a time.
					// A UI handler that locks this component from another path will deadlock.
					if (invoker != null && invoker.InvokeRequired)
						lock(this)
						{
							IAsyncResult res = invoker.BeginInvoke(OnError, new object[] { this, e });
							while (!res.IsCompleted)
								nsoftware.core.telronex40h3.a(this, 10);
							// EndInvoke rethrows any exception from the handler on this thread.
							// That lets the catch below report it.
							invoker.EndInvoke(res);
						}
					else
						OnError(this, e);
				}
				catch (Exception ex)
				{
					nsoftware.core.telronex40eh ex1 = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
					((nsoftware.core.telronex40i0)obj).d(ex1);

				}
			}
		}

		private void FireNotification(string message)
		{
			if (OnNotification != null)
			{
				UspsratesNotificationEventArgs e = new UspsratesNotificationEventArgs();

				e._Message = message;
				try
				{
					if (invoker != null && invoker.InvokeRequired)
						lock(this)
						{
							IAsyncResult res = invoker.BeginInvoke(OnNotification, new object[] { this, e });
							while (!res.IsCompleted)
								nsoftware.core.telronex40h3.a(this, 10);
							invoker.EndInvoke(res);
						}
					else
						OnNotification(this, e);
				}
				catch (Exception ex)
				{
					nsoftware.core.telronex40eh ex1 = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
					// Here a failing handler is first reported through OnError, then handed to the
					// core object. This OnError call is direct, not marshalled through
					// InvokeThrough, and it is outside the try. If OnError itself throws, the
					// exception leaves this method before the core object is notified.
					if (OnError != null)
					{
						UspsratesErrorEventArgs ex_e = new UspsratesErrorEventArgs();
						ex_e._ErrorCode = ex1.a();
						ex_e._Description = ex1.b();
						OnError(this, ex_e);
					}

					((nsoftware.core.telronex40i0)obj).d(ex1);
				}
			}
		}

		/// <summary>
		/// This is the explicit interface hook the core calls with the server certificate. Its only
		/// outputs are the raised event and the write-back to accept[0].
		/// </summary>
		void nsoftware.core.telronex40bj.b3(byte[] certEncoded, string certSubject, string certIssuer, string status, bool[] accept)
		{
			if (OnSSLServerAuthentication != null)
			{
				UspsratesSSLServerAuthenticationEventArgs e = new UspsratesSSLServerAuthenticationEventArgs();

				e._CertEncodedB = certEncoded;
				e._CertSubject = certSubject;
				e._CertIssuer = certIssuer;
				e._Status = status;
				// The accept flag travels in a one-element array so the handler's decision can be
				// written back to the caller. The starting value is whatever the core passed in
				// accept[0].
				e._Accept = accept[0];
				try
				{
					if (invoker != null && invoker.InvokeRequired)
						lock(this)
						{
							IAsyncResult res = invoker.BeginInvoke(OnSSLServerAuthentication, new object[] { this, e });
							while (!res.IsCompleted)
								nsoftware.core.telronex40h3.a(this, 10);
							invoker.EndInvoke(res);
						}
					else
						OnSSLServerAuthentication(this, e);
				}
				catch (Exception ex)
				{
					nsoftware.core.telronex40eh ex1 = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
					if (OnError != null)
					{
						UspsratesErrorEventArgs ex_e = new UspsratesErrorEventArgs();
						ex_e._ErrorCode = ex1.a();
						ex_e._Description = ex1.b();
						OnError(this, ex_e);
					}

					((nsoftware.core.telronex40i0)obj).d(ex1);

				}
				// The handler's decision is copied back even if the handler threw. In that case,
				// whatever Accept held when the exception happened is what gets returned. If no
				// handler is attached, accept[0] is left untouched.
				accept[0] = e._Accept;
			}
		}

		/// <summary>
		/// This is the explicit interface hook the core calls with SSL handshake progress. It is
		/// informational, so nothing is returned to the caller.
		/// </summary>
		void nsoftware.core.telronex40bj.b2(string message)
		{
			if (OnSSLStatus != null)
			{
				UspsratesSSLStatusEventArgs e = new UspsratesSSLStatusEventArgs();

				e._Message = message;
				try
				{
					if (invoker != null && invoker.InvokeRequired)
						lock(this)
						{
							IAsyncResult res = invoker.BeginInvoke(OnSSLStatus, new object[] { this, e });
							while (!res.IsCompleted)
								nsoftware.core.telronex40h3.a(this, 10);
							invoker.EndInvoke(res);
						}
					else
						OnSSLStatus(this, e);
				}
				catch (Exception ex)
				{
					nsoftware.core.telronex40eh ex1 = new nsoftware.core.telronex40eh(ex, -1, "External application error: " + ex.Message);
					if (OnError != null)
					{
						UspsratesErrorEventArgs ex_e = new UspsratesErrorEventArgs();
						ex_e._ErrorCode = ex1.a();
						ex_e._Description = ex1.b();
						OnError(this, ex_e);
					}

					((nsoftware.core.telronex40i0)obj).d(ex1);

				}
			}
		}

		/// <summary>
		///  A set of properties related to firewall access.
		/// </summary>
		/// <remarks>
		///  This is a container for other properties that must be set if the component will be accessing the Internet through an authenticating firewall.
		/// </remarks>
		[Category("USPSRates")]
		[Description("A set of properties related to firewall access.")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Firewall Firewall
		{
			get
			{
				// Each get builds a new wrapper around the core object's current value, so two
				// reads do not return the same reference. Assigning a wrapper's fields only takes
				// effect if that wrapper writes through to the core. Assigning the whole property
				// always does.
				nsoftware.core.telronex40ga retVal = obj.d7();
				return (retVal == null) ? null : new Firewall(retVal);
			}
			set
			{
				try
				{
					((nsoftware.core.telronex40g6)obj).a((value == null) ? null : value.Unwrap());
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}
		/// <summary>
		/// This member supports the .NET framework and is not intended to be used directly from your code.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeFirewall()
		{
			// Designer serialization relies on this check. It is true whenever the core returns a
			// non-null value, which causes the property to be serialized.
			return (this.Firewall != null);
		}

		/// <summary>
		///  Collection of packages contained in the shipment.
		/// </summary>
		/// <remarks>
		///  This collection represents a group of packages to be sent in a single shipment.  For more information, see the description for the PackageDetail.
		/// </remarks>
		[Category("USPSRates")]
		[Description("Collection of packages contained in the shipment.")]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public PackageDetailList Packages
		{
			get
			{
				// A new list wrapper is created on every access around the core's package
				// collection. The false flag marks it differently from Services, which is created
				// with true.
				return new PackageDetailList(obj.p(), false);
			}
		}


		/// <summary>
		///  A set of properties related to proxy access.
		/// </summary>
		/// <remarks>
		///  This is a container for other properties that must be set if the component will be accessing the Internet through a proxy server.
		/// </remarks>
		[Category("USPSRates")]
		[Description("A set of properties related to proxy access.")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Proxy Proxy
		{
			get
			{
				nsoftware.core.telronex40ea retVal = obj.c5();
				return (retVal == null) ? null : new Proxy(retVal);
			}
			set
			{
				try
				{
					obj.a((value == null) ? null : value.Unwrap());
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}
		/// <summary>
		/// This member supports the .NET framework and is not intended to be used directly from your code.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeProxy()
		{
			return (this.Proxy != null);
		}

		/// <summary>
		///  Identifies the recipient's address.
		/// </summary>
		/// <remarks>
		///  This property specifies the destination address of the package for a rate quote.  For more information, see  <see cref="AddressDetail"/>  under the  <b>Types</b>  section.
		///  <para><i>Important Note:</i></para><para> Please make sure to specify the address in (relevant format) based on the destination (US or international).
		///  </para><para>
		/// <b>For US addresses:</b>
		/// </para><para>
		/// <ul><li><code>Address1</code> is required (except for Puerto Rico and Virgin Islands addresses),</li><li><code>City</code>,</li><li><code>State</code> and</li><li><code>PostalCode</code></li></ul>
		///  </para><para>
		/// <b>For addresses in Puerto Rico or Virgin Islands</b>
		/// </para><para>
		/// <ul><li><code>Address1</code> is not required,</li><li><code>Address2</code> , <code>City</code> or <code>State</code> (not <code>PostalCode</code>) should be specified for Puerto Rico and</li><li><code>Address3</code> , <code>City</code> or <code>State</code> (not <code>PostalCode</code>) should be specified for Virgin Islands</li></ul>
		///  </para><para>
		/// <b>For international addresses: (outside US, Puerto Rico and Virgin Islands)</b>
		/// </para><para>
		/// <ul><li><code>Address1</code> (but not <code>Address2</code> or <code>Address3</code>),</li><li><code>City</code> and</li><li><code>CountryCode</code></li></ul>
		///  </para><para> For addresses with requirements not specified above, it is recommended that the maximum information be supplied as and when possible.
		///  <i>Important Note:</i>
		/// </para><para> In the RecipientAddress field will affect/reverts some values of the  <see cref="Packages"/>  field, notably the  <see cref="PackageDetail.PackagingType"/>  field (to  <code>ptYourPackaging</code> for  <code>ptCCFlatRateBox</code> and  <code>ptSMFlatRateBox</code>), the  <see cref="PackageDetail.DimWeighting"/>  field (if set to  <code>dwDefault</code> ), and the  <see cref="PackageDetail.Height"/> ,  <see cref="PackageDetail.Width"/>  and  <see cref="PackageDetail.Length"/>  fields (to  <code>12</code> for  <code>ptYourPackaging</code> ).  Therefore, it is recommended that the packages in the array should be set only after the recipient address has been set and GetRates has been called at least once (or can optionally be done after setting the recipient address).
		/// </para>
		/// </remarks>
		[Description("Identifies the recipient's address.")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Category("USPSRates")]
		public AddressDetail RecipientAddress
		{
			get
			{
				nsoftware.core.telronex40at retVal = obj.r();
				return (retVal == null) ? null : new AddressDetail(retVal);
			}
			set
			{
				try
				{
					// Setting the recipient passes through the same overloaded core setter used
					// for Proxy and USPSAccount. The argument's type picks the overload. Per the
					// remarks above, this can reset package packaging type and dimensions, so set
					// packages after the recipient.
					obj.a((value == null) ? null : value.Unwrap());
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}
		/// <summary>
		/// This member supports the .NET framework and is not intended to be used directly from your code.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeRecipientAddress()
		{
			return (RecipientAddress != null);
		}

		/// <summary>
		///  Identifies the sender's address from which the shipment is originating.
		/// </summary>
		/// <remarks>
		///  This property specifies the source address of the package for a rate quote.  For more information, see  <see cref="AddressDetail"/>  under the  <b>Types</b>  section.
		/// </remarks>
		[Category("USPSRates")]
		[Description("Identifies the sender's address from which the shipment is originating.")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AddressDetail SenderAddress
		{
			get
			{
				nsoftware.core.telronex40at retVal = obj.k();
				return (retVal == null) ? null : new AddressDetail(retVal);
			}
			set
			{
				try
				{
					// The sender uses its own core setter, separate from the recipient overload.
					obj.b((value == null) ? null : value.Unwrap());
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}
		/// <summary>
		/// This member supports the .NET framework and is not intended to be used directly from your code.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSenderAddress()
		{
			return (SenderAddress != null);
		}

		/// <summary>
		///  Collection of all mail services available, as returned by USPS Server.
		/// </summary>
		/// <remarks>
		///  This collection represents the set of mail services that are available from USPS for the package specified (as per the RecipientAddress, and Packages properties), as were returned by USPS.  For more information, see  <see cref="ServiceDetail"/>  under the  <b>Types</b>  section.
		/// </remarks>
		[Category("USPSRates")]
		[Description("Collection of all mail services available, as returned by USPS Server.")]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public ServiceDetailList Services
		{
			get
			{
				// Services is filled by the core after a request, and the list is rebuilt around
				// the core collection on every access. Before GetRates succeeds it holds whatever
				// the core currently has.
				return new ServiceDetailList(obj.w(), true);
			}
		}


		/// <summary>
		///  Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.
		/// </summary>
		/// <remarks>
		///  This property specifies the certificate that the server should always accept during SSL negotiation.
		/// </remarks>
		[Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Category("USPSRates")]
		[Description("Instructs the component to unconditionally accept the server certificate that matches the supplied certificate.")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Certificate SSLAcceptServerCert
		{
			get
			{
				nsoftware.core.telronex40a5 retVal = obj.d4();
				return (retVal == null) ? null : new Certificate(retVal);
			}
			set
			{
				try
				{
					((nsoftware.core.telronex40g6)obj).a((value == null) ? null : value.Unwrap());
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}
		/// <summary>
		/// This member supports the .NET framework and is not intended to be used directly from your code.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLAcceptServerCert()
		{
			return (SSLAcceptServerCert != null);
		}

		/// <summary>
		///  The certificate to be used during SSL negotiation.
		/// </summary>
		/// <remarks>
		///  This property contains a Certificate type to be used for authentication in SSL negotiation (in case the client is requested a client certificate as part of the SSL negotiation).
		/// </remarks>
		[Editor(typeof(CertificateUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Category("USPSRates")]
		[Description("The certificate to be used during SSL negotiation.")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Certificate SSLCert
		{
			get
			{
				nsoftware.core.telronex40a5 retVal = obj.bp();
				return (retVal == null) ? null : new Certificate(retVal);
			}
			set
			{
				try
				{
					// The client certificate has its own setter, separate from the
					// accept-certificate one.
					obj.bq((value == null) ? null : value.Unwrap());
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}
		/// <summary>
		/// This member supports the .NET framework and is not intended to be used directly from your code.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLCert()
		{
			return (SSLCert != null);
		}

		/// <summary>
		///  The server certificate for the last established connection.
		/// </summary>
		/// <remarks>
		///  This property contains the server certificate for the last established connection.
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[ReadOnly(true)]
		[Browsable(true)]
		[Description("The server certificate for the last established connection.")]
		[Category("USPSRates")]
		public Certificate SSLServerCert
		{
			get
			{
				nsoftware.core.telronex40a5 retVal = obj.df();
				return (retVal == null) ? null : new Certificate(retVal);
			}
		}
		/// <summary>
		/// This member supports the .NET framework and is not intended to be used directly from your code.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeSSLServerCert()
		{
			// The server certificate is read-only and only meaningful after a connection, so it is
			// never serialized.
			return false;
		}

		/// <summary>
		///  Login information for USPS.
		/// </summary>
		/// <remarks>
		///  This container houses the properties required to connect to USPS.  For more information, see  <see cref="USPSAccount"/> .
		/// </remarks>
		[Description("Login information for USPS.")]
		[Category("USPSRates")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(true)]
		public USPSAccount USPSAccount
		{
			get
			{
				nsoftware.core.telronex40bq retVal = obj.bj();
				return (retVal == null) ? null : new USPSAccount(retVal);
			}
			set
			{
				try
				{
					obj.a((value == null) ? null : value.Unwrap());
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}
		/// <summary>
		/// This member supports the .NET framework and is not intended to be used directly from your code.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		private bool ShouldSerializeUSPSAccount()
		{
			return (this.USPSAccount != null);
		}


		/// <summary>
		///  Areas where the PackagingType service is available when shipped to CountryCode.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("Areas where the PackagingType service is available when shipped to CountryCode.")]
		[ReadOnly(true)]
		public string AreasServed
		{
			get
			{
				// The read-only result strings below come straight from the core. They reflect the
				// last response, and they are empty by default per their attributes.
				return obj.g();
			}
		}

		/// <summary>
		///  Customs forms required to mail to CountryCode.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("Customs forms required to mail to CountryCode.")]
		[ReadOnly(true)]
		public string CustomsForms
		{
			get
			{
				return obj.f();
			}
		}

		/// <summary>
		///  Estimated time for delivery.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("Estimated time for delivery.")]
		[ReadOnly(true)]
		public string Days
		{
			get
			{
				return obj.j();
			}
		}

		/// <summary>
		///  Express Mail information when shipping to CountryCode.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("Express Mail information when shipping to CountryCode.")]
		[ReadOnly(true)]
		public string ExpressMailInfo
		{
			get
			{
				return obj.i();
			}
		}


		/// <summary>
		/// Indicates if the package being shipped is classified as machinable.
		/// </summary>
		/// <remarks>
		/// This property indicates if the package being shipped is classified as machinable. 
		/// </remarks>
		[Category("USPSRates")]
		[Browsable(true)]
		[DefaultValue(true)]
		[Description("Indicates if the package being shipped is classified as machinable.")]
		public bool Machinable
		{
			get
			{
				return obj.b();
			}
			set
			{
				try
				{
					// The bool overload of the core setter stores Machinable. The same name with
					// other argument types stores other properties.
					obj.a(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}

		/// <summary>
		///  Additional mailing information based on country of destination.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("Additional mailing information based on country of destination.")]
		[ReadOnly(true)]
		public string Observations
		{
			get
			{
				return obj.q();
			}
		}

		/// <summary>
		///  The postage provider to use.
		/// </summary>
		/// <remarks>
		///  This property is used to specify the part of USPS to contact for the rate quote information.  The default value,  <code>ppNone</code> , has the library automatically determining this.  However, this automatic provider selection may be overridden and an explicit provider may be provided.
		///  <para><i>Important Note:</i></para><para> If the result is not dependent on the postage provider chosen,  <code>Service</code> is not set until the rates are fetched once (after which the PostageProvider is automatically determined by default).  However,  <code>PostageProvider</code> can be explicitly set to avoid this.
		///  </para><para>
		/// <b>Usage Guidelines:</b>
		/// </para><para>
		/// <ul><li><code>ppInternational</code> can be used for PackageDetail.PackagingType = ptDefault/ptYourPackaging/ptFlatrateBox/ptEnvelope/ptLargeEnvelope (with RecipientAddress in areas other than US, Puerto Rico and Virgin Islands).</li><li><code>ppDomestic</code> can be used for all  <see cref="PackageDetail.PackagingType"/>  except  <code>ptCaliforniaRaterPack</code>  for domestic shipments.</li><li><code>ppFlatRate</code> can be used for  <see cref="PackageDetail.PackagingType"/>  = ptCCFlatRateBox/ptSMFlatRateBox.</li><li><code>ppIndividualCountries</code> can be used for  <see cref="PackageDetail.PackagingType"/>  = ptDefault/ptYourPackaging/ptFlatrateBox/ptEnvelope/ptLargeEnvelope (with RecipientAddress in areas other than US, Puerto Rico and Virgin Islands).</li></ul>
		/// </para>
		/// </remarks>
		[Category("USPSRates")]
		[Browsable(true)]
		[DefaultValue(UspsratesPostageProviders.ppNone)]
		[Description("The postage provider to use.")]
		public UspsratesPostageProviders PostageProvider
		{
			get
			{
				// The core stores this as an int, and the cast back is unchecked. An int outside
				// the enum still comes back as an undefined enum value, not an error.
				return (UspsratesPostageProviders) obj.bm();
			}
			set
			{
				try
				{
					// Enum values are passed as int with no range check here. Any rejection of an
					// out-of-range value depends on the core, and it would surface as
					// InShipUspsratesException.
					obj.w((int) value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}

		/// <summary>
		///  Indicates the number of postal rate zones between the origin and destination zip codes.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("Indicates the number of postal rate zones between the origin and destination zip codes.")]
		[ReadOnly(true)]
		public string PostalZone
		{
			get
			{
				return obj.u();
			}
		}

		/// <summary>
		///  List of items prohibited from mailing to the destination country.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("List of items prohibited from mailing to the destination country.")]
		[ReadOnly(true)]
		public string Prohibitions
		{
			get
			{
				return obj.e();
			}
		}

		/// <summary>
		///  Service type for which the shipping rate is requested.
		/// </summary>
		/// <remarks>
		///  Use this property to specify the desired Service Type of the shipment for which correct pricing is required.  For a complete list of valid values, see  <see cref="ServiceTypes"/> .  Local valid values of this field (in integer and string formats) can be found in  <see cref="ServiceDetail.ServiceType"/> .
		///  <para><i>Important Note:</i></para><para> The string value (case insensitive) is only allowed in conjunction with  <code>PostageProvider = ppDomestic</code> (and  <code>PackageDetail.PackagingType = ptYourPackaging</code> ) and does not specify any  <see cref="PackageDetail.SpecialService"/>  with it.  When  <code>PostageProvider</code> is set to ppDomestic or ppIndividualCountries, it is recommneded to use the the index [0] of the service to find out the Service Type for the destination.
		/// </para>
		/// </remarks>
		[Category("USPSRates")]
		[Browsable(true)]
		[DefaultValue(ServiceTypes.stUnspecified)]
		[Description("Service type for which the shipping rate is requested.")]
		public ServiceTypes RequestedService
		{
			get
			{
				return (ServiceTypes) obj.c();
			}
			set
			{
				try
				{
					// Same as PostageProvider: any int value reaches the core, and validation is
					// left to the core.
					obj.h((int) value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}

		/// <summary>
		///  Restrictions on items being shipped.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue("")]
		[Description("Restrictions on items being shipped.")]
		[ReadOnly(true)]
		public string Restrictions
		{
			get
			{
				return obj.d();
			}
		}

		/// <summary>
		///  Contains the collection of special services offered by USPS on shipment level.
		/// </summary>
		/// <remarks>
		///  This field contains the collection of special options selected (per supported special services list) offered by USPS on a shipment level.
		/// </remarks>
		[Category("USPSRates")]
		[Browsable(true)]
		[DefaultValue(0L)]
		[Description("Contains the collection of special services offered by USPS on shipment level.")]
		public long ShipmentSpecialServices
		{
			get
			{
				// This getter reads obj.b0(), the same name the Timeout setter writes through with
				// an int. That int write and this long read go through the same member name.
				return obj.b0();
			}
			set
			{
				try
				{
					((nsoftware.core.telronex40b6)obj).a(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}

		/// <summary>
		///  A timeout for the component.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DefaultValue(60)]
		[Description("A timeout for the component.")]
		public int Timeout
		{
			get
			{
				return obj.ei();
			}
			set
			{
				try
				{
					// The default is 60, set in the constructor. Limits on the value are enforced
					// only by the core, if at all.
					obj.b0(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}

		/// <summary>
		///  Total value of the items inside the package.
		/// </summary>
		[Category("USPSRates")]
		[Browsable(true)]
		[DefaultValue("")]
		[Description("Total value of the items inside the package.")]
		public string TotalValue
		{
			get
			{
				return obj.o();
			}
			set
			{
				try
				{
					// The value is kept as a string and passed through without parsing. An empty
					// string is the default.
					obj.c(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipUspsratesException(ex);
				}
			}
		}

		/// <summary>
		///  Sets or retrieves a configuration setting.
		/// </summary>
		public string Config(string configurationString)
		{
			// Every public method first makes sure a key has been registered, once per instance.
			// If no key was set, rtk may be null when registered here. rtk_pass is set to true
			// regardless, so a later change to RuntimeLicense is not registered by this path.
			if (!rtk_pass)
			{
				nsoftware.core.telronex40g5.a(41, typeof(Uspsrates), rtk);
				rtk_pass = true;
			}
			// "NodeID" is answered locally, before the core sees the string. It is the only
			// setting not forwarded, and the match is exact and case-sensitive.
			if (configurationString == "NodeID")
				return nsoftware.core.telronex40v.a();
			try
			{
				// All other settings go to the core. The core decides whether the string is a get
				// ("name") or a set ("name=value").
				return obj.be(configurationString);
			}
			catch (nsoftware.core.telronex40eh ex)
			{
				throw new InShipUspsratesException(ex);
			}

		}

		/// <summary>
		/// This runs the rate request. Results are read afterwards from Services and the result
		/// string properties. If USPS rejects an address, the failure comes back as
		/// InShipUspsratesException and no rates are filled in.
		/// </summary>
		public void GetRates()
		{
			if (!rtk_pass)
			{
				nsoftware.core.telronex40g5.a(41, typeof(Uspsrates), rtk);
				rtk_pass = true;
			}
			try
			{
				obj.l();
			}
			catch (nsoftware.core.telronex40eh ex)
			{
				throw new InShipUspsratesException(ex);
			}
		}

		/// <summary>
		/// This follows the same licensing and error wrapping as GetRates, but issues the
		/// delivery-time request.
		/// </summary>
		public void GetShippingTime()
		{
			if (!rtk_pass)
			{
				nsoftware.core.telronex40g5.a(41, typeof(Uspsrates), rtk);
				rtk_pass = true;
			}
			try
			{
				obj.s();
			}
			catch (nsoftware.core.telronex40eh ex)
			{
				throw new InShipUspsratesException(ex);
			}
		}

		/// <summary>
		/// This returns the core to its starting state. Whether that re-applies the constructor
		/// defaults depends on the core. The license state in this class, rtk and rtk_pass, is not
		/// touched.
		/// </summary>
		public void Reset()
		{
			if (!rtk_pass)
			{
				nsoftware.core.telronex40g5.a(41, typeof(Uspsrates), rtk);
				rtk_pass = true;
			}
			try
			{
				obj.dt();
			}
			catch (nsoftware.core.telronex40eh ex)
			{
				throw new InShipUspsratesException(ex);
			}
		}

	}

}
