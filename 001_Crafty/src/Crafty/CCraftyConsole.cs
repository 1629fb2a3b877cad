/*
 * Keeps a timestamped log of messages in memory for as long as the process runs, and shows a
 * snapshot of it in a modal, read-only dialog.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Crafty
{
  /// <summary>
  /// The messages the file system and engine log, and the dialog that shows them.
  /// </summary>
  internal static class CCraftyConsole
  {
    /// <summary>
    /// Shared by every caller and never trimmed, so it grows with each Print.
    /// </summary>
    private static readonly List<string> pMessages = new List<string>();

    internal static void Print(string pMessage)
    {
      // Only the time of day is stamped, then two spaces, so "Opened" logged at 14:03:27 becomes
      // "14:03:27  Opened".
      pMessages.Add(DateTime.Now.ToString("HH:mm:ss") + "  " + pMessage);
    }

    internal static void ShowConsoleDialog()
    {
      // ShowDialog does not dispose a modal form, so the using block disposes the form and its
      // controls once the dialog closes.
      using (Form dlgConsole = new Form())
      {
        TextBox txtMessages = new TextBox();
        txtMessages.Dock = DockStyle.Fill;
        txtMessages.Multiline = true;
        txtMessages.ReadOnly = true;
        txtMessages.ScrollBars = ScrollBars.Vertical;
        txtMessages.Font = new Font(FontFamily.GenericMonospace, 8.25f);
        // The lines are copied when the dialog opens, so messages printed while it is open do not
        // appear.
        txtMessages.Lines = pMessages.ToArray();
        Button btnClose = new Button();
        btnClose.DialogResult = DialogResult.Cancel;
        btnClose.Dock = DockStyle.Bottom;
        btnClose.Text = "Close";
        dlgConsole.Controls.Add(txtMessages);
        // The button is added after the Fill text box, so it docks first and the text box fills
        // only the space above it.
        dlgConsole.Controls.Add(btnClose);
        dlgConsole.CancelButton = btnClose;
        dlgConsole.ClientSize = new Size(480, 240);
        dlgConsole.ShowInTaskbar = false;
        dlgConsole.StartPosition = FormStartPosition.CenterParent;
        dlgConsole.Text = "Console";
        dlgConsole.ShowDialog();
      }
    }
  }
}
