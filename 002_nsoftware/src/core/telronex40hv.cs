/*
 * Routes property reads and writes to one of three back-end objects chosen by the provider field.
 * The single translated numeric code uses a shared numbering where the first back-end keeps its
 * own values and the second's are shifted above them. d(string) copies settings into the active
 * back-end's request object and then passes the caller's value to it. g() runs a call on every
 * back-end whenever the selection is set. Setters that have no case for provider 2 leave
 * thirdProvider untouched.
 */
using nsoftware.core.j2cs;

namespace nsoftware.core
{
	/// <summary>
	/// Facade like telronex40bo for a second set of three back-ends; many values exist only on the first
	/// two, and provider 2 falls back to the first for reads.
	/// </summary>
	internal class telronex40hv : telronex40r
	{
		//---private data
		private telronex40dp firstProvider;
		private telronex40hg secondProvider;
		private telronex40by thirdProvider;
		/// <summary>
		/// 1 picks secondProvider and 2 picks thirdProvider; other values read like 0, and setters
		/// ignore values outside 0–2.
		/// </summary>
		private int provider;
		private int state;
		internal telronex40h2 aex;

		/// <summary>
		/// d(string) copies fields from this object into the active request; t() clears it, and k/a
		/// read or replace it.
		/// </summary>
		private telronex40cj settings = new telronex40cj();

		//---constructor

		public telronex40hv(object owner, object context) : base(context)
		{
			if (owner is telronex40h2)
			{
				aex = (telronex40h2) owner;
			}
			firstProvider = new telronex40dp(owner, context);
			secondProvider = new telronex40hg(owner, context);
			thirdProvider = new telronex40by(owner, context);
			try
			{
				t();
			}
			catch (telronex40eh)
			{
			}
		}

		public telronex40cj k()
		{
			return settings;
		}

		public void a(telronex40cj value)
		{
			settings = value;
		}

		//Property Emulation

