/*
 * Modal dialog that collects a username and a masked password, which callers read through
 * getUsername and getPassword after it closes.
 */
using System.Drawing;
using System.Windows.Forms;

namespace nsoftware.core
{
	class LoginForm : Form
	{
		private System.Windows.Forms.Label lblUsername;
		private System.Windows.Forms.TextBox tbUsername;
		private System.Windows.Forms.TextBox tbPassword;
		private System.Windows.Forms.Button bOK;
		private System.Windows.Forms.Button bCancel;
		private System.Windows.Forms.Label lblPassword;

		public string getPassword()
		{
			return tbPassword.Text;
		}

		public string getUsername()
		{
			return tbUsername.Text;
		}

		public LoginForm()
		{
			InitializeComponent();
		}

		/// <summary>
		/// OK and Cancel set DialogResult, so either button ends a ShowDialog call; Enter and Esc
		/// trigger them too.
		/// </summary>
		private void InitializeComponent()
		{
			this.lblUsername = new Label();
			this.lblPassword = new Label();
			this.tbUsername = new TextBox();
			this.tbPassword = new TextBox();
			this.bOK = new Button();
			this.bCancel = new Button();
			this.SuspendLayout();
			// 
			// lblUsername
			// 
			this.lblUsername.AutoSize = true;
			this.lblUsername.Location = new System.Drawing.Point(12, 15);
			this.lblUsername.Name = "lblUsername";
			this.lblUsername.Size = new System.Drawing.Size(58, 13);
			this.lblUsername.TabIndex = 0;
			this.lblUsername.Text = "Username:";
		
			// 
			// lblPassword
			// 
			this.lblPassword.AutoSize = true;
			this.lblPassword.Location = new System.Drawing.Point(12, 41);
			this.lblPassword.Name = "lblPassword";
			this.lblPassword.Size = new System.Drawing.Size(56, 13);
			this.lblPassword.TabIndex = 1;
			this.lblPassword.Text = "Password:";
			// 
			// tbUsername
			// 
			this.tbUsername.Anchor = (AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Left) 
				| AnchorStyles.Right));
			this.tbUsername.Location = new System.Drawing.Point(76, 12);
			this.tbUsername.Name = "tbUsername";
			this.tbUsername.Size = new System.Drawing.Size(226, 20);
			this.tbUsername.TabIndex = 0;
			// 
			// tbPassword
			// 
			this.tbPassword.Anchor = (AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Left) 
				| AnchorStyles.Right));
			this.tbPassword.Location = new System.Drawing.Point(76, 38);
			this.tbPassword.Name = "tbPassword";
			this.tbPassword.PasswordChar = '*';
			this.tbPassword.Size = new System.Drawing.Size(226, 20);
			this.tbPassword.TabIndex = 1;
			// 
			// bOK
			// 
			this.bOK.Anchor = (AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right));
			this.bOK.DialogResult = DialogResult.OK;
			this.bOK.Location = new System.Drawing.Point(146, 64);
			this.bOK.Name = "bOK";
			this.bOK.Size = new System.Drawing.Size(75, 23);
			this.bOK.TabIndex = 3;
			this.bOK.Text = "OK";
			// 
			// bCancel
			// 
			this.bCancel.Anchor = (AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right));
			this.bCancel.DialogResult = DialogResult.Cancel;
			this.bCancel.Location = new System.Drawing.Point(227, 64);
			this.bCancel.Name = "bCancel";
			this.bCancel.Size = new System.Drawing.Size(75, 23);
			this.bCancel.TabIndex = 4;
			this.bCancel.Text = "Cancel";
			// 
			// UserSelectorForm
			// 
			AcceptButton = this.bOK;
			CancelButton = this.bCancel;
			ClientSize = new System.Drawing.Size(314, 99);
			this.Controls.Add(this.bCancel);
			this.Controls.Add(this.bOK);
			this.Controls.Add(this.tbPassword);
			this.Controls.Add(this.tbUsername);
			this.Controls.Add(this.lblPassword);
			this.Controls.Add(this.lblUsername);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.Name = "UserSelectorForm";
			this.StartPosition = FormStartPosition.CenterParent;
			this.Text = "Enter a Username and Password";
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
