/*
 * The constructor hooks the form's Load and FormClosing events, so it must run before the form
 * loads. On closing, the form's normal-state bounds and a maximised flag are written to the
 * configuration; on loading, they are read back.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Crafty.Configuration;

namespace Crafty.Miscellaneous
{
	/// <summary>
	/// Remembers a form's position, size and maximised state between runs, in the configuration
	/// group named after the form.
	/// </summary>
	internal unsafe class CFormConfigurationManager
	{
		private Form pForm;

		public CFormConfigurationManager(Form pForm)
		{
			this.pForm = pForm;
			pForm.Load += new EventHandler(this.OnLoad);
			pForm.FormClosing += new FormClosingEventHandler(this.OnFormClosing);
		}

		private string Group
		{
			// A form named "CObjectViewer" uses the group "CObjectViewerWindow", and forms that
			// share a Name share a group.
			get { return this.pForm.Name + "Window"; }
		}

		private void OnLoad(object sender, EventArgs e)
		{
			CConfiguration* pConfiguration = global::Module1.pConfiguration;
			// A missing Width reads as 0, which means nothing was saved yet, so the form keeps its
			// own start position.
			if (pConfiguration == null || global::Module1.ConfigurationGetValue(pConfiguration, this.Group, "Width", 0) <= 0)
				return;
			// This must be Manual, or the form's StartPosition overrides the restored Bounds when
			// it is shown.
			this.pForm.StartPosition = FormStartPosition.Manual;
			this.pForm.Bounds = new Rectangle(
				global::Module1.ConfigurationGetValue(pConfiguration, this.Group, "Left", 0),
				global::Module1.ConfigurationGetValue(pConfiguration, this.Group, "Top", 0),
				global::Module1.ConfigurationGetValue(pConfiguration, this.Group, "Width", 0),
				global::Module1.ConfigurationGetValue(pConfiguration, this.Group, "Height", 0));
			// The form is maximised only after Bounds is set, so un-maximising returns it to the
			// saved size.
			if (global::Module1.ConfigurationGetValue(pConfiguration, this.Group, "Maximized", 0) != 0)
				this.pForm.WindowState = FormWindowState.Maximized;
		}

		private void OnFormClosing(object sender, FormClosingEventArgs e)
		{
			CConfiguration* pConfiguration = global::Module1.pConfiguration;
			if (pConfiguration == null)
				return;
			// RestoreBounds is used when the form is maximised or minimised, so the saved size is
			// always the normal-state size.
			Rectangle pBounds = this.pForm.WindowState == FormWindowState.Normal ? this.pForm.Bounds : this.pForm.RestoreBounds;
			global::Module1.ConfigurationSetValue(pConfiguration, this.Group, "Left", pBounds.Left);
			global::Module1.ConfigurationSetValue(pConfiguration, this.Group, "Top", pBounds.Top);
			global::Module1.ConfigurationSetValue(pConfiguration, this.Group, "Width", pBounds.Width);
			global::Module1.ConfigurationSetValue(pConfiguration, this.Group, "Height", pBounds.Height);
			global::Module1.ConfigurationSetValue(pConfiguration, this.Group, "Maximized", this.pForm.WindowState == FormWindowState.Maximized ? 1 : 0);
		}
	}
}
