/*
 * A form with a multiline text box and a File menu to open, save or save as a material file.
 * fileName holds the path last read or written, empty until then, and Save falls back to Save As
 * while it is empty. Reading and writing handle the whole file as text; a failure shows a message
 * box and leaves fileName and the title unchanged.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace vmtCreate {
	/// <summary>
	/// A plain text editor for material files: open one, change it, save it.
	/// </summary>
	public class Editor : System.Windows.Forms.Form	{

		private System.Windows.Forms.MainMenu editorMenu;
		private System.Windows.Forms.MenuItem menuFile;
		private System.Windows.Forms.MenuItem menuOpen;
		private System.Windows.Forms.MenuItem menuSave;
		private System.Windows.Forms.MenuItem menuSaveAs;
		private System.Windows.Forms.TextBox textBox;
		private System.Windows.Forms.OpenFileDialog openVmt;
		private System.Windows.Forms.SaveFileDialog saveVmt;
		/// <summary>
		/// Empty means no file yet; menuSave_Click tests its Length.
		/// </summary>
		private string fileName = "";

		public Editor() {

			InitializeComponent();
		}

		/// <summary>
		/// Opens the file at once; if it can't be read, the message shows and the editor starts
		/// empty.
		/// </summary>
		public Editor(string fileName) : this() {

			OpenFile(fileName);
		}

		private void InitializeComponent() {

			this.editorMenu = new System.Windows.Forms.MainMenu();
			this.menuFile = new System.Windows.Forms.MenuItem();
			this.menuOpen = new System.Windows.Forms.MenuItem();
			this.menuSave = new System.Windows.Forms.MenuItem();
			this.menuSaveAs = new System.Windows.Forms.MenuItem();
			this.textBox = new System.Windows.Forms.TextBox();
			this.openVmt = new System.Windows.Forms.OpenFileDialog();
			this.saveVmt = new System.Windows.Forms.SaveFileDialog();
			this.SuspendLayout();

			this.editorMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.menuFile });
			this.menuFile.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.menuOpen, this.menuSave, this.menuSaveAs });
			this.menuFile.Text = "&File";
			this.menuOpen.Text = "&Open";
			this.menuOpen.Click += new System.EventHandler(this.menuOpen_Click);
			this.menuSave.Text = "&Save";
			this.menuSave.Click += new System.EventHandler(this.menuSave_Click);
			this.menuSaveAs.Text = "Save &As";
			this.menuSaveAs.Click += new System.EventHandler(this.menuSaveAs_Click);

			this.textBox.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textBox.Multiline = true;
			this.textBox.ScrollBars = System.Windows.Forms.ScrollBars.Both;
			this.textBox.WordWrap = false;
			this.textBox.Font = new System.Drawing.Font("Courier New", 9F);
			this.textBox.Name = "textBox";

			this.openVmt.Filter = "VMT Files (*.vmt)|*.vmt|All Files (*.*)|*.*";
			this.saveVmt.Filter = "VMT Files (*.vmt)|*.vmt|All Files (*.*)|*.*";

			this.ClientSize = new System.Drawing.Size(480, 360);
			this.Controls.Add(this.textBox);
			this.Menu = this.editorMenu;
			this.Name = "Editor";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "VMT Editor";
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		private void OpenFile(string path) {

			try {
				textBox.Text = File.ReadAllText(path);
				// Set only after the read succeeds, so a failed open keeps the previous file's
				// name.
				fileName = path;
				Text = "VMT Editor - " + Path.GetFileName(path);
			}
			catch(Exception xcp) {
				MessageBox.Show(xcp.Message, "Open Error");
			}
		}

		private void SaveFile(string path) {

			try {
				File.WriteAllText(path, textBox.Text);
				// Set only after the write succeeds, so a failed Save As does not make later Saves
				// go to the path that failed.
				fileName = path;
				Text = "VMT Editor - " + Path.GetFileName(path);
			}
			catch(Exception xcp) {
				MessageBox.Show(xcp.Message, "Save Error");
			}
		}

		private void menuOpen_Click(object sender, System.EventArgs e) {

			if(openVmt.ShowDialog() == DialogResult.OK) {
				OpenFile(openVmt.FileName);
			}
		}

		private void menuSave_Click(object sender, System.EventArgs e) {

			// No file yet, so Save asks for a path; cancelling that dialog saves nothing.
			if(fileName.Length == 0) {
				menuSaveAs_Click(sender, e);
				return;
			}
			SaveFile(fileName);
		}

		private void menuSaveAs_Click(object sender, System.EventArgs e) {

			if(saveVmt.ShowDialog() == DialogResult.OK) {
				SaveFile(saveVmt.FileName);
			}
		}
	}
}
