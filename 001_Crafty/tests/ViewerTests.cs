using System;
using System.IO;
using System.Windows.Forms;
using Crafty;
using Xunit;

public unsafe class ViewerTests : IDisposable
{
	readonly Native native = new Native();
	readonly CObjectViewer viewer;

	public ViewerTests()
	{
		viewer = new CObjectViewer(native.pConfiguration, native.pGameInfo, null);
	}

	public void Dispose()
	{
		viewer.Dispose();
		native.Dispose();
	}

	ToolStripMenuItem Item(string name) => (ToolStripMenuItem)Native.Get(viewer, name);

	byte* Engine => (byte*)Native.Pointer(viewer, "pEngine");

	void Load() => Native.Call(viewer, "CObjectViewer_Load", viewer, EventArgs.Empty);

	[Fact]
	public void RenderChoicesReachTheEngineAndComeBackFromTheConfiguration()
	{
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

		Item("btnCullingFreeze").Checked = true;
		Native.Call(viewer, "btnCullingFreeze_Click", Item("btnCullingFreeze"), EventArgs.Empty);
		Native.Call(viewer, "btnModelRenderMode_Click", Item("btnModelRenderModePoint"), EventArgs.Empty);
		Assert.Equal(1, Engine[77]);
		Assert.Equal(4, *(int*)(Engine + 60));

		Native.Call(viewer, "SetConfiguration");
		Assert.Equal(1, Module1.ConfigurationGetValue(native.pConfiguration, "Render", "CullingFreeze", 0));
		Assert.Equal(4, Module1.ConfigurationGetValue(native.pConfiguration, "Render", "ModelRenderMode", 0));
		Assert.Equal(3, Module1.ConfigurationGetValue(native.pConfiguration, "Render", "WorldRenderMode", 0));
		Assert.Equal(0, Module1.ConfigurationGetValue(native.pConfiguration, "Render", "Sky", 1));
	}

	[Fact]
	public void OpeningAFileShowsItEnablesExportAndOverlayAndListsItInRecentFiles()
	{
		string file = Path.Combine(native.Game("half-life 2/hl2", "maps/d1_town.bsp"), "maps", "d1_town.bsp");
		Load();

		Native.Call(viewer, "OpenFile", file);

		Assert.Equal(file, ((ToolStripStatusLabel)Native.Get(viewer, "lblFilename")).Text);
		Assert.True(Item("btnExport").Enabled);
		Assert.True(Item("btnOpenOverlay").Enabled);
		Assert.True(Item("btnRecentFiles").Available);
		Assert.Equal(file, Item("btnRecentFiles").DropDownItems[0].ToolTipText);
		Assert.Equal(file, Module1.ConfigurationGetValue(native.pConfiguration, "RecentFiles", "File0", ""));
	}

	[Fact]
	public void AFileThatCannotBeReadGivesAMessageAndChangesNothing()
	{
		string file = Path.Combine(native.Game("half-life 2/hl2", "maps/d1_town.bsp"), "maps", "d1_town.bsp");
		Load();
		Native.Call(viewer, "OpenFile", file);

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

		Assert.Equal(DragDropEffects.Copy, drag.Effect);
		Assert.Equal(file, ((ToolStripStatusLabel)Native.Get(viewer, "lblFilename")).Text);
	}
}
