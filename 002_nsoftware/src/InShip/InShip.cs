/*
 * Supplies licensing and support types for the Upstrack and Uspsmgr components: a license provider
 * that, at runtime, builds a license from a saved key and copies that key into the Upstrack
 * instance's RuntimeLicense, or else asks telronex40g5 for a key and stores it in the context. It
 * also defines a designer editor that delegates to telronex40av, an exception type that can wrap
 * telronex40eh, and event-argument holders whose internal fields are set within the assembly and
 * read through public getters.
 */
using System;
using System.Security.Permissions;
using System.Runtime.Serialization;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Design;
using nsoftware.core;
using nsoftware.core.j2cs;



namespace nsoftware.InShip {
	internal class UpstrackExtraValues : LicenseProvider {
		public override System.ComponentModel.License GetLicense(LicenseContext context, Type type, Object instance, bool allowExceptions) {
			int lic_stat = 0;
			telronex40ae licBase = null;

			// A null context returns no license at all; every other path returns a non-null
			// license.
			if (null == context) return null;

			if (context.UsageMode == LicenseUsageMode.Runtime) {
				String key = context.GetSavedLicenseKey(type, null);
				
				if (key != null) {
					// The key gets a trailing NUL character and is then encoded with the system
					// default code page.
					licBase = new telronex40ae(System.Text.Encoding.Default.GetBytes(key + "\0"));
					// instance must be a non-null Upstrack, or this cast or the next line throws.
					Upstrack c = (Upstrack) instance;
					c.RuntimeLicense = key;
				}

				if (licBase != null)
				return licBase;
			} 
			// Reached at design time, or at runtime when no key was saved. Any exception from the
			// lookup is swallowed and leaves key null.
			if (licBase == null) {
				String key = null;
				try {
					key = telronex40g5.a(34, type, ref lic_stat);
				} catch (Exception e) { 
				}

				if (key != null) {
					context.SetSavedLicenseKey(type, key);
				}
			}
			// Falls back to a license built with a null argument.
			return new telronex40ae(null);
			
		}
	}
}

namespace nsoftware.InShip {   
	[ComVisible(false)]
	public class AboutUpstrackTypeEditor : telronex40av
	{
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value) { return base.a(34, context, provider, value); }
	}
}
namespace nsoftware.InShip {
	[Serializable()]
	public class InShipUspsmgrException : InShipException {
		public InShipUspsmgrException() : base() {}
		public InShipUspsmgrException(string msg) : base(msg) {}
		public InShipUspsmgrException(string msg, Exception e) : base(msg, e) {}
		protected InShipUspsmgrException (System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
					: base(info, context) { }

		[SecurityPermission(SecurityAction.Demand, SerializationFormatter=true)]
		public override void GetObjectData (SerializationInfo info, StreamingContext context)
		{
			base.GetObjectData (info, context);
		}

		/// <summary>
		/// Lets internal code turn a telronex40eh into this public exception type.
		/// </summary>
		internal InShipUspsmgrException(telronex40eh e) : base(e) {}
	}
}

namespace nsoftware.InShip {
	public class UspsmgrErrorEventArgs : EventArgs {
		public int ErrorCode {
			get { return _ErrorCode; }
		}
		internal int _ErrorCode = 0;
		public string Description {
			get { return _Description; }
		}
		internal String _Description = null;
	}
}

namespace nsoftware.InShip {
	public class UspsmgrNotificationEventArgs : EventArgs {
		public string Message {
			get { return _Message; }
		}
		internal String _Message = null;
	}
}
