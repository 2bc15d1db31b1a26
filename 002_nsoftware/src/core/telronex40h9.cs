/*
 * Fronts three backends behind one set of getters and setters, forwarding each call to the backend
 * that providerIndex selects. A shared settings object lives here rather than in any backend. k()
 * copies a backend-specific subset of those settings into a request object, hands it to the
 * selected backend and then calls that backend's follow-up method. Switching through a(int) first
 * calls a method on all three backends, and c() switches back to index 0. Errors passed to ds
 * reach the owner only when it is a telronex40fu.
 */
using nsoftware.core;
using nsoftware.core.j2cs;

namespace nsoftware.core
{
	internal class telronex40h9 : telronex40r
	{
		private telronex40di firstProvider;
		private telronex40ih secondProvider;
		private telronex40h1 thirdProvider;
		/// <summary>
		/// Values 1 and 2 pick the second and third backends, and 0 picks the first; a(int) stores
		/// any value without a range check.
		/// </summary>
		private int providerIndex;
		private int state;
		/// <summary>
		/// Assigned only when the constructor's owner is a telronex40fu; otherwise it stays null
		/// and ds discards every error.
		/// </summary>
		internal telronex40fu aec;
		/// <summary>
		/// Kept here so it survives a backend switch; its values reach a backend only through k(),
		/// and a(telronex40cj) replaces it without a null check, so c() and k() need a non-null
		/// value there.
		/// </summary>
		private telronex40cj settings = new telronex40cj();

		public telronex40h9(object owner, object context) : base(context)
		{
			if (owner is telronex40fu)
			{
				this.aec = (telronex40fu)owner;
			}
			this.firstProvider = new telronex40di(owner, context);
			this.secondProvider = new telronex40ih(owner, context);
			this.thirdProvider = new telronex40h1(owner, context);
			// Reset selects backend 0 and clears shared settings; an telronex40eh thrown here is
			// swallowed so construction never fails on it.
			try
			{
				this.c();
			}
			catch (telronex40eh)
			{
			}
		}

		/// <summary>
		/// The default branch covers index 0 and any out-of-range value, while the matching setter
		/// lists only 0, 1 and 2: with providerIndex 5, a(telronex40at) does nothing but g() still
		/// reads the first backend.
		/// </summary>
		public telronex40at g()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.c();
			case 2:
				return this.thirdProvider.g();
			default:
				return this.firstProvider.b();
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
				this.secondProvider.a(value);
				break;
			case 2:
				this.thirdProvider.a(value);
				break;
			}
		}

		public telronex40ga i()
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
			// The cast picks the telronex40g6 overload of a(), not the backend's own a(telronex40ga).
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

		public telronex40j j()
		{
			switch (providerIndex)
			{
			case 1:
				return this.secondProvider.b();
			case 2:
				return this.thirdProvider.c();
			default:
				return this.firstProvider.a();
			}
		}

		public telronex40ea b()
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

		public telronex40a5 f()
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

		public telronex40a5 e()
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

		/// <summary>
		/// Pairs with e(): the value is read through bp() but written through bq().
		/// </summary>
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

		/// <summary>
		/// Read-only here: no setter is forwarded for df().
		/// </summary>
		public telronex40a5 a()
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

		public telronex40cj h()
		{
			return this.settings;
		}

		public void a(telronex40cj value)
		{
			this.settings = value;
		}

		public int d()
		{
			return this.providerIndex;
		}

		/// <summary>
		/// All three backends get their call on every switch, even when value equals the current
		/// index, and only then is the new index stored.
		/// </summary>
		public void a(int value)
		{
			this.firstProvider.dh();
			this.secondProvider.cw();
			this.thirdProvider.dt();
			this.providerIndex = value;
		}

		/// <summary>
		/// settings.c() acts on the shared object itself, so a reference obtained earlier from h()
		/// sees the same change.
		/// </summary>
		public void c()
		{
			this.settings.c();
			this.state = 0;
			this.a(0);
		}

		public void k()
		{
			// All three requests are built on every call, but only the one matching providerIndex
			// is filled and passed on; an out-of-range index sends nothing.
			telronex40i4 firstRequest = new telronex40i4();
			telronex40bb secondRequest = new telronex40bb();
			telronex40bq thirdRequest = new telronex40bq();
			switch (providerIndex)
			{
			// Each backend takes its own subset: the first gets f, e, b, h and a; the second g, f,
			// h, a and d; the third h, a and d.
			case 0:
				firstRequest.f(this.settings.f());
				firstRequest.b(this.settings.e());
				firstRequest.i(this.settings.b());
				firstRequest.h(this.settings.h());
				firstRequest.e(this.settings.a());
				this.firstProvider.a(firstRequest);
				this.firstProvider.d();
				break;
			case 1:
				secondRequest.d(this.settings.g());
				secondRequest.b(this.settings.f());
				secondRequest.e(this.settings.h());
				secondRequest.c(this.settings.a());
				secondRequest.a(this.settings.d());
				this.secondProvider.a(secondRequest);
				this.secondProvider.e();
				break;
			case 2:
				thirdRequest.d(this.settings.h());
				thirdRequest.c(this.settings.a());
				thirdRequest.a(this.settings.d());
				this.thirdProvider.a(thirdRequest);
				this.thirdProvider.d();
				break;
			}
		}

		public override void ds(int code, string message)
		{
			bool flag = this.aec != null;
			if (flag)
			{
				this.aec.g(code, message);
			}
		}

		/// <summary>
		/// An index outside 0 to 2 is answered by the base class handler.
		/// </summary>
		protected internal override string dv(telronex40aa config)
		{
			switch (providerIndex)
			{
			case 0:
				return this.firstProvider.dv(config);
			case 1:
				return this.secondProvider.dv(config);
			case 2:
				return this.thirdProvider.dv(config);
			default:
				return base.dv(config);
			}
		}
	}
}
