using System;
using System.Net;
using System.Net.Security;
using System.Security.Cryptography.X509Certificates;

namespace nsoftware.core
{
	/// <summary>
	/// Connection settings layer of the engines that speak HTTP: the firewall to pass, the proxy,
	/// the client certificate, the server certificate to accept whatever its chain says, and the
	/// timeout.
	/// </summary>
	internal class telronex40g6 : telronex40i0
	{
		// Shipment option flags, one bit each, in the order of their names (a bit per special
		// service); the engines read them as telronex40h.<name>. Where the HTTP base has a method
		// of the same name the flag is named af<name> (afh = a ... afl = e, afm = q).
		public static readonly long afh = 1L << 0;
		public static readonly long afi = 1L << 1;
		public static readonly long afj = 1L << 2;
		public static readonly long afk = 1L << 3;
		public static readonly long afl = 1L << 4;
		public static readonly long f = 1L << 5;
		public static readonly long g = 1L << 6;
		public static readonly long h = 1L << 7;
		public static readonly long i = 1L << 8;
		public static readonly long j = 1L << 9;
		public static readonly long k = 1L << 10;
		public static readonly long l = 1L << 11;
		public static readonly long m = 1L << 12;
		public static readonly long n = 1L << 13;
		public static readonly long o = 1L << 14;
		public static readonly long p = 1L << 15;
		public static readonly long afm = 1L << 16;
		public static readonly long r = 1L << 17;
		public static readonly long s = 1L << 18;
		public static readonly long t = 1L << 19;
		public static readonly long u = 1L << 20;
		public static readonly long v = 1L << 21;
		public static readonly long w = 1L << 22;
		public static readonly long x = 1L << 23;
		public static readonly long y = 1L << 24;
		public static readonly long z = 1L << 25;
		public static readonly long aa = 1L << 26;
		public static readonly long ab = 1L << 27;
		public static readonly long ac = 1L << 28;
		public static readonly long ad = 1L << 29;
		public static readonly long ae = 1L << 30;
		public static readonly long af = 1L << 31;
		public static readonly long ag = 1L << 32;
		public static readonly long ah = 1L << 33;
		public static readonly long ai = 1L << 34;
		public static readonly long aj = 1L << 35;
		public static readonly long ak = 1L << 36;
		public static readonly long al = 1L << 37;
		public static readonly long am = 1L << 38;
		public static readonly long an = 1L << 39;
		public static readonly long ao = 1L << 40;

		protected internal telronex40ga afa = new telronex40ga();
		protected internal telronex40a5 afb;
		protected internal telronex40bj afc;
		protected internal telronex40ea aff = new telronex40ea();
		protected internal telronex40a5 afg;
		protected internal telronex40a5 agz;
		protected internal int afo = 60;

		public telronex40ga d7()
		{
			return afa;
		}

		public void a(telronex40ga firewall)
		{
			afa = firewall;
		}

		public telronex40a5 d4()
		{
			return afb;
		}

		public void a(telronex40a5 certificate)
		{
			afb = certificate;
		}

		/// <summary>
		/// Ends the exchange just made. keepConnection leaves the connection open for the next
		/// request; keepPostData keeps the fields posted. Layers that hold a connection override it.
		/// </summary>
		public virtual void a(bool keepConnection, bool keepPostData)
		{
		}

		public telronex40ea c5()
		{
			return aff;
		}

		public void a(telronex40ea proxy)
		{
			aff = proxy;
		}

		public telronex40a5 bp()
		{
			return afg;
		}

		public void bq(telronex40a5 certificate)
		{
			afg = certificate;
		}

		/// <summary>
		/// Certificate the server presented on the last connection.
		/// </summary>
		public telronex40a5 df()
		{
			return agz;
		}

		public int ei()
		{
			return afo;
		}

		/// <summary>
		/// Timeout in seconds; 0 waits without limit.
		/// </summary>
		public void b0(int seconds)
		{
			afo = seconds;
		}

		/// <summary>
		/// The request's settings from these: timeout, proxy or tunnelling firewall, client
		/// certificate, and the check of the server's certificate.
		/// </summary>
		protected internal void a(HttpWebRequest request)
		{
			request.Timeout = afo > 0 ? afo * 1000 : System.Threading.Timeout.Infinite;
			request.ReadWriteTimeout = request.Timeout;
			request.Proxy = WebProxyFor();
			if (afg != null && afg.GetEncoded() != null)
			{
				request.ClientCertificates.Add(afg.a());
			}
			request.ServerCertificateValidationCallback = CheckServer;
		}

		/// <summary>
		/// The proxy settings, or a tunnelling firewall, become the request's proxy; with
		/// neither the request goes direct, or through the system's proxy when auto-detect is
		/// set.
		/// </summary>
		private IWebProxy WebProxyFor()
		{
			if (aff != null && aff.GetAutoDetect()) return WebRequest.DefaultWebProxy;
			string host = null;
			int port = 0;
			string user = null;
			string password = null;
			if (aff != null && bd(aff.GetServer()) > 0)
			{
				host = aff.GetServer();
				port = aff.GetPort();
				user = aff.GetUser();
				password = aff.GetPassword();
			}
			else if (afa != null && afa.GetFirewallType() == 1 && bd(afa.GetHost()) > 0)
			{
				host = afa.GetHost();
				port = afa.GetPort();
				user = afa.GetUser();
				password = afa.GetPassword();
			}
			if (host == null) return null;
			WebProxy proxy = new WebProxy(host, port);
			if (bd(user) > 0) proxy.Credentials = new NetworkCredential(user, password);
			return proxy;
		}

		/// <summary>
		/// A server certificate is accepted when its chain is valid or it is the certificate set
		/// to be accepted; the owner's SSLServerAuthentication handler has the last word.
		/// </summary>
		private bool CheckServer(object sender, X509Certificate certificate, X509Chain chain, SslPolicyErrors errors)
		{
			byte[] encoded = certificate.GetRawCertData();
			agz = new telronex40a5(encoded);
			bool[] accept = new bool[] { errors == SslPolicyErrors.None };
			if (!accept[0] && afb != null && afb.GetEncoded() != null)
			{
				accept[0] = Convert.ToBase64String(afb.GetEncoded()) == Convert.ToBase64String(encoded);
			}
			string status = errors == SslPolicyErrors.None ? "OK" : errors.ToString();
			b2("Server certificate " + certificate.Subject + ": " + status);
			b3(encoded, certificate.Subject, certificate.Issuer, status, accept);
			return accept[0];
		}

		/// <summary>
		/// SSLStatus: progress of the secure connection, for the owner.
		/// </summary>
		public virtual void b2(string message)
		{
			if (afc != null)
			{
				afc.b2(message);
			}
		}

		/// <summary>
		/// SSLServerAuthentication: hands the server's certificate to the owner, which may change
		/// accept[0].
		/// </summary>
		public virtual void b3(byte[] certificate, string subject, string issuer, string status, bool[] accept)
		{
			if (afc != null)
			{
				afc.b3(certificate, subject, issuer, status, accept);
			}
		}
	}
}
