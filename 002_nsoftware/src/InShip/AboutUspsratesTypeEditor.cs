using System;
using System.Drawing.Design;
using System.Windows.Forms.Design;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
  [System.Runtime.InteropServices.ComVisible(false)]  
  public class AboutUspsratesTypeEditor : telronex40av {
    /// <summary>
    /// Passes code 41 so the shared base editor shows this component's About information.
    /// </summary>
    public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, System.IServiceProvider provider, object value) {
      return base.a(41, context, provider, value);
    }
  }
}
