/*
 * Presents three back-end objects behind one interface, and the integer provider chooses which one
 * each call reaches. Getters and setters switch on provider and forward to the matching back-end.
 * Paired From/To mappings translate numeric codes between a shared numbering and each back-end's
 * own numbering. c() copies settings held in a telronex40cj into a request object for the active
 * back-end and then triggers that back-end. Select the provider with i() before setting values,
 * because setters write only to the active back-end and switching runs a call on every back-end.
 */
using nsoftware.core.j2cs;

namespace nsoftware.core
{
	internal class telronex40bo : telronex40r
	{

		//---private data
		private telronex40id firstProvider;
		private telronex40d4 secondProvider;
		private telronex40a thirdProvider;
		/// <summary>
		/// Selects the active back-end: 1 is secondProvider and 2 is thirdProvider; getters treat
		/// any other value like 0, while setters ignore values outside 0–2.
		/// </summary>
		private int provider;
		private int state;
		/// <summary>
		/// Null unless the owner passed to the constructor is a telronex40m.
		/// </summary>
		internal telronex40m aeq;


		/// <summary>
		/// c() copies fields from this object into the request for whichever provider is active, so
		/// a replacement made with a(telronex40cj) is what the next c() reads; t() clears it
		/// through its c().
		/// </summary>
		private telronex40cj settings = new telronex40cj();

		//---constructor

		public telronex40bo(object owner, object context) : base(context)
		{
			if (owner is telronex40m)
			{
				aeq = (telronex40m) owner;
			}
			// All three back-ends are built here with the same owner and context; switching
			// provider later only reselects among them.
			firstProvider = new telronex40id(owner, context);
			secondProvider = new telronex40d4(owner, context);
			thirdProvider = new telronex40a(owner, context);
			try
			{
				// The telronex40eh raised by resetting during construction is swallowed so the facade
				// can still be created.
				t();
			}
			catch (telronex40eh)
			{
			}
		}

		public telronex40cj h()
		{
			return settings;
		}

		public void a(telronex40cj value)
		{
			settings = value;
		}

		//Property Emulation

		public telronex40ga p()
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
			// Each back-end is cast to telronex40g6 so that the a(telronex40ga) reached through
			// that type is the one called; a provider value outside 0–2 leaves every back-end
			// untouched.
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

		public int n()
		{
			// Back-end codes are translated into one shared numbering: firstProvider.al()
			// returning 2 gives 10, and secondProvider.af() returning 2 gives 6; a code with no
			// mapping comes back as -1.
			switch (provider)
			{
				case 1:
					return FromSecondService(secondProvider.af());
				case 2:
					return FromThirdService(thirdProvider.a7());
				default:
					return FromFirstService(firstProvider.al());
			}
		}

		public void g(int value)
		{
			// The reverse mapping runs before the set, so the value must be one the active
			// back-end maps: with provider 0, g(12) sends 3, but g(6) sends -1 to firstProvider.j.
			switch (provider)
			{
				case 0:
					firstProvider.j(ToFirstService(value));
					break;
				case 1:
					secondProvider.k(ToSecondService(value));
					break;
				case 2:
					thirdProvider.p(ToThirdService(value));
					break;
			}
		}

		public string s()
		{
			// Only the first two back-ends supply this string; provider 2, like any value other
			// than 1, reads firstProvider.
			if (provider == 1)
			{
				return secondProvider.u();
			}
			return firstProvider.a0();
		}

