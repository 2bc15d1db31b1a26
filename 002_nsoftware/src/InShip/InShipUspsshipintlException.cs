using System;
using nsoftware.core;

namespace nsoftware.InShip {
    /// <summary>
    ///  The exception that is thrown when a USPSShipIntl error occurs.
    /// </summary>
    #if (!WIDCF && !WIDCFWP)
    [Serializable]
    #endif
    public class InShipUspsshipintlException : InShipException
    {
    #region Constructors
        public InShipUspsshipintlException() : base() { }
        public InShipUspsshipintlException(string msg) : base(msg) { }
        public InShipUspsshipintlException(string msg, Exception e) : base(msg, e) { }
        #if (!WIDCF && !WIDCFWP)
        protected InShipUspsshipintlException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) { }

       	[System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter=true)]
       	public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info
       		, System.Runtime.Serialization.StreamingContext context) {
       		base.GetObjectData(info, context);
        }
		#endif //!WIDCF && !WIDCFWP
        internal InShipUspsshipintlException(telronex40eh e) : base(e) {}
    #endregion
    }
}
