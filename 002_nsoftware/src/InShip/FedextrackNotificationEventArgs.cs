using System;

namespace nsoftware.InShip {
  /// <summary>
  /// Filled by Fedextrack before its handlers run.
  /// </summary>
  public class FedextrackNotificationEventArgs : EventArgs {
    internal String _Message = null;
    public String Message { get { return _Message; } }
  }
}