		public nsoftware.core.j2cs.telronex40j q()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.t();
				case 2:
					return thirdProvider.ax();
				default:
					return firstProvider.aa();
			}
		}

		public telronex40ax g()
		{
			if (provider == 1)
			{
				return secondProvider.am();
			}
			return firstProvider.ac();
		}

		public void a(telronex40ax value)
		{
			// There is no case for provider 2, so this value is not stored anywhere while
			// thirdProvider is active.
			switch (provider)
			{
				case 0:
					firstProvider.b(value);
					break;
				case 1:
					secondProvider.b(value);
					break;
			}
		}

		public telronex40ea f()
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

		public telronex40at j()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.az();
				case 2:
					return thirdProvider.az();
				default:
					return firstProvider.ai();
			}
		}

		public void a(telronex40at value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.b(value);
					break;
				case 1:
					secondProvider.b(value);
					break;
				case 2:
					thirdProvider.c(value);
					break;
			}
		}

		public telronex40hp e()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.ae();
				case 2:
					return thirdProvider.bb();
				default:
					return firstProvider.z();
			}
		}

		public void a(telronex40hp value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.d(value);
					break;
				case 1:
					secondProvider.b(value);
					break;
				case 2:
					thirdProvider.a(value);
					break;
			}
		}

		public telronex40at d()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.bk();
				case 2:
					return thirdProvider.a9();
				default:
					return firstProvider.x();
			}
		}

		public void b(telronex40at value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.d(value);
					break;
				case 1:
					secondProvider.c(value);
					break;
				case 2:
					thirdProvider.d(value);
					break;
			}
		}

		public telronex40hp r()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.an();
				case 2:
					return thirdProvider.bd();
				default:
					return firstProvider.ay();
			}
		}

		public void b(telronex40hp value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.c(value);
					break;
				case 1:
					secondProvider.c(value);
					break;
				case 2:
					thirdProvider.b(value);
					break;
			}
		}

		public int m()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.aw();
				case 2:
					return thirdProvider.h();
				default:
					return firstProvider.aq();
			}
		}

		public void h(int value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.d(value);
					break;
				case 1:
					secondProvider.c(value);
					break;
				case 2:
					thirdProvider.o(value);
					break;
			}
		}

		public string a()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.w();
				case 2:
					return thirdProvider.a0();
				default:
					return firstProvider.a9();
			}
		}

		public void a(string value)
		{
			switch (provider)
			{
				case 0:
					firstProvider.am(value);
					break;
				case 1:
					secondProvider.q(value);
					break;
				case 2:
					thirdProvider.ac(value);
					break;
			}
		}

		public long k()
		{
			switch (provider)
			{
				case 1:
					return secondProvider.bj();
				case 2:
					return thirdProvider.b0();
				default:
					return firstProvider.bk();
			}
		}

		public void a(long value)
		{
			// Each back-end goes through a different cast (telronex40gk, telronex40c5,
			// telronex40b6) to reach its a(long).
			switch (provider)
			{
				case 0:
					((telronex40gk) firstProvider).a(value);
					break;
				case 1:
					((telronex40c5) secondProvider).a(value);
					break;
				case 2:
					((telronex40b6) thirdProvider).a(value);
					break;
			}
		}

		public telronex40a5 o()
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

		public telronex40a5 i()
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

		public telronex40a5 u()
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

		public string l()
		{
			if (provider == 1)
			{
				return secondProvider.ai();
			}
			return firstProvider.an();
		}

		// Method Emulation

		public int b()
		{
			// Returns the raw selector, including a value outside 0–2 if i stored one.
			return provider;
		}

		public void i(int value)
		{
			// The dh, cw and dt calls all run before provider changes, even when value equals the
			// current provider; value is stored without a range check.
			firstProvider.dh();
			secondProvider.cw();
			thirdProvider.dt();
			provider = value;
		}

		public void t()
		{
			// Clears settings, zeroes state and reselects provider 0 through i, so the
			// per-back-end calls in i also run.
			settings.c();
			state = 0;
			i(0);
		}

		public void c()
		{
			// All three request objects are created, but only the one matching provider is filled
			// and handed over; a provider outside 0–2 builds them and sends nothing.
			telronex40i4 firstRequest = new telronex40i4();
			telronex40bb secondRequest = new telronex40bb();
			telronex40bq thirdRequest = new telronex40bq();
			switch (provider)
			{
				case 0:
					// Each back-end takes its own selection of settings fields: first takes f, e,
					// b, h, a; second takes g, f, h, a, d; third takes h, a, d, f.
					firstRequest.f(settings.f());
					firstRequest.b(settings.e());
					firstRequest.i(settings.b());
					firstRequest.h(settings.h());
					firstRequest.e(settings.a());
					// The filled request is handed over before e() runs, so that call works with
					// these settings.
					firstProvider.a(firstRequest);
					firstProvider.e();
					break;
				case 1:
					secondRequest.d(settings.g());
					secondRequest.b(settings.f());
					secondRequest.e(settings.h());
					secondRequest.c(settings.a());
					secondRequest.a(settings.d());
					secondProvider.a(secondRequest);
					secondProvider.a();
					break;
				case 2:
					thirdRequest.d(settings.h());
					thirdRequest.c(settings.a());
					thirdRequest.a(settings.d());
					thirdRequest.b(settings.f());
					thirdProvider.a(thirdRequest);
					thirdProvider.s();
					break;
			}
		}

		/// <summary>
		/// Back-end codes 0–4 become 4, 5, 10, 12, 11; ToFirstService is the exact inverse, and
		/// anything else becomes -1 in either direction.
		/// </summary>
		private int FromFirstService(int value)
		{
			switch (value)
			{
				case 0:
					return 4;
				case 1:
					return 5;
				case 2:
					return 10;
				case 3:
					return 12;
				case 4:
					return 11;
				default:
					return -1;
			}
		}

		private int ToFirstService(int value)
		{
			switch (value)
			{
				case 4:
					return 0;
				case 5:
					return 1;
				case 10:
					return 2;
				case 12:
					return 3;
				case 11:
					return 4;
				default:
					return -1;
			}
		}

		/// <summary>
		/// Back-end codes 0–4 become 2, 1, 6, 8, 9, and ToSecondService reverses this.
		/// </summary>
		private int FromSecondService(int value)
		{
			switch (value)
			{
				case 0:
					return 2;
				case 1:
					return 1;
				case 2:
					return 6;
				case 3:
					return 8;
				case 4:
					return 9;
				default:
					return -1;
			}
		}

		private int ToSecondService(int value)
		{
			switch (value)
			{
				case 2:
					return 0;
				case 1:
					return 1;
				case 6:
					return 2;
				case 8:
					return 3;
				case 9:
					return 4;
				default:
					return -1;
			}
		}

		/// <summary>
		/// Back-end codes 0–7 become 0, 7, 3, 4, 2, 1, 5, 8; for example, 5 gives 1, and
		/// ToThirdService reverses it. Values such as 4 and 8 also occur in another back-end's
		/// mapping, so a shared code only has meaning together with the active provider.
		/// </summary>
		private int FromThirdService(int value)
		{
			switch (value)
			{
				case 0:
					return 0;
				case 1:
					return 7;
				case 2:
					return 3;
				case 3:
					return 4;
				case 4:
					return 2;
				case 5:
					return 1;
				case 6:
					return 5;
				case 7:
					return 8;
				default:
					return -1;
			}
		}

		private int ToThirdService(int value)
		{
			switch (value)
			{
				case 0:
					return 0;
				case 7:
					return 1;
				case 3:
					return 2;
				case 4:
					return 3;
				case 2:
					return 4;
				case 1:
					return 5;
				case 5:
					return 6;
				case 8:
					return 7;
				default:
					return -1;
			}
		}

		/// <summary>
		/// Errors reach the owner only when it is an telronex40m; otherwise they are dropped.
		/// </summary>
		public override void ds(int code, string message)
		{
			if (aeq != null)
			{
				aeq.a(code, message);
			}
		}

		protected internal override string dv(telronex40aa option)
		{
			// Four option names are handled by thirdProvider whatever provider is active; any
			// other option is forwarded to the active back-end.
			bool flag = !option.a("PostageProvider");
			if (!flag)
			{
				// When option.b() is true, the current value is returned as a string, with "" +
				// forcing the conversion; otherwise option.g() is passed to thirdProvider.w.
				flag = !option.b();
				if (!flag)
				{
					return "" +
					       thirdProvider.bm();
				}
				thirdProvider.w(option.g());
			}
			else
			{
				flag = !option.a("CustomerId");
				if (!flag)
				{
					flag = !option.b();
					if (!flag)
					{
						return "" +
						       thirdProvider.ba();
					}
					// Unlike PostageProvider, this option and the next two pass option.f() instead
					// of option.g().
					thirdProvider.aa(option.f());
				}
				else
				{
					flag = !option.a("LabelOption");
					if (!flag)
					{
						flag = !option.b();
						if (!flag)
						{
							return "" +
							       thirdProvider.ay();
						}
						thirdProvider.y(option.f());
					}
					else
					{
						flag = !option.a("TransactionId");
						if (!flag)
						{
							flag = !option.b();
							if (!flag)
							{
								return "" +
								       thirdProvider.a5();
							}
							thirdProvider.ad(option.f());
						}
						else
						{
							// Any remaining option goes to the active back-end, and provider
							// values other than 1 and 2 use firstProvider.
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
					}
				}
			}
			// Reached after one of the four handled options is applied instead of read.
			return telronex40i0.io;
		}
	} //main class

} //package
