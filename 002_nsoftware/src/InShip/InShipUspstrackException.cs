using System;
using nsoftware.core;

namespace nsoftware.InShip {
    /// <summary>
    ///  The exception that is thrown when a USPSTrack error occurs.
    /// </summary>
    #if (!WIDCF && !WIDCFWP)
    [Serializable]
    #endif
    public class InShipUspstrackException : InShipException
    {
    #region Constructors
        public InShipUspstrackException() : base() { }
        public InShipUspstrackException(string msg) : base(msg) { }
        public InShipUspstrackException(string msg, Exception e) : base(msg, e) { }
        #if (!WIDCF && !WIDCFWP)
        protected InShipUspstrackException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) { }

       	[System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter=true)]
       	public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info
       		, System.Runtime.Serialization.StreamingContext context) {
       		base.GetObjectData(info, context);
        }
		#endif //!WIDCF && !WIDCFWP
        internal InShipUspstrackException(telronex40eh e) : base(e) {}
    #endregion
    }
}
