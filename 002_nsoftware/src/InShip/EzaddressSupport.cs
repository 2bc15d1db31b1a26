namespace nsoftware.InShip {


  /// <summary>The exception that is thrown when an exceptional condition has occurred.</summary>
  [System.Serializable]
  public class InShipEzaddressException : InShipException {

   /// <summary>
   /// Wraps a core exception so callers only see the public exception hierarchy.
   /// </summary>
   internal InShipEzaddressException(nsoftware.core.telronex40eh e) : base(e) {}

  } // end InShipEzaddressException

}

namespace nsoftware.InShip {
/// <summary>The event args class for the OnError event.</summary>
 public class EzaddressErrorEventArgs : System.EventArgs {
  /// <summary>An exception code.</summary>
  public int ErrorCode {
   get { return _ErrorCode; }
 }

  /// <summary>An explanation of the exception.</summary>
  public string Description {
   get { return _Description; }
 }

  internal int _ErrorCode = 0;
  internal string _Description = null;
  /// <summary>Creates an instance of EzaddressErrorEventArgs.</summary>
  public EzaddressErrorEventArgs() {}
 } // end EzaddressErrorEventArgs 


/// <summary>The event args class for the OnNotification event.</summary>
 public class EzaddressNotificationEventArgs : System.EventArgs {
  /// <summary>The human-readable message.</summary>
  public string Message {
   get { return _Message; }
 }

  internal string _Message = null;
  /// <summary>Creates an instance of EzaddressNotificationEventArgs.</summary>
  public EzaddressNotificationEventArgs() {}
 } // end EzaddressNotificationEventArgs 


/// <summary>The event args class for the OnSSLServerAuthentication event.</summary>
 public class EzaddressSSLServerAuthenticationEventArgs : System.EventArgs {
  /// <summary>Raw bytes for the server's certificate.</summary>
  public byte[] CertEncodedB {
   get { return _CertEncodedB; }
 }
  /// <summary>A Base64 encoded representation of the server certificate.</summary>
  public string CertEncoded {
   // Computed on every read from the raw certificate bytes.
   get { return nsoftware.core.j2cs.telronex40f.a(CertEncodedB); }
 }

  /// <summary>The full name of the subject of the server certificate.</summary>
  public string CertSubject {
   get { return _CertSubject; }
 }

  /// <summary>The full name of the issuer of the server certificate.</summary>
  public string CertIssuer {
   get { return _CertIssuer; }
 }

  /// <summary>Describes the status of the certificate.</summary>
  public string Status {
   get { return _Status; }
 }

  /// <summary>Indicates whether to accept and establish the connection.</summary>
  public bool Accept {
   get { return _Accept; }
   set {_Accept = value; }
 }

  internal byte[] _CertEncodedB = null;
  internal string _CertSubject = null;
  internal string _CertIssuer = null;
  internal string _Status = null;
  /// <summary>
  /// Defaults to false until copied from the caller's decision before the handler runs.
  /// </summary>
  internal bool _Accept = false;
  /// <summary>Creates an instance of EzaddressSSLServerAuthenticationEventArgs.</summary>
  public EzaddressSSLServerAuthenticationEventArgs() {}
 } // end EzaddressSSLServerAuthenticationEventArgs 


/// <summary>The event args class for the OnSSLStatus event.</summary>
 public class EzaddressSSLStatusEventArgs : System.EventArgs {
  /// <summary>Message describing the progress.</summary>
  public string Message {
   get { return _Message; }
 }

  internal string _Message = null;
  /// <summary>Creates an instance of EzaddressSSLStatusEventArgs.</summary>
  public EzaddressSSLStatusEventArgs() {}
 } // end EzaddressSSLStatusEventArgs 
}
