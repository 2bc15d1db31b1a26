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
        internal InShipUspsshipException(telronex40eh e) : base(e) {}
    #endregion
    }
}
