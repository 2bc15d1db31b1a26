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
		protected internal telronex40ga afa = new telronex40ga();
		protected internal telronex40a5 afb;
		protected internal telronex40bj afc;
		protected internal telronex40ea aff = new telronex40ea();
		protected internal telronex40a5 afg;
		protected internal telronex40a5 afn;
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
			return afn;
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
			afn = new telronex40a5(encoded);
			bool[] accept = new bool[] { errors == SslPolicyErrors.None };
			if (!accept[0] && afb != null && afb.GetEncoded() != null)
			{
				accept[0] = Convert.ToBase64String(afb.GetEncoded()) == Convert.ToBase64String(encoded);
			}
			b3(encoded, certificate.Subject, certificate.Issuer, errors == SslPolicyErrors.None ? "OK" : errors.ToString(), accept);
			return accept[0];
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
