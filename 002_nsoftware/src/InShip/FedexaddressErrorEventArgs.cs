/*
 * Carries the error code and description for an OnError handler; both are set internally before
 * the handler runs and are read-only to it.
 */
using System;
using System.Windows.Forms;

using nsoftware.core;

namespace nsoftware.InShip {
  public class FedexaddressErrorEventArgs : EventArgs {
    internal int _ErrorCode = 0;
    public int ErrorCode { get { return _ErrorCode; } }
    internal String _Description = null;
    public String Description { get { return _Description; } }

    public FedexaddressErrorEventArgs() {
    }
  }
}
