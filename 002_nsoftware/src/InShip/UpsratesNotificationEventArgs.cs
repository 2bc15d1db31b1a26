using System;

namespace nsoftware.InShip {
    /// <summary>
    /// Carries the text of a notification returned by the server; it is null unless the component
    /// sets it.
    /// </summary>
    public class UpsratesNotificationEventArgs : System.EventArgs {
    #region Properties

        public string Message {
            get { return _Message; }
        }
        internal string _Message = null;

    #endregion
    }
}
