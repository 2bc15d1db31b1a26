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
        internal InShipUspsshipintlException(telronex40eh e) : base(e) {}
    #endregion
    }
}
