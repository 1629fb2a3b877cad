/*
 * Drives CObjectViewer through its private handlers by reflection over the Native fixture, then
 * checks what reaches the engine's memory, the menus, the configuration and files on disk. Restart
 * stands in for closing and starting the program: it disposes the viewer, saves and reloads the
 * configuration, and builds a new viewer. Modal dialogs are answered through Native.Answer, and
 * Engine exposes the viewer's engine as raw bytes read at fixed offsets.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Crafty;
using Crafty.Engine;
using Crafty.FileSystem;
using Xunit;

public unsafe class ViewerTests : IDisposable
{
	readonly Native native = new Native();
	/// <summary>
	/// Not readonly, since Restart replaces it.
	/// </summary>
	CObjectViewer viewer;

	public ViewerTests()
	{
		// A null file name, as Main passes when there is no argument.
		viewer = new CObjectViewer(native.pConfiguration, native.pGameInfo, null);
	}

	public void Dispose()
	{
		viewer.Dispose();
		native.Dispose();
	}

	ToolStripMenuItem Item(string name) => (ToolStripMenuItem)Native.Get(viewer, name);

	/// <summary>
	/// The pointer is read anew from the private field at each use.
	/// </summary>
	byte* Engine => (byte*)Native.Pointer(viewer, "pEngine");

	void Load() => Native.Call(viewer, "CObjectViewer_Load", viewer, EventArgs.Empty);

	void Click(string handler) => Native.Call(viewer, handler, viewer, EventArgs.Empty);

	/// <summary>Closes the viewer and starts it again on the saved configuration, as Main does.</summary>
	void Restart()
	{
		// Close and Dispose both run before native.Restart saves, so anything they write reaches
		// the saved file.
		if (viewer.Visible)
			viewer.Close();
		viewer.Dispose();
		native.Restart();
		viewer = new CObjectViewer(native.pConfiguration, native.pGameInfo, null);
	}

	/// <summary>
	/// The file is created under the active profile's folder, then opened by full path after Load.
	/// </summary>
	string OpenGameFile(string file)
	{
		string path = Path.Combine(native.Game("half-life 2/hl2", file), file);
		Load();
		Native.Call(viewer, "OpenFile", path);
		return path;
	}

	[Fact]
	public void RenderChoicesReachTheEngineAndComeBackFromTheConfiguration()
	{
		// These values are set before Load, which reads them into the engine and the menu checks.
		Module1.ConfigurationSetValue(native.pConfiguration, "Render", "WorldRenderMode", 3);
		Module1.ConfigurationSetValue(native.pConfiguration, "Render", "Sky", 0);
		Module1.ConfigurationSetValue(native.pConfiguration, "Render", "SceneInfo", 1);

		Load();

		Assert.Equal(3, *(int*)(Engine + 56));
		Assert.True(Item("btnWorldRenderModeWireframe").Checked);
		Assert.False(Item("btnWorldRenderModeTextured").Checked);
		Assert.Equal(0, Engine[98]);
		Assert.False(Item("btnRenderSky").Checked);
		Assert.Equal(1, Engine[96]);
		Assert.Equal(1, Engine[99]);
		Assert.True(Item("btnRenderFog").Checked);

		// The item is checked by hand before its handler is invoked directly, with the item as
		// sender.
		Item("btnCullingFreeze").Checked = true;
		Native.Call(viewer, "btnCullingFreeze_Click", Item("btnCullingFreeze"), EventArgs.Empty);
		// The sender picks the mode: the Point item leads to 4 in the engine.
		Native.Call(viewer, "btnModelRenderMode_Click", Item("btnModelRenderModePoint"), EventArgs.Empty);
		Assert.Equal(1, Engine[77]);
		Assert.Equal(4, *(int*)(Engine + 60));

		// Each default passed to ConfigurationGetValue differs where it could hide a miss; for
		// example, Sky is read with default 1 but must be 0.
		Native.Call(viewer, "SetConfiguration");
		Assert.Equal(1, Module1.ConfigurationGetValue(native.pConfiguration, "Render", "CullingFreeze", 0));
		Assert.Equal(4, Module1.ConfigurationGetValue(native.pConfiguration, "Render", "ModelRenderMode", 0));
		Assert.Equal(3, Module1.ConfigurationGetValue(native.pConfiguration, "Render", "WorldRenderMode", 0));
		Assert.Equal(0, Module1.ConfigurationGetValue(native.pConfiguration, "Render", "Sky", 1));
	}

	[Fact]
	public void OpeningAFileShowsItEnablesExportAndOverlayAndListsItInRecentFiles()
	{
		string file = OpenGameFile("maps/d1_town.bsp");

		Assert.Equal(file, ((ToolStripStatusLabel)Native.Get(viewer, "lblFilename")).Text);
		Assert.True(Item("btnExport").Enabled);
		Assert.True(Item("btnOpenOverlay").Enabled);
		Assert.True(Item("btnRecentFiles").Available);
		Assert.Equal(file, Item("btnRecentFiles").DropDownItems[0].ToolTipText);
	}

	[Fact]
	public void RecentFilesComeBackAfterARestart()
	{
		string file = OpenGameFile("maps/d1_town.bsp");

		Restart();

		Assert.True(Item("btnRecentFiles").Available);
		Assert.Equal(file, Item("btnRecentFiles").DropDownItems[0].ToolTipText);
	}

	[Fact]
	public void ExportWritesTheOpenedFilesBytesToTheChosenFile()
	{
		string file = OpenGameFile("maps/d1_town.bsp");
		string export = Path.Combine(native.Folder, "copy.bsp");

		// The reply types the export path into the dialog and presses its button; the copy must
		// match the source byte for byte.
		Native.Answer(() => Click("btnExport_Click"), Native.FileName((FileDialog)Native.Get(viewer, "dlgExportFile"), export));

		Assert.Equal(File.ReadAllBytes(file), File.ReadAllBytes(export));
	}

	[Fact]
	public void AddOverlayHandsItToTheEngineAndRemoveOverlayDropsIt()
	{
		OpenGameFile("maps/d1_town.bsp");
		string overlay = Path.Combine(native.Game("half-life 2/hl2", "models/crate.mdl"), "models", "crate.mdl");

		Native.Answer(() => Click("btnOpenOverlay_Click"), Native.FileName((FileDialog)Native.Get(viewer, "dlgOpenOverlay"), overlay));
		Assert.True(Item("btnCloseOverlay").Enabled);
		Assert.Equal(overlay, Module1.GetString(&((COVEngine*)Engine)->OverlayFile));
		Assert.True(((COVEngine*)Engine)->pOverlay != null);

		Click("btnCloseOverlay_Click");
		Assert.True(((COVEngine*)Engine)->pOverlay == null);
	}

	[Fact]
	public void ResetCameraPutsTheCameraBackAtTheStart()
	{
		// Camera floats start at byte 24; two are set nonzero, and after the reset all five must
		// be zero.
		float* camera = (float*)(Engine + 24);
		camera[0] = 12f;
		camera[4] = 90f;

		Click("btnResetCamera_Click");

		Assert.Equal(new float[5], new[] { camera[0], camera[1], camera[2], camera[3], camera[4] });
	}

	[Fact]
	public void OptionsSavesTheSteamFolderAndTheFileSystemUsesItAtTheNextStart()
	{
		string steam = Path.Combine(native.Folder, "Other Steam");

		// The reply fills the Steam folder in the options form and presses its accept button; the
		// folder is never created.
		Native.Answer(() => Click("btnOptions_Click"), form =>
		{
			((TextBox)Native.Get(form, "txtSteamDirectory")).Text = steam;
			((Button)form.AcceptButton).PerformClick();
		});
		Restart();

		// The new viewer's file system, built after Restart, must root the first profile under the
		// new Steam folder.
		CFileSystem* pFileSystem = (CFileSystem*)Native.Pointer(viewer, "pFileSystem");
		Assert.Equal(Path.Combine(steam, "SteamApps", "gordon", "half-life 2", "hl2"), Module1.FileSystemGetProfileRoot(pFileSystem));
	}

	[Fact]
	public void TheWindowOpensWhereItWasLastClosed()
	{
		Rectangle bounds = new Rectangle(40, 30, 500, 400);
		viewer.Show();
		viewer.Bounds = bounds;

		Restart();
		viewer.Show();

		Assert.Equal(bounds, viewer.Bounds);
	}

	[Fact]
	public void OpenBrowsersFollowAProfileChange()
	{
		native.Game("half-life 2/hl2", "materials/wall.vmt");
		native.Game("counter-strike source/cstrike", "materials/crate.vmt");
		// All three browsers are opened before the profile changes, so each must follow the
		// change.
		Click("btnFileSystemBrowser_Click");
		Click("btnMaterialBrowser_Click");
		Click("btnModelBrowser_Click");

		Item("btnProfileMenu").DropDownItems[1].PerformClick();
		// The idle handler is called by hand, after the menu click, so the browsers are checked
		// once it has run.
		Click("CObjectViewer_OnApplicationIdle");

		foreach (string browser in new[] { "pFileSystemBrowser", "pMaterialBrowser", "pModelBrowser" })
			Assert.Equal("Counter-Strike: Source", ((TreeView)Native.Get(Native.Get(viewer, browser), "tvFiles")).Nodes[0].Text);
		// The path goes profile root, then materials, then the file that exists only in the second
		// profile.
		Assert.Equal("crate.vmt", ((TreeView)Native.Get(Native.Get(viewer, "pMaterialBrowser"), "tvFiles")).Nodes[0].Nodes[0].Nodes[0].Text);
	}

	[Fact]
	public void AFileThatCannotBeReadGivesAMessageAndChangesNothing()
	{
		string file = OpenGameFile("maps/d1_town.bsp");

		// Exactly one modal window, captioned "Open File", appears and is closed; the label and
		// the single recent entry stay as they were.
		Assert.Equal("Open File;", Native.Answer(() => Native.Call(viewer, "OpenFile", file + ".missing")));

		Assert.Equal(file, ((ToolStripStatusLabel)Native.Get(viewer, "lblFilename")).Text);
		Assert.Equal(1, Item("btnRecentFiles").DropDownItems.Count);
	}

	[Fact]
	public void DroppingAFileOnTheViewOpensIt()
	{
		string file = Path.Combine(native.Game("half-life 2/hl2", "models/crate.mdl"), "models", "crate.mdl");
		Load();
		DataObject data = new DataObject(DataFormats.FileDrop, new[] { file });
		DragEventArgs drag = new DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None);

		Native.Call(viewer, "picView_DragEnter", viewer, drag);
		Native.Call(viewer, "picView_DragDrop", viewer, drag);

		// DragEnter must answer Copy for a file drop, and DragDrop opens the dropped file.
		Assert.Equal(DragDropEffects.Copy, drag.Effect);
		Assert.Equal(file, ((ToolStripStatusLabel)Native.Get(viewer, "lblFilename")).Text);
	}
}
