/*
 * Holds the server certificate details for a handler, with Accept as the only value it can write.
 */
using System;

namespace nsoftware.InShip {
  /// <summary>
  /// Filled by Fedextrack before its handlers run.
  /// </summary>
  public class FedextrackSSLServerAuthenticationEventArgs : EventArgs {
    internal byte[] _CertEncodedB = null;
    public byte[] CertEncodedB { get { return _CertEncodedB; } }
    /// <summary>
    /// Recomputed from CertEncodedB on every read, using the core encoder.
    /// </summary>
    public String CertEncoded { get { return nsoftware.core.j2cs.telronex40f.a(CertEncodedB); } }
    internal String _CertSubject = null;
    public String CertSubject { get { return _CertSubject; } }
    internal String _CertIssuer = null;
    public String CertIssuer { get { return _CertIssuer; } }
    internal String _Status = null;
    public String Status { get { return _Status; } }
    /// <summary>
    /// Starts false, and only the Accept setter can change it from outside the assembly.
    /// </summary>
    internal bool _Accept = false;
    public bool Accept { get { return _Accept; } set { _Accept = value; } }
  }
}
