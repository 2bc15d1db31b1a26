using System;
using System.Drawing.Design;
using System.Windows.Forms.Design;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
  [System.Runtime.InteropServices.ComVisible(false)]  
  public class AboutUspsshipTypeEditor : telronex40av {
    /// <summary>
    /// Passes code 42 so the shared base editor shows this component's About information.
    /// </summary>
    public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, System.IServiceProvider provider, object value) {
      return base.a(42, context, provider, value);
    }
  }
}
