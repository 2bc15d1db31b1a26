using System;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip{
	/// <summary>Login information for UPS.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class UPSAccount {

		private telronex40bb obj = null;

		internal UPSAccount(telronex40bb obj) {
			this.obj = obj;
		}
		/// <summary>Returns the underlying implementation object.</summary>
		internal telronex40bb Unwrap() {
			return obj;
		}

		/// <summary>The key that is used to access UPS services.</summary>
		[DefaultValue("")]
		public String AccessKey {
			get {
				return obj.e();
			}
			set {
				try {
					obj.d(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>The UPS Account Number that is associated with your UPS username.</summary>
		[DefaultValue("")]
		public String AccountNumber {
			get {
				return obj.d();
			}
			set {
				try {
					obj.b(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>The password that is associated with your UPS username.</summary>
		[DefaultValue("")]
		public String Password {
			get {
				return obj.f();
			}
			set {
				try {
					obj.e(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>The URL of the UPS server the requests are sent to.</summary>
		[DefaultValue("")]
		public String Server {
			get {
				return obj.a();
			}
			set {
				try {
					obj.c(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>The username that you use to login to the UPS site.</summary>
		[DefaultValue("")]
		public String UserId {
			get {
				return obj.b();
			}
			set {
				try {
					obj.a(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}
	}
}
