/*
 * Runs frmTerraGen as the main form until it closes.
 */
using System;
using System.Windows.Forms;

namespace TG.Forms
{
	static class Program
	{
		[STAThread]
		static void Main()
		{
			Application.Run(new frmTerraGen());
		}
	}
}
