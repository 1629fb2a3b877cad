/*
 * Tests the profile menu, the native handler list and the file-system browser against a
 * CFileSystem built over the throw-away folder and two-profile game info from Native. The
 * constructor points that file system at the folder and user, and Dispose destroys it before the
 * Native objects it was built on. Private members are reached by reflection through Native.Call.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Crafty;
using Crafty.Collections;
using Crafty.Events;
using Crafty.FileSystem;
using Crafty.Miscellaneous;
using Crafty.Types;
using Xunit;

public unsafe class ProfileTests : IDisposable
{
	readonly Native native = new Native();
	/// <summary>
	/// Native memory owned by this fixture; it is allocated in the constructor and freed in
	/// Dispose.
	/// </summary>
	readonly CFileSystem* pFileSystem;

	public ProfileTests()
	{
		// 164 matches the explicit Size given to CFileSystem, so every field offset, including
		// OnProfileChanged at byte 148, falls inside the block.
		pFileSystem = Module1.ConstructFileSystem((CFileSystem*)Module1.@new(164), native.pGameInfo);
		// One CString carries both settings: it is constructed with the folder, reassigned to the
		// user name, and destroyed once after both calls.
		CString steam;
		Module1.ConstructString(&steam, native.Folder);
		Module1.SetSteamDirectory(pFileSystem, &steam);
		Module1.AssignString(&steam, "gordon");
		Module1.SetSteamUserName(pFileSystem, &steam);
		Module1.DestroyString(&steam);
	}

	public void Dispose()
	{
		// The file system goes first because it was constructed on native.pGameInfo, which
		// native.Dispose destructs.
		Module1.DestroyFileSystem(pFileSystem, 1);
		native.Dispose();
	}

	[Fact]
	public void ChoosingAProfileMovesTheLabelAndTheCheckAndDisposeUnhooksIt()
	{
		ToolStripStatusLabel label = new ToolStripStatusLabel();
		ToolStripMenuItem menu = new ToolStripMenuItem();
		// Before any click, the label and the check are on the first profile in GameInfo.txt
		// order.
		using (CProfiles profiles = new CProfiles(label, menu, native.pGameInfo, pFileSystem))
		{
			Assert.Equal("Half-Life 2", label.Text);
			Assert.True(((ToolStripMenuItem)menu.DropDownItems[0]).Checked);

			// The handler is called directly, with the second menu item as sender.
			Native.Call(profiles, "OnProfileClick", menu.DropDownItems[1], EventArgs.Empty);

			Assert.Equal("Counter-Strike: Source", label.Text);
			Assert.False(((ToolStripMenuItem)menu.DropDownItems[0]).Checked);
			Assert.True(((ToolStripMenuItem)menu.DropDownItems[1]).Checked);
			// The root joins the Steam folder, SteamApps, the user name and the profile's folder
			// as written in GameInfo.txt.
			Assert.Equal(Path.Combine(native.Folder, "SteamApps", "gordon", "counter-strike source", "cstrike"), Module1.FileSystemGetProfileRoot(pFileSystem));
			// While CProfiles lives, exactly one handler is hooked; after its Dispose the count
			// drops back to zero.
			Assert.Equal(1, pFileSystem->OnProfileChanged.iCount);
		}
		Assert.Equal(0, pFileSystem->OnProfileChanged.iCount);
	}

	[Fact]
	public void UpdateCheckedSearchesSubmenusAndMatchesIgnoringCase()
	{
		ToolStripMenuItem menu = new ToolStripMenuItem();
		using (CProfiles profiles = new CProfiles(new ToolStripStatusLabel(), menu, native.pGameInfo, pFileSystem))
		{
			ToolStripMenuItem sub = new ToolStripMenuItem("Mods");
			ToolStripMenuItem mod = new ToolStripMenuItem("Mod") { Tag = "My Mod" };
			sub.DropDownItems.Add(mod);
			menu.DropDownItems.Add(sub);

			// The Tag "My Mod" matches "MY MOD" one level down, while the submenu holding it stays
			// unchecked.
			Native.Call(profiles, "UpdateChecked", menu, "MY MOD");

			Assert.True(mod.Checked);
			Assert.False(((ToolStripMenuItem)menu.DropDownItems[0]).Checked);
			Assert.False(sub.Checked);
		}
	}

	[Fact]
	public void HandlersAreAddedInOrderAndRemovedFromAnyPlace()
	{
		// A default CList is empty: pFirst is null and iCount is zero.
		CList list = default(CList);
		CEvent first = default(CEvent), second = default(CEvent), third = default(CEvent), other = default(CEvent);
		Globals.list_add(&list, &first);
		Globals.list_add(&list, &second);
		Globals.list_add(&list, &third);

		// Removing the middle handler links first straight to third.
		Globals.list_remove(&list, &second);
		Assert.True(list.pFirst == &first && first.pNext == &third && third.pNext == null);
		// A handler that is not in the list changes nothing, so the count stays at 2.
		Globals.list_remove(&list, &other);
		Assert.Equal(2, list.iCount);
		Globals.list_remove(&list, &first);
		Assert.True(list.pFirst == &third);
		Globals.list_remove(&list, &third);
		Assert.True(list.pFirst == null);
		Assert.Equal(0, list.iCount);
	}

	[Fact]
	public void TheFileSystemBrowserListsTheProfilesFilesFoldersFirstInNameOrder()
	{
		// The files go under the first profile's folder, which is the active profile.
		native.Game("half-life 2/hl2", "maps/d1_town.bsp", "Zebra.txt", "materials/walls/brick.vmt", "materials/a.vmt", "apple.txt");
		using (CFileSystemBrowser browser = new CFileSystemBrowser(native.pConfiguration, native.pGameInfo, pFileSystem, false))
		{
			TreeNode all = browser.BuildTree(new[] { "*" });
			TreeNode materials = browser.BuildTree(new[] { "*.vmt" });

			Assert.Equal("Half-Life 2", all.Text);
			// apple.txt sorts before Zebra.txt, so file names are not compared by ordinal case, in
			// which "Z" would come first.
			Assert.Equal(new[] { "maps", "materials", "apple.txt", "Zebra.txt" }, Names(all));
			Assert.Equal(new[] { "walls", "a.vmt" }, Names(all.Nodes[1]));
			// With "*.vmt", maps holds no match and is left out, leaving only materials.
			Assert.Equal(new[] { "materials" }, Names(materials));
		}
	}

	static string[] Names(TreeNode node)
	{
		string[] names = new string[node.Nodes.Count];
		for (int i = 0; i < names.Length; i++)
			names[i] = node.Nodes[i].Text;
		return names;
	}
}
