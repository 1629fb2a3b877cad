/*
 * Builds the about dialog entirely in code: a bold 12-point title, a version line and an OK
 * button, laid out at fixed positions in a dialog that cannot be resized.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Crafty
{
  /// <summary>
  /// The about box: the program's name and version.
  /// </summary>
  public class CAboutCrafty : Form
  {
    public CAboutCrafty()
    {
      Label lblName = new Label();
      Label lblVersion = new Label();
      Button btnOK = new Button();
      lblName.Font = new Font(this.Font.FontFamily, 12f, FontStyle.Bold);
      lblName.Location = new Point(12, 12);
      lblName.Size = new Size(260, 24);
      lblName.Text = "Crafty Object Viewer";
      lblVersion.Location = new Point(12, 44);
      lblVersion.Size = new Size(260, 16);
      // The version comes from the assembly's own metadata, so it follows the assembly version the
      // build sets.
      lblVersion.Text = "Version " + typeof (CAboutCrafty).Assembly.GetName().Version;
      // With this DialogResult, a click ends ShowDialog with OK and closes the form, and
      // AcceptButton below lets Enter do the same.
      btnOK.DialogResult = DialogResult.OK;
      btnOK.Location = new Point(197, 72);
      btnOK.Text = "OK";
      this.AcceptButton = btnOK;
      this.ClientSize = new Size(284, 107);
      this.Controls.Add(lblName);
      this.Controls.Add(lblVersion);
      this.Controls.Add(btnOK);
      this.FormBorderStyle = FormBorderStyle.FixedDialog;
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.ShowInTaskbar = false;
      this.StartPosition = FormStartPosition.CenterParent;
      this.Text = "About Crafty";
    }
  }
}
