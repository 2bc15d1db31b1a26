using System;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
  [System.Runtime.InteropServices.ComVisible(false)]
  public class AboutFedexratesTypeEditor : telronex40av {
    /// <summary>
    /// Passes code 21, the one Fedexrates's licence checks use.
    /// </summary>
    public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) {
      return base.a(21, context, provider, value);
    }
  }
}
