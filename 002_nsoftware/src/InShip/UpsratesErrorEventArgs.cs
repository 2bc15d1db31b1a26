using System;

namespace nsoftware.InShip {
    /// <summary>
    /// Carries the code and text of an error raised while delivering data; both are fixed by the
    /// component before handlers run.
    /// </summary>
    public class UpsratesErrorEventArgs : System.EventArgs {
    #region Properties

        public int ErrorCode {
            get { return _ErrorCode; }
        }
        internal int _ErrorCode = 0;

        public string Description {
            get { return _Description; }
        }
        internal string _Description = null;

    #endregion
    }
}
