/*
 * Hands a server certificate's encoded bytes, subject, issuer and status to the handler. Accept,
 * which starts false, is the only settable member, and Fedexaddress copies its final value back to
 * the engine. CertEncoded converts the bytes with telronex40f.a on each read.
 */
using System;
using System.Windows.Forms;

using nsoftware.core;

namespace nsoftware.InShip {
  public class FedexaddressSSLServerAuthenticationEventArgs : EventArgs {
    internal byte[] _CertEncodedB = null;
    public byte[] CertEncodedB { get { return _CertEncodedB; } }
    public String CertEncoded { get { return nsoftware.core.j2cs.telronex40f.a(CertEncodedB);} }
    internal String _CertSubject = null;
    public String CertSubject { get { return _CertSubject; } }
    internal String _CertIssuer = null;
    public String CertIssuer { get { return _CertIssuer; } }
    internal String _Status = null;
    public String Status { get { return _Status; } }
    internal bool _Accept = false;
    public bool Accept { get { return _Accept; } set { _Accept = value; } }

    public FedexaddressSSLServerAuthenticationEventArgs() {
    }
  }
}
