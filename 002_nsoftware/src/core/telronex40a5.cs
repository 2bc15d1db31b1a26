/*
 * Holds one X.509 certificate, either decoded from given bytes or found by subject text in a
 * store. Setting a subject runs a lookup that replaces the certificate or throws, so storeType,
 * store and password must be set before it. Setting encoded bytes decodes them at once with the
 * store password and records their subject without a lookup. Four getters return a value set
 * through their matching setter in place of the one read from the certificate.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;

namespace nsoftware.core
{
	/// <summary>
	/// A certificate: given by its encoded bytes, or looked up in a store. Store types follow
	/// CertStoreTypes: 0 and 1 are the user's and the machine's personal stores searched by
	/// subject, the file types (2, 4, 6, 8, 11) name a file, the others carry the data itself.
	/// </summary>
	internal class telronex40a5 : ICloneable
	{
		private X509Certificate2 cert;
		/// <summary>
		/// Holds a store name, a file path or the certificate data itself, depending on storeType;
		/// names and paths are UTF-8 text.
		/// </summary>
		private byte[] store;
		private string storePassword = "";
		private int storeType;
		private string subject = "";
		private string extendedKeyUsage;
		private string publicKeyAlgorithm;
		private string usage;
		/// <summary>
		/// -1 means no override, so GetUsageFlags reads the key usage extension.
		/// </summary>
		private int usageFlags = -1;

		public telronex40a5()
		{
		}

		public telronex40a5(byte[] encoded)
		{
			// storePassword is still "" from its initializer here, so the bytes are decoded with
			// an empty password.
			SetEncoded(encoded);
		}

		/// <summary>
		/// A certificate file, PEM or DER.
		/// </summary>
		public telronex40a5(string certificateFile) : this(8, Encoding.UTF8.GetBytes(certificateFile ?? ""), "", "*")
		{
		}

		public telronex40a5(int storeType, string store, string password, string subject) : this(storeType, Encoding.UTF8.GetBytes(store ?? ""), password, subject)
		{
		}

		public telronex40a5(int storeType, string store, string password, byte[] encoded) : this(storeType, Encoding.UTF8.GetBytes(store ?? ""), password, encoded)
		{
		}

		public telronex40a5(int storeType, byte[] store, string password, string subject)
		{
			this.storeType = storeType;
			this.store = store;
			storePassword = password ?? "";
			// This runs last because Load reads storeType, store and storePassword.
			SetSubject(subject);
		}

		public telronex40a5(int storeType, byte[] store, string password, byte[] encoded)
		{
			this.storeType = storeType;
			this.store = store;
			storePassword = password ?? "";
			// The password is set first so that SetEncoded can open password-protected data.
			SetEncoded(encoded);
		}

		internal X509Certificate2 a()
		{
			return cert;
		}

		/// <summary>
		/// Finds the certificate whose subject contains the given text ("*" takes the first one)
		/// in the store this object names.
		/// </summary>
		private void Load()
		{
			cert = null;
			// An empty subject leaves no certificate and raises no error.
			if (subject.Length == 0) return;
			try
			{
				X509Certificate2Collection found = new X509Certificate2Collection();
				if (storeType == 0 || storeType == 1)
				{
					// An empty store name falls back to "MY". Type 0 opens the current user's
					// store and type 1 the machine's.
					X509Store certificates = new X509Store(Encoding.UTF8.GetString(store ?? new byte[0]) == "" ? "MY" : Encoding.UTF8.GetString(store), storeType == 0 ? StoreLocation.CurrentUser : StoreLocation.LocalMachine);
					certificates.Open(OpenFlags.ReadOnly);
					found.AddRange(certificates.Certificates);
					certificates.Close();
				}
				else
				{
					bool isFile = storeType == 2 || storeType == 4 || storeType == 6 || storeType == 8 || storeType == 11;
					// For the file types the bytes are a path whose file is read; for other types
					// the bytes are the data itself.
					byte[] data = isFile ? File.ReadAllBytes(Encoding.UTF8.GetString(store)) : store;
					found.Import(data, storePassword, X509KeyStorageFlags.Exportable);
				}
				foreach (X509Certificate2 candidate in found)
				{
					// The first match in store order wins. The check is a case-insensitive
					// substring test, so "test" matches "CN=Test Cert".
					if (subject == "*" || candidate.Subject.IndexOf(subject, StringComparison.OrdinalIgnoreCase) >= 0)
					{
						cert = candidate;
						return;
					}
				}
			}
			catch (Exception ex)
			{
				throw new telronex40eh(ex, 280, "Unable to load the certificate: " + ex.Message);
			}
			// This is reached only when nothing matched. Because it is outside the try, the 281
			// error is not rewrapped as 280.
			throw new telronex40eh(281, "No certificate matches the subject " + subject + ".");
		}

		public byte[] GetEncoded() { return cert == null ? null : cert.RawData; }

		public void SetEncoded(byte[] encoded)
		{
			try
			{
				// Null or empty bytes clear the certificate instead of failing.
				cert = encoded == null || encoded.Length == 0 ? null : new X509Certificate2(encoded, storePassword, X509KeyStorageFlags.Exportable);
			}
			catch (CryptographicException ex)
			{
				throw new telronex40eh(ex, 280, "Unable to load the certificate: " + ex.Message);
			}
			// The subject is set directly from the certificate, so no store lookup runs.
			subject = cert == null ? "" : cert.Subject;
		}

		public void SetEncoded(byte[] encoded, int offset, int length)
		{
			byte[] part = new byte[length];
			Array.Copy(encoded, offset, part, 0, length);
			SetEncoded(part);
		}

		public string GetEffectiveDate() { return cert == null ? "" : cert.NotBefore.ToString("yyyy-MM-dd HH:mm:ss"); }
		public string GetExpirationDate() { return cert == null ? "" : cert.NotAfter.ToString("yyyy-MM-dd HH:mm:ss"); }
		public string GetIssuer() { return cert == null ? "" : cert.Issuer; }
		public string GetSerialNumber() { return cert == null ? "" : cert.SerialNumber; }
		public string GetSignatureAlgorithm() { return cert == null ? "" : cert.SignatureAlgorithm.FriendlyName; }
		public string GetVersion() { return cert == null ? "" : cert.Version.ToString(); }
		public string GetThumbprintSHA1() { return cert == null ? "" : cert.Thumbprint; }

		public string GetThumbprintMD5()
		{
			if (cert == null) return "";
			// The MD5 hash of the raw bytes, as 32 uppercase hex characters with no separators.
			return BitConverter.ToString(MD5.Create().ComputeHash(cert.RawData)).Replace("-", "");
		}

		public string GetPublicKey() { return cert == null ? "" : Convert.ToBase64String(cert.GetPublicKey()); }
		public int GetPublicKeyLength() { return cert == null ? 0 : cert.PublicKey.Key.KeySize; }

		public string GetPublicKeyAlgorithm()
		{
			// A value set through SetPublicKeyAlgorithm wins. With neither that value nor a
			// certificate, the result is "".
			if (publicKeyAlgorithm != null || cert == null) return publicKeyAlgorithm ?? "";
			return cert.PublicKey.Oid.FriendlyName;
		}

		public void SetPublicKeyAlgorithm(string value) { publicKeyAlgorithm = value; }
		public bool GetPrivateKeyAvailable() { return cert != null && cert.HasPrivateKey; }

		public string GetPrivateKey()
		{
			try
			{
				// ToXmlString(true) includes the private parameters. Any CryptographicException
				// yields "".
				return GetPrivateKeyAvailable() ? cert.PrivateKey.ToXmlString(true) : "";
			}
			catch (CryptographicException)
			{
				return "";
			}
		}

		public string GetPrivateKeyContainer()
		{
			// Only an RSA key held by a CryptoServiceProvider has a container name; any other key
			// gives "".
			RSACryptoServiceProvider key = GetPrivateKeyAvailable() ? cert.PrivateKey as RSACryptoServiceProvider : null;
			return key == null ? "" : key.CspKeyContainerInfo.KeyContainerName;
		}

		public string GetExtendedKeyUsage()
		{
			// Without an override, every enhanced key usage OID is joined with commas and no
			// spaces, e.g. "1.3.6.1.5.5.7.3.1,1.3.6.1.5.5.7.3.2".
			if (extendedKeyUsage != null || cert == null) return extendedKeyUsage ?? "";
			StringBuilder oids = new StringBuilder();
			foreach (X509Extension extension in cert.Extensions)
			{
				X509EnhancedKeyUsageExtension eku = extension as X509EnhancedKeyUsageExtension;
				if (eku == null) continue;
				foreach (Oid oid in eku.EnhancedKeyUsages)
				{
					if (oids.Length > 0) oids.Append(',');
					oids.Append(oid.Value);
				}
			}
			return oids.ToString();
		}

		public void SetExtendedKeyUsage(string value) { extendedKeyUsage = value; }

		public int GetUsageFlags()
		{
			// A value of 0 or more overrides the certificate. When nothing is set and there is no
			// certificate, Math.Max turns -1 into 0.
			if (usageFlags >= 0 || cert == null) return Math.Max(usageFlags, 0);
			foreach (X509Extension extension in cert.Extensions)
			{
				if (extension is X509KeyUsageExtension) return (int)((X509KeyUsageExtension)extension).KeyUsages;
			}
			return 0;
		}

		public void SetUsageFlags(int value) { usageFlags = value; }

		public string GetUsage()
		{
			if (usage != null) return usage;
			int flags = GetUsageFlags();
			// Flag names come from X509KeyUsageFlags, so 128 gives "DigitalSignature"; 0 gives "".
			return flags == 0 ? "" : ((X509KeyUsageFlags)flags).ToString();
		}

		public void SetUsage(string value) { usage = value; }

		public string GetSubjectAltNames()
		{
			if (cert == null) return "";
			foreach (X509Extension extension in cert.Extensions)
			{
				if (extension.Oid.Value == "2.5.29.17") return extension.Format(false);
			}
			return "";
		}

		public byte[] GetStore() { return store; }
		public void SetStore(byte[] value) { store = value; }

		public void SetStore(byte[] value, int offset, int length)
		{
			store = new byte[length];
			// Array.Copy throws if offset plus length runs past the end of value.
			Array.Copy(value, offset, store, 0, length);
		}

		public string GetStorePassword() { return storePassword; }
		public void SetStorePassword(string value) { storePassword = value ?? ""; }
		public int GetStoreType() { return storeType; }
		/// <summary>
		/// Changing the type triggers no reload; it takes effect at the next SetSubject.
		/// </summary>
		public void SetStoreType(int value) { storeType = value; }
		public string GetSubject() { return subject; }

		/// <summary>
		/// Selects the certificate with this subject from the store.
		/// </summary>
		public void SetSubject(string value)
		{
			subject = value ?? "";
			// If Load throws, cert is null while subject already holds the new text.
			Load();
		}

		public object Clone()
		{
			// This is a shallow copy, so both objects share the same X509Certificate2 and store
			// array.
			return MemberwiseClone();
		}
	}
}
