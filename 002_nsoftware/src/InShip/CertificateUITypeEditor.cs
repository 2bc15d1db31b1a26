/*
 * Lets a property grid edit a certificate through a modal file dialog, returning a new Certificate
 * built from the chosen path.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;

namespace nsoftware.InShip {
  /// <summary>
  /// Designer editor for certificate properties: picks a certificate file.
  /// </summary>
  public class CertificateUITypeEditor : UITypeEditor {
    public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context) {
      return UITypeEditorEditStyle.Modal;
    }

    public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) {
      using (OpenFileDialog dialog = new OpenFileDialog()) {
        dialog.Filter = "Certificates (*.cer;*.crt;*.pem;*.pfx;*.p12)|*.cer;*.crt;*.pem;*.pfx;*.p12|All files (*.*)|*.*";
        if (dialog.ShowDialog() == DialogResult.OK) return new Certificate(dialog.FileName);
      }
      // Any dialog result other than OK falls through here, so the property keeps its current
      // value.
      return value;
    }
  }
}
