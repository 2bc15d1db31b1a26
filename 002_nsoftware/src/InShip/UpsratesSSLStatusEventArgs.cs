using System;

namespace nsoftware.InShip {
    /// <summary>
    /// Carries one progress message from the secure connection.
    /// </summary>
    public class UpsratesSSLStatusEventArgs : System.EventArgs {
    #region Properties

        public string Message {
            get { return _Message; }
        }
        internal string _Message = null;

    #endregion
    }
}
