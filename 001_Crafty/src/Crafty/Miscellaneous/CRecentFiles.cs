/*
 * Keeps up to eight file paths in memory, mirrored in the keys File0 to File7, and rebuilds the
 * menu after each load or Add.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using Crafty.Configuration;

namespace Crafty.Miscellaneous
{
	/// <summary>
	/// File > Recent Files: the files opened last, newest first, kept in the configuration's
	/// "RecentFiles" group. The menu shows once it has an item; a click hands the file to Open.
	/// </summary>
	internal unsafe class CRecentFiles
	{
		private const int iMaximumFiles = 8;
		private ToolStripMenuItem pMenu;
		private List<string> pFiles = new List<string>();

		public event Action<string> Open;

		public CRecentFiles(ToolStripMenuItem pMenu)
		{
			this.pMenu = pMenu;
			CConfiguration* pConfiguration = global::Module1.pConfiguration;
			if (pConfiguration != null)
			{
				for (int i = 0; i < iMaximumFiles; i++)
				{
					// Empty slots are skipped, so gaps in the saved keys close up.
					string pFile = global::Module1.ConfigurationGetValue(pConfiguration, "RecentFiles", "File" + i, "");
					if (pFile.Length != 0)
						this.pFiles.Add(pFile);
				}
			}
			this.UpdateMenu();
		}

		public void Add(string pFile)
		{
			// Duplicates are matched ignoring case, so adding "C:\A.mdl" after "c:\a.mdl" leaves
			// one entry, in the new casing, at the front.
			this.pFiles.RemoveAll(f => string.Compare(f, pFile, true) == 0);
			this.pFiles.Insert(0, pFile);
			// Adding a ninth distinct file drops the oldest one.
			if (this.pFiles.Count > iMaximumFiles)
				this.pFiles.RemoveRange(iMaximumFiles, this.pFiles.Count - iMaximumFiles);
			CConfiguration* pConfiguration = global::Module1.pConfiguration;
			if (pConfiguration != null)
			{
				// All eight keys are written, with empty strings past the count, so a shorter list
				// clears stale entries.
				for (int i = 0; i < iMaximumFiles; i++)
					global::Module1.ConfigurationSetValue(pConfiguration, "RecentFiles", "File" + i, i < this.pFiles.Count ? this.pFiles[i] : "");
			}
			this.UpdateMenu();
		}

		private void UpdateMenu()
		{
			this.pMenu.DropDownItems.Clear();
			for (int i = 0; i < this.pFiles.Count; i++)
			{
				// The "&" makes the digit an access key. The menu shows only the file name; the
				// full path is kept in the item's Tag and tooltip.
				ToolStripMenuItem pItem = new ToolStripMenuItem("&" + (i + 1) + " " + Path.GetFileName(this.pFiles[i]));
				pItem.Tag = this.pFiles[i];
				pItem.ToolTipText = this.pFiles[i];
				pItem.Click += new EventHandler(this.OnItemClick);
				this.pMenu.DropDownItems.Add(pItem);
			}
			this.pMenu.Visible = this.pFiles.Count != 0;
		}

		private void OnItemClick(object sender, EventArgs e)
		{
			// If nothing subscribes to Open, a click does nothing.
			if (this.Open != null)
				this.Open((string)((ToolStripMenuItem)sender).Tag);
		}
	}
}
