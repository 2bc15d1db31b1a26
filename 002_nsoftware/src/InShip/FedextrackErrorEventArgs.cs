using System;

namespace nsoftware.InShip {
  /// <summary>
  /// Filled by Fedextrack before its handlers run; a handler reads them.
  /// </summary>
  public class FedextrackErrorEventArgs : EventArgs {
    internal int _ErrorCode = 0;
    public int ErrorCode { get { return _ErrorCode; } }
    internal String _Description = null;
    public String Description { get { return _Description; } }
  }
}
