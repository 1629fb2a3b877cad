using System;
using System.Collections;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Crafty.Configuration;
using Crafty.FileSystem;
using Crafty.Miscellaneous;

namespace Crafty
{
  /// <summary>
  /// A window with a tree of files that it builds again, when shown or activated or in the
  /// viewer's idle pass, whenever the active profile's folder has changed since it last built it.
  /// </summary>
  public abstract unsafe class CBrowser : Form
  {
    protected CFileSystem* pFileSystem;
    protected TreeView tvFiles;
    private string pShownRoot;

    internal CBrowser(string pTitle, CFileSystem* pFileSystem, bool bShowInTaskbar)
    {
      this.pFileSystem = pFileSystem;
      this.tvFiles = new TreeView();
      this.tvFiles.Dock = DockStyle.Fill;
      this.Controls.Add(this.tvFiles);
      this.ClientSize = new Size(320, 420);
      this.ShowInTaskbar = bShowInTaskbar;
      this.Text = pTitle;
    }

    protected string GetRoot()
    {
      return global::Module1.FileSystemGetProfileRoot(this.pFileSystem);
    }

    protected abstract TreeNode BuildTree();

    protected override void OnVisibleChanged(EventArgs e)
    {
      base.OnVisibleChanged(e);
      if (this.Visible)
        this.RefreshTree();
    }

    protected override void OnActivated(EventArgs e)
    {
      base.OnActivated(e);
      this.RefreshTree();
    }

    internal void RefreshTree()
    {
      if (this.GetRoot() == this.pShownRoot)
        return;
      this.pShownRoot = this.GetRoot();
      this.tvFiles.BeginUpdate();
      this.tvFiles.Nodes.Clear();
      TreeNode pRoot = this.BuildTree();
      this.tvFiles.Nodes.Add(pRoot);
      pRoot.Expand();
      this.tvFiles.EndUpdate();
    }

    /// <summary>
    /// Closing only hides the window, so the viewer can show it again.
    /// </summary>
    protected override void OnFormClosing(FormClosingEventArgs e)
    {
      base.OnFormClosing(e);
      if (e.CloseReason == CloseReason.UserClosing)
      {
        e.Cancel = true;
        this.Hide();
      }
    }
  }

  /// <summary>
  /// Lists every file of the active profile.
  /// </summary>
  public unsafe class CFileSystemBrowser : CBrowser
  {
    internal CFileSystemBrowser(CConfiguration* pConfiguration, CGameInfo* pGameInfo, CFileSystem* pFileSystem, bool bShowInTaskbar)
      : base("File System Browser", pFileSystem, bShowInTaskbar)
    {
    }

    protected override TreeNode BuildTree()
    {
      return this.BuildTree(new string[] { "*" });
    }

    /// <summary>
    /// The active profile's folder as a sorted tree of the files that match one of the patterns,
    /// folders first; folders with no such file are left out.
    /// </summary>
    internal TreeNode BuildTree(string[] pPatterns)
    {
      string pRoot = this.GetRoot();
      TreeNode pNode = new TreeNode(global::Module1.GetString(global::Module1.FileSystemGetProfile(this.pFileSystem)));
      pNode.Tag = pRoot;
      if (!Directory.Exists(pRoot))
        pNode.Nodes.Add("(folder not found: " + pRoot + ")");
      else
        CFileSystemBrowser.AddFolder(pNode, new DirectoryInfo(pRoot), pPatterns);
      CTreeNodeSorter.Sort(pNode, new CFileSystemBrowser.CFolderFirstComparer());
      return pNode;
    }

    private static bool AddFolder(TreeNode pNode, DirectoryInfo pFolder, string[] pPatterns)
    {
      foreach (DirectoryInfo pSubFolder in pFolder.GetDirectories())
      {
        TreeNode pSubNode = new TreeNode(pSubFolder.Name);
        pSubNode.Tag = pSubFolder.FullName;
        if (CFileSystemBrowser.AddFolder(pSubNode, pSubFolder, pPatterns))
          pNode.Nodes.Add(pSubNode);
      }
      foreach (string pPattern in pPatterns)
      {
        foreach (FileInfo pFile in pFolder.GetFiles(pPattern))
          pNode.Nodes.Add(pFile.Name);
      }
      return pNode.Nodes.Count != 0;
    }

    /// <summary>
    /// Folders (nodes with a Tag) before files, then by name ignoring case.
    /// </summary>
    private class CFolderFirstComparer : IComparer
    {
      public int Compare(object x, object y)
      {
        TreeNode pNode1 = (TreeNode) x;
        TreeNode pNode2 = (TreeNode) y;
        if (pNode1.Tag != null != (pNode2.Tag != null))
          return pNode1.Tag != null ? -1 : 1;
        return string.Compare(pNode1.Text, pNode2.Text, StringComparison.OrdinalIgnoreCase);
      }
    }
  }

  /// <summary>
  /// Lists the active profile's material files.
  /// </summary>
  public unsafe class CMaterialBrowser : CBrowser
  {
    private CFileSystemBrowser pFileSystemBrowser;

    internal CMaterialBrowser(CConfiguration* pConfiguration, CGameInfo* pGameInfo, CFileSystem* pFileSystem, CFileSystemBrowser pFileSystemBrowser, bool bShowInTaskbar)
      : base("Material Browser", pFileSystem, bShowInTaskbar)
    {
      this.pFileSystemBrowser = pFileSystemBrowser;
    }

    protected override TreeNode BuildTree()
    {
      return this.pFileSystemBrowser.BuildTree(new string[] { "*.vmt", "*.vtf" });
    }
  }

  /// <summary>
  /// Lists the active profile's model files.
  /// </summary>
  public unsafe class CModelBrowser : CBrowser
  {
    private CFileSystemBrowser pFileSystemBrowser;

    internal CModelBrowser(CConfiguration* pConfiguration, CGameInfo* pGameInfo, CFileSystem* pFileSystem, CFileSystemBrowser pFileSystemBrowser, bool bShowInTaskbar)
      : base("Model Browser", pFileSystem, bShowInTaskbar)
    {
      this.pFileSystemBrowser = pFileSystemBrowser;
    }

    protected override TreeNode BuildTree()
    {
      return this.pFileSystemBrowser.BuildTree(new string[] { "*.mdl" });
    }
  }
}
