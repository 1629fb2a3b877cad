/*
 * Builds the options dialog in code. The constructor hands any saved options to the file system
 * and engine through Apply. Each time the dialog is shown, its fields are reloaded from the file
 * system and engine, so edits left by an earlier Cancel are dropped. OK passes the fields through
 * the same Apply and then saves them.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Crafty.Configuration;
using Crafty.Engine;
using Crafty.FileSystem;
using Crafty.Types;

namespace Crafty
{
  /// <summary>
  /// The settings that no menu sets: where the profiles' files are (the Steam folder and user
  /// name) and the view's clear colour. They are kept in the configuration's "Options" group;
  /// the constructor hands the saved ones to the file system and engine.
  /// </summary>
  public unsafe class CObjectViewerOptions : Form
  {
    /// <summary>
    /// The form reads and writes through these two pointers but frees neither of them.
    /// </summary>
    private CFileSystem* pFileSystem;
    private COVEngine* pEngine;
    private TextBox txtSteamDirectory;
    private TextBox txtSteamUserName;
    private Button btnClearColor;
    private FolderBrowserDialog dlgSteamDirectory;
    private ColorDialog dlgClearColor;

    internal CObjectViewerOptions(CFileSystem* pFileSystem, COVEngine* pEngine)
    {
      this.pFileSystem = pFileSystem;
      this.pEngine = pEngine;
      this.InitializeComponent();
      // When no configuration exists, nothing is applied, and the file system and engine keep
      // whatever values they already hold.
      CConfiguration* pConfiguration = global::Module1.pConfiguration;
      // The engine's current clear colour is the default, so a missing ClearColor key leaves it
      // unchanged.
      if (pConfiguration != null)
        this.Apply(global::Module1.ConfigurationGetValue(pConfiguration, "Options", "SteamDirectory", ""),
          global::Module1.ConfigurationGetValue(pConfiguration, "Options", "SteamUserName", ""),
          global::Module1.ConfigurationGetValue(pConfiguration, "Options", "ClearColor", pEngine->Engine.iClearColor));
    }

    private void InitializeComponent()
    {
      Label lblSteamDirectory = new Label();
      Label lblSteamUserName = new Label();
      Label lblClearColor = new Label();
      Button btnBrowse = new Button();
      Button btnOK = new Button();
      Button btnCancel = new Button();
      this.txtSteamDirectory = new TextBox();
      this.txtSteamUserName = new TextBox();
      this.btnClearColor = new Button();
      this.dlgSteamDirectory = new FolderBrowserDialog();
      this.dlgClearColor = new ColorDialog();
      lblSteamDirectory.Location = new Point(12, 15);
      lblSteamDirectory.Size = new Size(100, 16);
      lblSteamDirectory.Text = "Steam folder:";
      this.txtSteamDirectory.Location = new Point(112, 12);
      this.txtSteamDirectory.Size = new Size(240, 20);
      btnBrowse.Location = new Point(358, 11);
      btnBrowse.Size = new Size(26, 22);
      btnBrowse.Text = "...";
      btnBrowse.Click += new EventHandler(this.btnBrowse_Click);
      lblSteamUserName.Location = new Point(12, 43);
      lblSteamUserName.Size = new Size(100, 16);
      lblSteamUserName.Text = "Steam user:";
      this.txtSteamUserName.Location = new Point(112, 40);
      this.txtSteamUserName.Size = new Size(240, 20);
      lblClearColor.Location = new Point(12, 71);
      lblClearColor.Size = new Size(100, 16);
      lblClearColor.Text = "Background:";
      this.btnClearColor.FlatStyle = FlatStyle.Flat;
      this.btnClearColor.Location = new Point(112, 67);
      this.btnClearColor.Size = new Size(60, 22);
      this.btnClearColor.Click += new EventHandler(this.btnClearColor_Click);
      btnOK.DialogResult = DialogResult.OK;
      btnOK.Location = new Point(228, 104);
      btnOK.Text = "OK";
      btnOK.Click += new EventHandler(this.btnOK_Click);
      btnCancel.DialogResult = DialogResult.Cancel;
      btnCancel.Location = new Point(309, 104);
      btnCancel.Text = "Cancel";
      this.AcceptButton = btnOK;
      this.CancelButton = btnCancel;
      this.ClientSize = new Size(396, 139);
      this.Controls.AddRange(new Control[] { lblSteamDirectory, this.txtSteamDirectory, btnBrowse, lblSteamUserName, this.txtSteamUserName, lblClearColor, this.btnClearColor, btnOK, btnCancel });
      this.FormBorderStyle = FormBorderStyle.FixedDialog;
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.ShowInTaskbar = false;
      this.StartPosition = FormStartPosition.CenterParent;
      this.Text = "Options";
    }

    /// <summary>
    /// Shows what the file system and engine hold now, each time the dialog opens.
    /// </summary>
    protected override void OnVisibleChanged(EventArgs e)
    {
      base.OnVisibleChanged(e);
      if (!this.Visible)
        return;
      this.txtSteamDirectory.Text = global::Module1.GetString(global::Module1.GetSteamDirectory(this.pFileSystem));
      this.txtSteamUserName.Text = global::Module1.GetString(global::Module1.GetSteamUserName(this.pFileSystem));
      // The int is read as 0xAARRGGBB, the same packing ToArgb writes back in btnOK_Click, so the
      // colour round-trips unchanged.
      this.btnClearColor.BackColor = Color.FromArgb(this.pEngine->Engine.iClearColor);
    }

    private void Apply(string pSteamDirectory, string pSteamUserName, int iClearColor)
    {
      // One CString carries both values. It is constructed once, reassigned for the user name and
      // destroyed last, so the destroy must stay after both Set calls.
      CString pValue;
      global::Module1.ConstructString(&pValue, pSteamDirectory);
      global::Module1.SetSteamDirectory(this.pFileSystem, &pValue);
      global::Module1.AssignString(&pValue, pSteamUserName);
      global::Module1.SetSteamUserName(this.pFileSystem, &pValue);
      global::Module1.DestroyString(&pValue);
      this.pEngine->Engine.iClearColor = iClearColor;
    }

    private void btnOK_Click(object sender, EventArgs e)
    {
      // The values are applied before the configuration is checked, so they take effect even when
      // they cannot be saved.
      this.Apply(this.txtSteamDirectory.Text, this.txtSteamUserName.Text, this.btnClearColor.BackColor.ToArgb());
      CConfiguration* pConfiguration = global::Module1.pConfiguration;
      // Without a configuration, the new values last only for this run.
      if (pConfiguration == null)
        return;
      global::Module1.ConfigurationSetValue(pConfiguration, "Options", "SteamDirectory", this.txtSteamDirectory.Text);
      global::Module1.ConfigurationSetValue(pConfiguration, "Options", "SteamUserName", this.txtSteamUserName.Text);
      global::Module1.ConfigurationSetValue(pConfiguration, "Options", "ClearColor", this.btnClearColor.BackColor.ToArgb());
    }

    private void btnBrowse_Click(object sender, EventArgs e)
    {
      // The folder browser opens at the path currently typed in the field.
      this.dlgSteamDirectory.SelectedPath = this.txtSteamDirectory.Text;
      if (this.dlgSteamDirectory.ShowDialog() == DialogResult.OK)
        this.txtSteamDirectory.Text = this.dlgSteamDirectory.SelectedPath;
    }

    private void btnClearColor_Click(object sender, EventArgs e)
    {
      // The colour picker opens on the current colour, and Cancel leaves the button as it was.
      this.dlgClearColor.Color = this.btnClearColor.BackColor;
      if (this.dlgClearColor.ShowDialog() == DialogResult.OK)
        this.btnClearColor.BackColor = this.dlgClearColor.Color;
    }
  }
}
