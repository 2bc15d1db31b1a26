/*
 * Forwards a wider set of values than telronex40h9 to the selected backend. The same value often
 * goes by a different method name on each backend, so every case of a switch must stay in step
 * with the backend it calls. One string value is carried only by the first two backends. Settings,
 * reset and request building follow the telronex40h9 pattern, with the reset done through i() and
 * b(int), and errors go to a telronex40ak owner.
 */
using nsoftware.core;
using nsoftware.core.j2cs;

namespace nsoftware.core
{
	/// <summary>
	/// Same routing as telronex40h9 over three other backends, except that PostageProvider,
	/// CODTotalAmount and CODType settings are handled here whatever provider is selected.
	/// </summary>
	internal class telronex40is : telronex40r
	{
		private telronex40cs firstProvider;
		private telronex40cz secondProvider;
		private telronex40ex thirdProvider;
		private int providerIndex;
		private int state;
		/// <summary>
		/// Set only when the owner is a telronex40ak; otherwise errors passed to ds are discarded.
		/// </summary>
		internal telronex40ak aej;
		private telronex40cj settings = new telronex40cj();

		public telronex40is(object owner, object context) : base(context)
		{
			if (owner is telronex40ak)
			{
				this.aej = (telronex40ak)owner;
			}
			this.firstProvider = new telronex40cs(owner, context);
			this.secondProvider = new telronex40cz(owner, context);
			this.thirdProvider = new telronex40ex(owner, context);
			try
			{
				this.i();
			}
			catch (telronex40eh)
			{
			}
		}