		public telronex40ga s()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.d7();
				case 2:
					return thirdProvider.d7();
				default:
					return firstProvider.d7();
			}
		}

		public void a(telronex40ga value)
		{
			switch (provider)
			{
				case 0:
					((telronex40g6) firstProvider).a(value);
					break;
				case 1:
					((telronex40g6) secondProvider).a(value);
					break;
				case 2:
					((telronex40g6) thirdProvider).a(value);
					break;
			}
		}

		public int f()
		{
			// In the shared numbering, the first back-end owns 0–16 unchanged and the second owns
			// 17–20; for example, secondProvider.r() returning 2 gives 19. With provider 2, the
			// first back-end's code is reported.
			if (provider == 1)
			{
				return FromSecondService(secondProvider.r());
			}
			return FromFirstService(firstProvider.k());
		}

		public void e(int value)
		{
			// Setting 19 while provider is 1 sends 2, but setting 19 while provider is 0 sends -1
			// to firstProvider.a, because the first mapping covers only 0–16; provider 2 sets
			// nothing.
			switch (provider)
			{
				case 0:
					firstProvider.a(ToFirstService(value));
					break;
				case 1:
					secondProvider.b(ToSecondService(value));
					break;
			}
		}

		public int i()
		{
			// Raw back-end value, with no code translation, unlike f().
			if (provider == 1)
			{
				return secondProvider.j();
			}
			return firstProvider.u();
		}

		public int h()
		{
			if (provider == 1)
			{
				return secondProvider.z();
			}
			return firstProvider.t();
		}

		public void f(int value)
		{
			// Like the other setters here that lack a case 2, this sets nothing while
			// thirdProvider is active.
			switch (provider)
			{
				case 0:
					firstProvider.b(value);
					break;
				case 1:
					secondProvider.a(value);
					break;
			}
		}

		public string j()
		{
			if (provider == 1)
			{
				return secondProvider.e();
			}
			return firstProvider.n();
		}

		public string n()
		{
			// One of the few string reads that thirdProvider answers; it reads e() on the third
			// back-end but af() on the second.
			switch (provider)
			{
				case 1:
					return secondProvider.af();
				case 2:
					return thirdProvider.e();
				default:
					return firstProvider.x();
			}
		}

		public string p()
		{
			if (provider == 1)
			{
				return secondProvider.x();
			}
			return firstProvider.r();
		}

		public string c()
		{
			if (provider == 1)
			{
				return secondProvider.ab();
			}
			return firstProvider.i();
		}

		public telronex40ea g()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.c5();
				case 2:
					return thirdProvider.c5();
				default:
					return firstProvider.c5();
			}
		}

		public void a(telronex40ea value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.a(value);
					break;
				case 1:
					secondProvider.a(value);
					break;
				case 2:
					thirdProvider.a(value);
					break;
			}
		}

		public telronex40at o()
		{
			if (provider == 1)
			{
				return secondProvider.az();
			}
			return firstProvider.w();
		}

		public void a(telronex40at value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.a(value);
					break;
				case 1:
					secondProvider.b(value);
					break;
			}
		}

		public telronex40at e()
		{
			if (provider == 1)
			{
				return secondProvider.bk();
			}
			return firstProvider.d();
		}

		public string a()
		{
			if (provider == 1)
			{
				return secondProvider.s();
			}
			return firstProvider.a9();
		}

		public string d()
		{
			if (provider == 1)
			{
				return secondProvider.l();
			}
			return firstProvider.g();
		}

		public void c(string value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.c(value);
					break;
				case 1:
					secondProvider.b(value);
					break;
			}
		}

		public string l()
		{
			if (provider == 1)
			{
				return secondProvider.m();
			}
			return firstProvider.h();
		}

		public void b(string value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.e(value);
					break;
				case 1:
					secondProvider.c(value);
					break;
			}
		}

		public string w()
		{
			if (provider == 1)
			{
				return secondProvider.q();
			}
			return firstProvider.j();
		}

		public void a(string value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.f(value);
					break;
				case 1:
					secondProvider.d(value);
					break;
			}
		}

		public telronex40a5 r()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.d4();
				case 2:
					return thirdProvider.d4();
				default:
					return firstProvider.d4();
			}
		}

		public void a(telronex40a5 value)
		{
			switch (provider)
			{
				case 0:
					((telronex40g6) firstProvider).a(value);
					break;
				case 1:
					((telronex40g6) secondProvider).a(value);
					break;
				case 2:
					((telronex40g6) thirdProvider).a(value);
					break;
			}
		}

		public telronex40a5 m()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.bp();
				case 2:
					return thirdProvider.bp();
				default:
					return firstProvider.bp();
			}
		}

		public void b(telronex40a5 value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.bq(value);
					break;
				case 1:
					secondProvider.bq(value);
					break;
				case 2:
					thirdProvider.bq(value);
					break;
			}
		}

		public telronex40a5 v()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.df();
				case 2:
					return thirdProvider.df();
				default:
					return firstProvider.df();
			}
		}

		public string u()
		{
			if (provider == 1)
			{
				return secondProvider.v();
			}
			return firstProvider.be();
		}

		public nsoftware.core.j2cs.telronex40j q()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.y();
				case 2:
					return thirdProvider.c();
				default:
					return firstProvider.s();
			}
		}

		// Method Emulation

		public int b()
		{
			return provider;
		}

		public void g(int value)
		{
			// Runs dh, cw and dt on all three back-ends before storing the new selector, with no
			// range check on value.
			firstProvider.dh();
			secondProvider.cw();
			thirdProvider.dt();
			provider = value;
		}

		public void t()
		{
			// Clears settings, zeroes state and reselects provider 0 through g, so the
			// per-back-end calls run as well.
			settings.c();
			state = 0;
			g(0);
		}

		/// <summary>
		/// The caller's value is passed through to the active back-end after its request has been
		/// filled from settings; the third carrier gets fewer settings fields than in telronex40bo.
		/// </summary>
		public void d(string value)
		{
			// All three requests are built, but only the active provider's is filled; values
			// outside 0–2 send nothing.
			telronex40i4 firstRequest = new telronex40i4();
			telronex40bb secondRequest = new telronex40bb();
			telronex40bq thirdRequest = new telronex40bq();
			switch (provider)
			{
				case 0:
					firstRequest.f(settings.f());
					firstRequest.b(settings.e());
					firstRequest.i(settings.b());
					firstRequest.h(settings.h());
					firstRequest.e(settings.a());
					// The request is set before the call so the call sees the current settings;
					// the caller's value then goes to g, f or a on the matching back-end.
					firstProvider.a(firstRequest);
					firstProvider.g(value);
					break;
				case 1:
					secondRequest.d(settings.g());
					secondRequest.b(settings.f());
					secondRequest.e(settings.h());
					secondRequest.c(settings.a());
					secondRequest.a(settings.d());
					secondProvider.a(secondRequest);
					secondProvider.f(value);
					break;
				case 2:
					// The third request gets h, a and d from settings and leaves out the f field
					// that telronex40bo.c also sets on it.
					thirdRequest.d(settings.h());
					thirdRequest.c(settings.a());
					thirdRequest.a(settings.d());
					thirdProvider.a(thirdRequest);
					thirdProvider.a(value);
					break;
			}
		}

		/// <summary>
		/// Identity over 0–16, as is ToFirstService; their only effect is turning values outside
		/// that range into -1.
		/// </summary>
		private int FromFirstService(int value)
		{
			switch (value)
			{
				case 0:
					return 0;
				case 1:
					return 1;
				case 2:
					return 2;
				case 3:
					return 3;
				case 4:
					return 4;
				case 5:
					return 5;
				case 6:
					return 6;
				case 7:
					return 7;
				case 8:
					return 8;
				case 9:
					return 9;
				case 10:
					return 10;
				case 11:
					return 11;
				case 12:
					return 12;
				case 13:
					return 13;
				case 14:
					return 14;
				case 15:
					return 15;
				case 16:
					return 16;
				default:
					return -1;
			}
		}

		private int ToFirstService(int value)
		{
			switch (value)
			{
				case 0:
					return 0;
				case 1:
					return 1;
				case 2:
					return 2;
				case 3:
					return 3;
				case 4:
					return 4;
				case 5:
					return 5;
				case 6:
					return 6;
				case 7:
					return 7;
				case 8:
					return 8;
				case 9:
					return 9;
				case 10:
					return 10;
				case 11:
					return 11;
				case 12:
					return 12;
				case 13:
					return 13;
				case 14:
					return 14;
				case 15:
					return 15;
				case 16:
					return 16;
				default:
					return -1;
			}
		}

		/// <summary>
		/// Shifts 0–3 up to 17–20 so second-back-end codes cannot collide with the first's 0–16;
		/// ToSecondService shifts them back.
		/// </summary>
		private int FromSecondService(int value)
		{
			switch (value)
			{
				case 0:
					return 17;
				case 1:
					return 18;
				case 2:
					return 19;
				case 3:
					return 20;
				default:
					return -1;
			}
		}

		private int ToSecondService(int value)
		{
			switch (value)
			{
				case 17:
					return 0;
				case 18:
					return 1;
				case 19:
					return 2;
				case 20:
					return 3;
				default:
					return -1;
			}
		}

		/// <summary>
		/// Errors are forwarded only when the owner is an telronex40h2.
		/// </summary>
		public override void ds(int code, string message)
		{
			if (aex != null)
			{
				aex.h(code, message);
			}
		}

		protected internal override string dv(telronex40aa option)
		{
			// Unlike telronex40bo, no option names are handled here; every option is forwarded to
			// the active back-end, defaulting to firstProvider.
			switch (provider)
			{
				case 1:
					return secondProvider.dv(option);
				case 2:
					return thirdProvider.dv(option);
				default:
					return firstProvider.dv(option);
			}
		}
	} //main class

} //package
