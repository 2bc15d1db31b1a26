/*
 * Carries one SSL progress message to its handler, set internally and read-only.
 */
using System;
using System.Windows.Forms;

using nsoftware.core;

namespace nsoftware.InShip {
  public class FedexmgrSSLStatusEventArgs : EventArgs {
    internal String _Message = null;
    public String Message { get { return _Message; } }

    public FedexmgrSSLStatusEventArgs() {
    }
  }
}
