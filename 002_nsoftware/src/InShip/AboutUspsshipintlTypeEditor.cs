/*
 * Designer editor for the Uspsshipintl About property; EditValue hands context, provider and value
 * to the inherited a with code 43 and returns its result.
 */
using System;
using System.Drawing.Design;
using System.Windows.Forms.Design;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
  [System.Runtime.InteropServices.ComVisible(false)]  
  public class AboutUspsshipintlTypeEditor : telronex40av {
    public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, System.IServiceProvider provider, object value) {
      return base.a(43, context, provider, value);
    }
  }
}
