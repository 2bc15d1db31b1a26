/*
 * Carries one SSL progress message to an OnSSLStatus handler, set internally and read-only.
 */
using System;
using System.Windows.Forms;

using nsoftware.core;

namespace nsoftware.InShip {
  public class FedexaddressSSLStatusEventArgs : EventArgs {
    internal String _Message = null;
    public String Message { get { return _Message; } }

    public FedexaddressSSLStatusEventArgs() {
    }
  }
}
