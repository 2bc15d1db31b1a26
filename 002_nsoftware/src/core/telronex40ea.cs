/*
 * Holds proxy settings as plain values: port starts at 80; server, user and password start empty;
 * auth scheme, SSL and auto-detect start at 0 or false. The constructors fill server and port,
 * then optionally user and password, leaving the rest at those defaults.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// HTTP proxy settings the engine's requests go through.
	/// </summary>
	internal class telronex40ea : ICloneable
	{
		private int authScheme;
		private bool autoDetect;
		private string password = "";
		private int port = 80;
		private string server = "";
		private int ssl;
		private string user = "";

		public telronex40ea()
		{
		}

		public telronex40ea(string server, int port)
		{
			this.server = server;
			this.port = port;
		}

		public telronex40ea(string server, int port, string user, string password) : this(server, port)
		{
			this.user = user;
			this.password = password;
		}

		/// <summary>
		/// Setters store values without checking them, so a port or auth scheme out of range is
		/// kept as given.
		/// </summary>
		public int GetAuthScheme() { return authScheme; }
		public void SetAuthScheme(int value) { authScheme = value; }
		public bool GetAutoDetect() { return autoDetect; }
		public void SetAutoDetect(bool value) { autoDetect = value; }
		public string GetPassword() { return password; }
		public void SetPassword(string value) { password = value; }
		public int GetPort() { return port; }
		public void SetPort(int value) { port = value; }
		public string GetServer() { return server; }
		public void SetServer(string value) { server = value; }
		public int GetSSL() { return ssl; }
		public void SetSSL(int value) { ssl = value; }
		public string GetUser() { return user; }
		public void SetUser(string value) { user = value; }

		/// <summary>
		/// A shallow copy suffices, as every field is an int, a bool or a string.
		/// </summary>
		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
