using System.Collections;
using nsoftware.core.j2cs;

namespace nsoftware.core
{
	/// <summary>
	/// Base of the USPS label engines (domestic and international): the packages, sender and
	/// recipient, notifications, label image settings, the customer receipt and the values the
	/// label requests share (option, image parameters, mailing location, ship date, customer id,
	/// transaction id, postage balance).
	/// </summary>
	internal class telronex40i8 : telronex40b6
	{
		protected internal telronex40j e = new telronex40j();
		protected internal telronex40j ayq = new telronex40j();
		protected internal telronex40at ayo = new telronex40at();
		protected internal telronex40at aym = new telronex40at();
		protected internal telronex40hp ayp = new telronex40hp();
		protected internal telronex40hp ayn = new telronex40hp();
		/// <summary>Label option.</summary>
		protected internal telronex40be k = new telronex40be();
		/// <summary>Image parameters.</summary>
		protected internal telronex40be j = new telronex40be();
		/// <summary>Mailing location (post office ZIP).</summary>
		protected internal telronex40be l = new telronex40be();
		/// <summary>Ship (label) date.</summary>
		protected internal telronex40be o = new telronex40be();
		/// <summary>Customer id (reference).</summary>
		protected internal telronex40be g = new telronex40be();
		/// <summary>Postage balance after the last label.</summary>
		protected internal telronex40be m = new telronex40be();
		/// <summary>Sender urbanization.</summary>
		protected internal telronex40be n = new telronex40be();
		/// <summary>Transaction id.</summary>
		protected internal telronex40be ayr = new telronex40be();
		private telronex40be ayy = new telronex40be();
		private telronex40be ba0 = new telronex40be();
		/// <summary>Label image type, size, resolution (dpi) and rotation.</summary>
		protected internal int ayu;
		protected internal int ayv;
		protected internal int ays;
		protected internal int ayt;
		/// <summary>Postage shown on the label.</summary>
		protected internal bool ayw;
		protected internal bool ayx;
		/// <summary>Receipt on its own page.</summary>
		protected internal bool ayz;

		public telronex40i8(object owner, object context) : base(owner, context)
		{
		}

		public telronex40j ax() { return e; }
		public IList a2() { return ayq; }
		public telronex40at a9() { return ayo; }
		public void d(telronex40at address) { ayo = address; }
		public telronex40at az() { return aym; }
		public void c(telronex40at address) { aym = address; }
		public telronex40hp bd() { return ayp; }
		public void b(telronex40hp contact) { ayp = contact; }
		public telronex40hp bb() { return ayn; }
		public void a(telronex40hp contact) { ayn = contact; }
		public string ay() { return k.a(); }
		public void y(string value) { k.m(value); }
		public string a3() { return j.a(); }
		public string bc() { return l.a(); }
		public void z(string value) { l.m(value); }
		public string a0() { return o.a(); }
		public void ac(string value) { o.m(value); }
		public string ba() { return g.a(); }
		public void aa(string value) { g.m(value); }
		public string a8() { return n.a(); }
		public void x(string value) { n.m(value); }
		public string a5() { return ayr.a(); }
		public void ad(string value) { ayr.m(value); }
		public int a7() { return ayu; }
		public void p(int value) { ayu = value; }
		public bool a4() { return ayz; }
		public void f(bool value) { ayz = value; }
		public byte[] a6() { return ayy.c(); }
		public string a1() { return ba0.a(); }
		public void w(string value) { ba0.m(value); }

		/// <summary>
		/// Keeps the customer receipt from a reply (base64) and writes it to the receipt file when
		/// one is set.
		/// </summary>
		public void v(string receipt)
		{
			ayy.m(receipt);
			ayy.f();
			if (ayy.e() > 0) a(ba0.a(), ayy);
		}

		/// <summary>
		/// Writes the content's bytes to file; no file name writes nothing.
		/// </summary>
		public void a(string file, telronex40be content)
		{
			d(file, content);
		}

		/// <summary>
		/// The ship date element of the Endicia and DAZzle requests, when a date is set.
		/// </summary>
		public void d(telronex40eu request)
		{
			request.a("ShipDate", o.a());
		}

		/// <summary>
		/// Image type names: sitNone (0) gives none.
		/// </summary>
		public string s(int type)
		{
			switch (type)
			{
				case 1: return "TIF";
				case 2: return "JPG";
				case 3: return "PDF";
				case 4: return "GIF";
				case 5: return "EPL2";
				case 6: return "PNG";
				case 7: return "ZPLII";
				default: return "";
			}
		}

		public string r(int size)
		{
			switch (size)
			{
				case 1: return "4X5";
				case 2: return "4X4.5";
				case 3: return "6X4";
				default: return "4X6";
			}
		}

		public string u(int resolution)
		{
			return resolution.ToString();
		}

		public string q(int rotation)
		{
			switch (rotation)
			{
				case 1: return "Rotate90";
				case 2: return "Rotate180";
				case 3: return "Rotate270";
				default: return "None";
			}
		}

		/// <summary>
		/// Insured mail: 0 off, any other type on.
		/// </summary>
		public string t(int insurance)
		{
			return insurance == 0 ? "OFF" : "ON";
		}

		public override void dt()
		{
			e.Clear();
			ayq.Clear();
			ayo = new telronex40at();
			aym = new telronex40at();
			ayp = new telronex40hp();
			ayn = new telronex40hp();
			k.g();
			j.g();
			l.g();
			o.g();
			g.g();
			m.g();
			n.g();
			ayr.g();
			ayy.g();
			ba0.g();
			ayu = ayv = ays = ayt = 0;
			ayw = ayz = false;
			ayx = true;
			base.dt();
		}

		/// <summary>
		/// Label image settings and the postage balance (read only).
		/// </summary>
		protected internal override string dv(telronex40aa setting)
		{
			if (setting.a("LabelSize"))
			{
				if (setting.b()) return "" + ayv;
				ayv = setting.g();
			}
			else if (setting.a("ImageResolution"))
			{
				if (setting.b()) return "" + ays;
				ays = setting.g();
			}
			else if (setting.a("ImageRotation"))
			{
				if (setting.b()) return "" + ayt;
				ayt = setting.g();
			}
			else if (setting.a("Machinable"))
			{
				if (setting.b()) return ayx ? "True" : "False";
				ayx = setting.h();
			}
			else if (setting.a("IncludePostage"))
			{
				if (setting.b()) return ayw ? "True" : "False";
				ayw = setting.h();
			}
			else if (setting.a("PostageBalance"))
			{
				if (setting.b()) return m.a();
			}
			else
			{
				return base.dv(setting);
			}
			return telronex40i0.io;
		}
	}
}
