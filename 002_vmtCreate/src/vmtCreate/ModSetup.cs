/*
 * A dialog that lets the user pick two folders, a material source folder and a materials folder,
 * and keeps them in the current user's registry. On load both boxes are filled from GetFolder. The
 * browse buttons copy a chosen folder into a box, and OK writes both boxes back and closes, while
 * Cancel closes without writing. Text typed into a box is saved as typed, with no check that the
 * folder exists.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO; //directory

namespace vmtCreate {
	public partial class ModSetup : System.Windows.Forms.Form	{

		private System.Windows.Forms.FolderBrowserDialog openMat;
		private System.Windows.Forms.Label materialsDirLab;
		private System.Windows.Forms.FolderBrowserDialog openMatSrc;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox materialSrcDirBox;
		private System.Windows.Forms.TextBox materialsDirBox;
		private System.Windows.Forms.Button	materialSrcButton;
		private System.Windows.Forms.Button materialsButton;
		private System.Windows.Forms.Button okButton;
		private System.Windows.Forms.Button cancelButton;

		private System.ComponentModel.Container components;

		public ModSetup() {

			InitializeComponent();

			openMat		= new System.Windows.Forms.FolderBrowserDialog();
			openMatSrc	= new System.Windows.Forms.FolderBrowserDialog();
		}


		protected override void Dispose( bool disposing ) {

			if( disposing ) {

				if(components != null) {
					components.Dispose();
				}
			}

			base.Dispose( disposing );
		}


		private void InitializeComponent() {

			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.materialsButton = new System.Windows.Forms.Button();
			this.materialSrcButton = new System.Windows.Forms.Button();
			this.materialsDirBox = new System.Windows.Forms.TextBox();
			this.materialsDirLab = new System.Windows.Forms.Label();
			this.materialSrcDirBox = new System.Windows.Forms.TextBox();
			this.label1 = new System.Windows.Forms.Label();
			this.okButton = new System.Windows.Forms.Button();
			this.cancelButton = new System.Windows.Forms.Button();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.materialsButton);
			this.groupBox1.Controls.Add(this.materialSrcButton);
			this.groupBox1.Controls.Add(this.materialsDirBox);
			this.groupBox1.Controls.Add(this.materialsDirLab);
			this.groupBox1.Controls.Add(this.materialSrcDirBox);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.groupBox1.Location = new System.Drawing.Point(8, 16);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(392, 152);
			this.groupBox1.TabIndex = 0;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Base Directory Locations";
			// 
			// materialsButton
			// 
			this.materialsButton.BackColor = System.Drawing.SystemColors.Control;
			this.materialsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.materialsButton.Location = new System.Drawing.Point(312, 96);
			this.materialsButton.Name = "materialsButton";
			this.materialsButton.Size = new System.Drawing.Size(32, 20);
			this.materialsButton.TabIndex = 5;
			this.materialsButton.Text = "...";
			this.materialsButton.Click += new System.EventHandler(this.materialsButton_Click);
			// 
			// materialSrcButton
			// 
			this.materialSrcButton.BackColor = System.Drawing.SystemColors.Control;
			this.materialSrcButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.materialSrcButton.Location = new System.Drawing.Point(312, 40);
			this.materialSrcButton.Name = "materialSrcButton";
			this.materialSrcButton.Size = new System.Drawing.Size(32, 20);
			this.materialSrcButton.TabIndex = 2;
			this.materialSrcButton.Text = "...";
			this.materialSrcButton.Click += new System.EventHandler(this.materialSrcButton_Click);
			// 
			// materialsDirBox
			// 
			this.materialsDirBox.Location = new System.Drawing.Point(16, 96);
			this.materialsDirBox.Name = "materialsDirBox";
			this.materialsDirBox.Size = new System.Drawing.Size(288, 21);
			this.materialsDirBox.TabIndex = 4;
			this.materialsDirBox.Text = "";
			// 
			// materialsDirLab
			// 
			this.materialsDirLab.Location = new System.Drawing.Point(16, 72);
			this.materialsDirLab.Name = "materialsDirLab";
			this.materialsDirLab.TabIndex = 3;
			this.materialsDirLab.Text = "Materials Directory";
			// 
			// materialSrcDirBox
			// 
			this.materialSrcDirBox.Location = new System.Drawing.Point(16, 40);
			this.materialSrcDirBox.Name = "materialSrcDirBox";
			this.materialSrcDirBox.Size = new System.Drawing.Size(288, 21);
			this.materialSrcDirBox.TabIndex = 1;
			this.materialSrcDirBox.Text = "";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(16, 24);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(144, 16);
			this.label1.TabIndex = 0;
			this.label1.Text = "Material SRC Directory";
			// 
			// okButton
			// 
			this.okButton.BackColor = System.Drawing.SystemColors.Control;
			this.okButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.okButton.Location = new System.Drawing.Point(280, 184);
			this.okButton.Name = "okButton";
			this.okButton.Size = new System.Drawing.Size(56, 23);
			this.okButton.TabIndex = 1;
			this.okButton.Text = "OK";
			this.okButton.Click += new System.EventHandler(this.okButton_Click);
			// 
			// cancelButton
			// 
			this.cancelButton.BackColor = System.Drawing.SystemColors.Control;
			this.cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.cancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.cancelButton.Location = new System.Drawing.Point(344, 184);
			this.cancelButton.Name = "cancelButton";
			this.cancelButton.Size = new System.Drawing.Size(56, 23);
			this.cancelButton.TabIndex = 2;
			this.cancelButton.Text = "Cancel";
			// 
			// ModSetup
			// 
			this.AcceptButton = this.okButton;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
			this.BackColor = System.Drawing.Color.White;
			this.CancelButton = this.cancelButton;
			this.ClientSize = new System.Drawing.Size(408, 216);
			this.Controls.Add(this.cancelButton);
			this.Controls.Add(this.okButton);
			this.Controls.Add(this.groupBox1);
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Name = "ModSetup";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Mod Setup";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.ModSetup_Closing);
			this.Load += new System.EventHandler(this.ModSetup_Load);
			this.groupBox1.ResumeLayout(false);
			this.ResumeLayout(false);
		}

		private void materialSrcButton_Click(object sender, System.EventArgs e) {

			// The working directory is saved and restored after the dialog so that relative paths
			// keep resolving against the same directory after browsing.
			string curDir = Directory.GetCurrentDirectory();

			// SelectedPath is copied into the box only when the dialog is confirmed,
			// so pressing Cancel keeps whatever the box already holds.
			if(openMatSrc.ShowDialog() == DialogResult.OK)
				materialSrcDirBox.Text	= openMatSrc.SelectedPath;

			Directory.SetCurrentDirectory(curDir);
		}

		private void materialsButton_Click(object sender, System.EventArgs e) {

			string curDir = Directory.GetCurrentDirectory();

			if(openMat.ShowDialog() == DialogResult.OK)
				materialsDirBox.Text	= openMat.SelectedPath;

			Directory.SetCurrentDirectory(curDir);
		}

		private void ModSetup_Closing(object sender, System.ComponentModel.CancelEventArgs e) {
		}

		/// <summary>
		/// The two folders are kept in the current user's registry; a folder never saved reads "".
		/// </summary>
		private const string settingsKey = "Software\\vmtCreate";

		internal static string GetFolder(string name) {

			// OpenSubKey returns null when the key does not exist yet, so both folders read ""
			// until the key has been created.
			Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(settingsKey);
			if(key == null) {
				return "";
			}
			string folder = (string)key.GetValue(name, "");
			key.Close();
			return folder;
		}

		private void ModSetup_Load(object sender, System.EventArgs e) {

			materialSrcDirBox.Text	= GetFolder("MaterialSrc");
			materialsDirBox.Text	= GetFolder("Materials");
		}

		/// <summary>
		/// Saves both folders and closes; Cancel closes through its DialogResult without saving.
		/// </summary>
		private void okButton_Click(object sender, System.EventArgs e) {

			// CreateSubKey opens the key or creates it, so saving works on first use; an empty box
			// is stored as an empty string.
			Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(settingsKey);
			key.SetValue("MaterialSrc", materialSrcDirBox.Text);
			key.SetValue("Materials", materialsDirBox.Text);
			key.Close();

			Close();
		}
	}
}
