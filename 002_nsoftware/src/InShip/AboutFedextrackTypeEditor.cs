using System;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
  [System.Runtime.InteropServices.ComVisible(false)]
  public class AboutFedextrackTypeEditor : telronex40av {
    /// <summary>
    /// Passes code 24, the one Fedextrack's licence checks use.
    /// </summary>
    public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) {
      return base.a(24, context, provider, value);
    }
  }
}
