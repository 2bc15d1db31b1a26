using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;

namespace nsoftware.core
{
	/// <summary>
	/// Designer editor behind each component's About property: opens a box with the component's
	/// About text.
	/// </summary>
	public class telronex40av : UITypeEditor
	{
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return UITypeEditorEditStyle.Modal;
		}

		protected object a(int code, ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			MessageBox.Show(Convert.ToString(value), "About");
			return value;
		}
	}
}