		public telronex40ga l()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.d7();
			case 2:
				return this.thirdProvider.d7();
			default:
				return this.firstProvider.d7();
			}
		}

		public void a(telronex40ga value)
		{
			switch (providerIndex)
			{
			case 0:
				((telronex40g6)this.firstProvider).a(value);
				break;
			case 1:
				((telronex40g6)this.secondProvider).a(value);
				break;
			case 2:
				((telronex40g6)this.thirdProvider).a(value);
				break;
			}
		}

		public telronex40ea d()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.c5();
			case 2:
				return this.thirdProvider.c5();
			default:
				return this.firstProvider.c5();
			}
		}

		public void a(telronex40ea value)
		{
			switch (providerIndex)
			{
			case 0:
				this.firstProvider.a(value);
				break;
			case 1:
				this.secondProvider.a(value);
				break;
			case 2:
				this.thirdProvider.a(value);
				break;
			}
		}

		/// <summary>
		/// Each backend exposes this value under its own name, read through s, az and r and written
		/// through a, b and a, so the three cases are not interchangeable.
		/// </summary>
		public telronex40at g()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.az();
			case 2:
				return this.thirdProvider.r();
			default:
				return this.firstProvider.s();
			}
		}

		public void a(telronex40at value)
		{
			switch (providerIndex)
			{
			case 0:
				this.firstProvider.a(value);
				break;
			case 1:
				this.secondProvider.b(value);
				break;
			case 2:
				this.thirdProvider.a(value);
				break;
			}
		}

		/// <summary>
		/// Reads go through f, d and c, and writes through c, d and h, for the first, second and
		/// third backends.
		/// </summary>
		public int n()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.d();
			case 2:
				return this.thirdProvider.c();
			default:
				return this.firstProvider.f();
			}
		}

		public void a(int value)
		{
			switch (providerIndex)
			{
			case 0:
				this.firstProvider.c(value);
				break;
			case 1:
				this.secondProvider.d(value);
				break;
			case 2:
				this.thirdProvider.h(value);
				break;
			}
		}

		public long h()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.bj();
			case 2:
				return this.thirdProvider.b0();
			default:
				return this.firstProvider.bk();
			}
		}

		/// <summary>
		/// Each backend is cast to a different type, telronex40gk, telronex40c5 and telronex40b6,
		/// to reach that type's a(long).
		/// </summary>
		public void a(long value)
		{
			switch (providerIndex)
			{
			case 0:
				((telronex40gk)this.firstProvider).a(value);
				break;
			case 1:
				((telronex40c5)this.secondProvider).a(value);
				break;
			case 2:
				((telronex40b6)this.thirdProvider).a(value);
				break;
			}
		}

		/// <summary>
		/// A second telronex40at value, distinct from g(): read through e, bk and k and written
		/// through b, c and b.
		/// </summary>
		public telronex40at c()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.bk();
			case 2:
				return this.thirdProvider.k();
			default:
				return this.firstProvider.e();
			}
		}

		public void b(telronex40at value)
		{
			switch (providerIndex)
			{
			case 0:
				this.firstProvider.b(value);
				break;
			case 1:
				this.secondProvider.c(value);
				break;
			case 2:
				this.thirdProvider.b(value);
				break;
			}
		}

		public telronex40a5 j()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.d4();
			case 2:
				return this.thirdProvider.d4();
			default:
				return this.firstProvider.d4();
			}
		}

		public void a(telronex40a5 value)
		{
			switch (providerIndex)
			{
			case 0:
				((telronex40g6)this.firstProvider).a(value);
				break;
			case 1:
				((telronex40g6)this.secondProvider).a(value);
				break;
			case 2:
				((telronex40g6)this.thirdProvider).a(value);
				break;
			}
		}

		public telronex40a5 f()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.bp();
			case 2:
				return this.thirdProvider.bp();
			default:
				return this.firstProvider.bp();
			}
		}

		public void b(telronex40a5 value)
		{
			switch (providerIndex)
			{
			case 0:
				this.firstProvider.bq(value);
				break;
			case 1:
				this.secondProvider.bq(value);
				break;
			case 2:
				this.thirdProvider.bq(value);
				break;
			}
		}

		public telronex40a5 p()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.df();
			case 2:
				return this.thirdProvider.df();
			default:
				return this.firstProvider.df();
			}
		}

		/// <summary>
		/// Index 2, like any value other than 1, reads the first backend's be().
		/// </summary>
		public string o()
		{
			int index = providerIndex;
			if (index == 1)
			{
				return this.secondProvider.h();
			}
			return this.firstProvider.be();
		}

		/// <summary>
		/// Index 2 is ignored here, so a value written while the third backend is selected is
		/// dropped, and o() then returns the first backend's be().
		/// </summary>
		public void a(string value)
		{
			switch (providerIndex)
			{
			case 0:
				this.firstProvider.ao(value);
				break;
			case 1:
				this.secondProvider.b(value);
				break;
			}
		}

		/// <summary>
		/// m() and a() are read-only, with no matching setters.
		/// </summary>
		public telronex40j m()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.o();
			case 2:
				return this.thirdProvider.p();
			default:
				return this.firstProvider.aa();
			}
		}

		public telronex40j a()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.v();
			case 2:
				return this.thirdProvider.w();
			default:
				return this.firstProvider.v();
			}
		}

		public telronex40cj e()
		{
			return this.settings;
		}

		public void a(telronex40cj value)
		{
			this.settings = value;
		}

		public int b()
		{
			return this.providerIndex;
		}

		/// <summary>
		/// As in telronex40h9, all three backends are called before the unchecked index is stored.
		/// </summary>
		public void b(int value)
		{
			this.firstProvider.dh();
			this.secondProvider.cw();
			this.thirdProvider.dt();
			this.providerIndex = value;
		}

		/// <summary>
		/// Called from the constructor; because b(0) runs last, a reset also makes the three
		/// backend calls in b(int).
		/// </summary>
		public void i()
		{
			this.settings.c();
			this.state = 0;
			this.b(0);
		}

		/// <summary>
		/// The first and second backends get the same subsets as in telronex40h9; the follow-up
		/// call is q() for the first and l() for the other two.
		/// </summary>
		public void k()
		{
			telronex40i4 firstRequest = new telronex40i4();
			telronex40bb secondRequest = new telronex40bb();
			telronex40bq thirdRequest = new telronex40bq();
			// The third backend here also receives settings.f(), unlike the matching path in
			// telronex40h9.
			switch (providerIndex)
			{
			case 0:
				firstRequest.f(this.settings.f());
				firstRequest.b(this.settings.e());
				firstRequest.i(this.settings.b());
				firstRequest.h(this.settings.h());
				firstRequest.e(this.settings.a());
				this.firstProvider.a(firstRequest);
				this.firstProvider.q();
				break;
			case 1:
				secondRequest.d(this.settings.g());
				secondRequest.b(this.settings.f());
				secondRequest.e(this.settings.h());
				secondRequest.c(this.settings.a());
				secondRequest.a(this.settings.d());
				this.secondProvider.a(secondRequest);
				this.secondProvider.l();
				break;
			case 2:
				thirdRequest.d(this.settings.h());
				thirdRequest.c(this.settings.a());
				thirdRequest.a(this.settings.d());
				thirdRequest.b(this.settings.f());
				this.thirdProvider.a(thirdRequest);
				this.thirdProvider.l();
				break;
			}
		}

		public override void ds(int code, string message)
		{
			if (aej != null)
			{
				this.aej.b(code, message);
			}
		}

		/// <summary>
		/// Three names are tested in order. On a match, config.b() decides between returning the
		/// backend's current value and writing the value from config. For example, when
		/// config.a("CODTotalAmount") and config.b() are both true, the result is the first
		/// backend's m() converted by "" + ..., where a null reference becomes "".
		/// </summary>
		protected internal override string dv(telronex40aa config)
		{
			// flag holds the negated test, so the branch below runs when
			// config.a("PostageProvider") is true.
			bool flag = !config.a("PostageProvider");
			if (!flag)
			{
				flag = !config.b();
				if (!flag)
				{
					return "" + this.thirdProvider.bm();
				}
				// After writing, control falls through to the final return instead of delegating
				// to a backend.
				this.thirdProvider.w(config.g());
			}
			else
			{
				flag = !config.a("CODTotalAmount");
				if (!flag)
				{
					flag = !config.b();
					if (!flag)
					{
						return "" + this.firstProvider.m();
					}
					// This name writes config.f(), while PostageProvider and CODType write
					// config.g().
					this.firstProvider.e(config.f());
				}
				else
				{
					flag = !config.a("CODType");
					if (!flag)
					{
						flag = !config.b();
						if (!flag)
						{
							return "" + this.firstProvider.j();
						}
						this.firstProvider.b(config.g());
					}
					else
					{
						// Unlike telronex40h9, an out-of-range index here falls to the first backend,
						// not to the base handler.
						switch (providerIndex)
						{
						case 1:
							return this.secondProvider.dv(config);
						case 2:
							return this.thirdProvider.dv(config);
						default:
							return this.firstProvider.dv(config);
						}
					}
				}
			}
			// Reached only after one of the three write branches, because the delegating switch
			// returns on every path.
			return telronex40i0.io;
		}
	}
}
