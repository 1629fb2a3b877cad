/*
 * Defines a fixed-size About dialog that shows the program's name, its version read from the
 * assembly, and an OK button that closes it.
 */
using System;
using System.Windows.Forms;

namespace vmtCreate {
	/// <summary>
	/// The program's name and version.
	/// </summary>
	public class about : System.Windows.Forms.Form	{

		private System.Windows.Forms.Label nameLabel;
		private System.Windows.Forms.Label versionLabel;
		private System.Windows.Forms.Button okButton;

		public about() {

			this.nameLabel = new System.Windows.Forms.Label();
			this.versionLabel = new System.Windows.Forms.Label();
			this.okButton = new System.Windows.Forms.Button();
			// Layout is suspended while the controls are sized and added, then resumed once at the
			// end.
			this.SuspendLayout();

			this.nameLabel.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Bold);
			this.nameLabel.Location = new System.Drawing.Point(16, 16);
			this.nameLabel.Size = new System.Drawing.Size(224, 24);
			this.nameLabel.Text = "vmtCREATE";

			this.versionLabel.Location = new System.Drawing.Point(16, 48);
			this.versionLabel.Size = new System.Drawing.Size(224, 16);
			// Reads the version from the assembly's metadata, so it shows as
			// Major.Minor.Build.Revision.
			this.versionLabel.Text = "Version " + typeof(about).Assembly.GetName().Version;

			// When the dialog is shown with ShowDialog, pressing OK closes it with
			// DialogResult.OK.
			this.okButton.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.okButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.okButton.Location = new System.Drawing.Point(184, 80);
			this.okButton.Size = new System.Drawing.Size(56, 23);
			this.okButton.Text = "OK";

			// Enter presses OK.
			this.AcceptButton = this.okButton;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(256, 116);
			this.Controls.Add(this.nameLabel);
			this.Controls.Add(this.versionLabel);
			this.Controls.Add(this.okButton);
			this.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			// CenterParent takes effect when the dialog is shown with an owner.
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "About vmtCREATE";
			this.ResumeLayout(false);
		}
	}
}
