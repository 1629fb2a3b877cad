/*
 * Keeps a status label and a profile menu in step with the file system's current profile. The
 * constructor adds one menu item per game entry, each tagged with its name, and clicking an item
 * asks the file system to switch profile. A native event node wrapping a managed delegate goes
 * into a list inside the file system, so later profile changes call back to refresh the label and
 * check marks. Dispose takes that node out of the list again.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using Crafty.Collections;
using Crafty.Configuration;
using Crafty.Events;
using Crafty.FileSystem;
using Crafty.Types;
namespace Crafty.Miscellaneous {
internal unsafe class CProfiles:IDisposable {

	/// <summary>
	/// A sequential class whose single field is marshalled as a function pointer, so StructureToPtr
	/// writes the delegate's native-callable pointer at offset zero of the CEvent block.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	private class SFileSystemProfileEventHandler
	{
		[MarshalAs(UnmanagedType.FunctionPtr)]
		public FileSystemProfileEventHandler pFileSystemProfileEventHandler;
		public SFileSystemProfileEventHandler(FileSystemProfileEventHandler pFileSystemProfileEventHandler){this.pFileSystemProfileEventHandler=pFileSystemProfileEventHandler;}
	}
	private CGameInfo *pGameInfo;
	private CFileSystem *pFileSystem;
	private ToolStripStatusLabel pProfileLabel;
	private ToolStripMenuItem pProfileMenu;
	/// <summary>
	/// Kept in a field so the delegate stays reachable, and is not collected, while native code
	/// holds its pointer.
	/// </summary>
	private SFileSystemProfileEventHandler pOnProfileChangedWrapper;
	private CEvent *pOnProfileChanged;
	private void RemoveProfileChangedHandler(){Globals.list_remove((CList *)((byte *)pFileSystem+148),pOnProfileChanged);}
	private delegate void FileSystemProfileEventHandler(CFileSystemProfileEventArgs *p0);
	/// <summary>
	/// Lists the game info's profiles under the menu, each item tagged with its profile name, and
	/// hooks OnProfileChanged into the file system's profile-changed list.
	/// </summary>
	public CProfiles(ToolStripStatusLabel pProfileLabel,ToolStripMenuItem pProfileMenu,CGameInfo *pGameInfo,CFileSystem *pFileSystem){this.pProfileLabel=pProfileLabel;
	this.pProfileMenu=pProfileMenu;
	this.pGameInfo=pGameInfo;
	this.pFileSystem=pFileSystem;
	int i=0;
	while(i<pGameInfo->iGameCount){string pProfile=global::Module1.GetString(&pGameInfo->pGames[i].Name);
	ToolStripMenuItem pMenuItem=new ToolStripMenuItem(pProfile);
	pMenuItem.Tag=pProfile;
	pMenuItem.Click+=new EventHandler(OnProfileClick);
	pProfileMenu.DropDownItems.Add(pMenuItem);
	i++;}
	pOnProfileChangedWrapper=new SFileSystemProfileEventHandler(new FileSystemProfileEventHandler(OnProfileChanged));
	pOnProfileChanged=(CEvent *)global::Module1.@new((uint)sizeof(CEvent));
	Marshal.StructureToPtr(pOnProfileChangedWrapper,(IntPtr)pOnProfileChanged,false);
	// Dispose and RemoveProfileChangedHandler remove this same node from the list at byte offset
	// 148.
	Globals.list_add((CList *)((byte *)pFileSystem+148),pOnProfileChanged);
	// Shows the profile that is current at construction, so the label and checks are right before
	// any change event arrives.
	ShowProfile(global::Module1.GetString(global::Module1.FileSystemGetProfile(pFileSystem)));}
	private void OnProfileClick(object sender,EventArgs e){CString pProfile;
	// The Tag carries the profile name, which is copied into a native string that is destroyed
	// once the set call returns.
	global::Module1.ConstructString(&pProfile,(string)((ToolStripMenuItem)sender).Tag);
	global::Module1.FileSystemSetProfile(pFileSystem,&pProfile);
	global::Module1.DestroyString(&pProfile);}
	private void OnProfileChanged(CFileSystemProfileEventArgs *p0){ShowProfile(global::Module1.GetString(p0->pProfile));}
	private void ShowProfile(string pProfile){pProfileLabel.Text=pProfile;
	UpdateChecked(pProfileMenu,pProfile);}
	/// <summary>
	/// An item with a null Tag counts as a submenu and its children are visited recursively, while
	/// an item with a Tag is a leaf.
	/// </summary>
	private void UpdateChecked(ToolStripMenuItem pMenuItem,string pProfile){if(pMenuItem.Tag==null){int i=0;
	if(i<pMenuItem.DropDownItems.Count){
	do{UpdateChecked((ToolStripMenuItem)pMenuItem.DropDownItems[i],pProfile);
	i++;}while(i<pMenuItem.DropDownItems.Count);}}
	else{pMenuItem.Checked=string.Compare((string)pMenuItem.Tag,pProfile,true)==0;}}
	
	protected virtual void Dispose([MarshalAs(UnmanagedType.U1)] bool disposing){if(disposing){Globals.list_remove((CList *)((byte *)pFileSystem+148),pOnProfileChanged);}}
	public void Dispose(){Dispose(true);System.GC.SuppressFinalize(this);}
}
}
