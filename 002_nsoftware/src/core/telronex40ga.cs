/*
 * Holds firewall settings as plain get/set pairs. When the proxy settings name no server, the HTTP
 * settings layer reads the type, host, port, user and password here to build the request's proxy.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// Firewall settings; a tunnelling firewall (type 1) is passed like an HTTP proxy.
	/// </summary>
	internal class telronex40ga : ICloneable
	{
		private bool autoDetect;
		/// <summary>
		/// The HTTP layer acts only on type 1 with a non-empty host. Any other value leaves
		/// requests direct.
		/// </summary>
		private int firewallType;
		private string host = "";
		private string password = "";
		private int port;
		private string user = "";

		public bool GetAutoDetect() { return autoDetect; }
		public void SetAutoDetect(bool value) { autoDetect = value; }
		public int GetFirewallType() { return firewallType; }
		public void SetFirewallType(int value) { firewallType = value; }
		public string GetHost() { return host; }
		public void SetHost(string value) { host = value; }
		public string GetPassword() { return password; }
		public void SetPassword(string value) { password = value; }
		public int GetPort() { return port; }
		public void SetPort(int value) { port = value; }
		public string GetUser() { return user; }
		public void SetUser(string value) { user = value; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
