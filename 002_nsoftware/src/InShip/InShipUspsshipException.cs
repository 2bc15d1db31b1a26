using System;
using nsoftware.core;

namespace nsoftware.InShip {
    /// <summary>
    ///  The exception that is thrown when a USPSShip error occurs.
    /// </summary>
    #if (!WIDCF && !WIDCFWP)
    [Serializable]
    #endif
    public class InShipUspsshipException : InShipException
    {
    #region Constructors
        public InShipUspsshipException() : base() { }
        public InShipUspsshipException(string msg) : base(msg) { }
        public InShipUspsshipException(string msg, Exception e) : base(msg, e) { }
        #if (!WIDCF && !WIDCFWP)
        protected InShipUspsshipException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) { }

       	[System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter=true)]
       	public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info
       		, System.Runtime.Serialization.StreamingContext context) {
       		base.GetObjectData(info, context);
        }
		#endif //!WIDCF && !WIDCFWP
        internal InShipUspsshipException(telronex40eh e) : base(e) {}
    #endregion
    }
}
