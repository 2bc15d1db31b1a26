/*
 * Carries a notification message to its handler, set internally and read-only to that handler.
 */
using System;
using System.Windows.Forms;

using nsoftware.core;

namespace nsoftware.InShip {
  public class FedexmgrNotificationEventArgs : EventArgs {
    internal String _Message = null;
    public String Message { get { return _Message; } }

    public FedexmgrNotificationEventArgs() {
    }
  }
}
