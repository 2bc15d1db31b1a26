using System;
using nsoftware.core;
using nsoftware.core.j2cs;

namespace nsoftware.InShip {
    /// <summary>
    /// Describes the server certificate offered during the secure handshake. Only Accept is
    /// writable, and its final value is copied back to the caller once the handlers return.
    /// </summary>
    public class UpsshipintlSSLServerAuthenticationEventArgs : System.EventArgs {
    #region Properties

        public byte[] CertEncodedB {
            get { return _CertEncodedB; }
        }
        internal byte[] _CertEncodedB = null;

        /// <summary>
        /// Text form of the raw certificate bytes, computed again on every read.
        /// </summary>
        public string CertEncoded {
            get { return telronex40f.a(CertEncodedB); }
        }

        public string CertSubject {
            get { return _CertSubject; }
        }
        internal string _CertSubject = null;

        public string CertIssuer {
            get { return _CertIssuer; }
        }
        internal string _CertIssuer = null;

        public string Status {
            get { return _Status; }
        }
        internal string _Status = null;

        public bool Accept {
            get { return _Accept; }
            set { _Accept = value; }
        }
        /// <summary>
        /// Starts from the value the component passed in, not always false.
        /// </summary>
        internal bool _Accept = false;

    #endregion
    }
}
