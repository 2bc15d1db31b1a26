namespace nsoftware.InShip {
	using System;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Runtime.CompilerServices;

    using nsoftware.core;
    using nsoftware.core.j2cs;

    #region Support Classes and Exceptions

	/// <summary>Errors thrown by UPSFreightRates.</summary>
	[Serializable] 
	public class InShipUpsfreightratesException : InShipException
	{
		public InShipUpsfreightratesException() : base() {}
		
		public InShipUpsfreightratesException(String msg) : base(msg) { }
		
		public InShipUpsfreightratesException(String msg, Exception e) : base(msg, e) { }
		
		protected InShipUpsfreightratesException(System.Runtime.Serialization.SerializationInfo info, 
											System.Runtime.Serialization.StreamingContext context) : 
											base(info, context) { }
		
		[System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand,
																 SerializationFormatter=true)]
		public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, 
										   System.Runtime.Serialization.StreamingContext context)
		{
			base.GetObjectData(info, context);
		}

		// All Exceptions must have a constructor like this for base calls from subclasses
		internal InShipUpsfreightratesException(telronex40eh e) : base(e) { }
	} // InShipUpsfreightratesException
	
	#region EventArg Classes
	public class UpsfreightratesErrorEventArgs : System.EventArgs
	{

		/// <summary>The error code, as returned by the server.</summary>
		public int ErrorCode
		{
			get { return _ErrorCode; }
		}
		internal int _ErrorCode = 0;

		/// <summary>The error message, as returned by the server.</summary>
		public string Description
		{
			get { return _Description; }
		}
		internal string _Description = null;
	}

	public class UpsfreightratesNotificationEventArgs : System.EventArgs
	{

		/// <summary>The notification message returned by the server (if applicable).</summary>
		public string Message
		{
			get { return _Message; }
		}
		internal string _Message = null;
	}

	/// <summary>
	/// Same shape as the UPSAddress certificate event args. Accept starts false and is set from the
	/// engine's value before handlers run.
	/// </summary>
	public class UpsfreightratesSSLServerAuthenticationEventArgs : System.EventArgs
	{

		/// <summary>The encoded server certificate.</summary>
		public byte[] CertEncodedB
		{
			get { return _CertEncodedB; }
		}
        public string CertEncoded {
             // Derived from CertEncodedB through telronex40f.a on every read. Nothing is cached.
             get { return telronex40f.a(CertEncodedB); }
        }
		internal byte[] _CertEncodedB = null;

		/// <summary>The server certificate's subject.</summary>
		public string CertSubject
		{
			get { return _CertSubject; }
		}
		internal string _CertSubject = null;

		/// <summary>The issuer of the server certificate.</summary>
		public string CertIssuer
		{
			get { return _CertIssuer; }
		}
		internal string _CertIssuer = null;

		/// <summary>Status messages may be returned in this optional parameter.</summary>
		public string Status
		{
			get { return _Status; }
		}
		internal string _Status = null;

		/// <summary>Set this to false to terminate the secure connection if the server is not recognized.</summary>
		public bool Accept
		{
			get { return _Accept; }
			set { _Accept = value; }
		}
		internal bool _Accept = false;
	}

	public class UpsfreightratesSSLStatusEventArgs : System.EventArgs
	{

		/// <summary>Message is the text string received from the secure channel.</summary>
		public string Message
		{
			get { return _Message; }
		}
		internal string _Message = null;
	}
	#endregion //EventArg Classes
    #endregion //Support Classes and Exceptions
}
