using System;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using Crafty.Configuration;
using Crafty.Engine;
using Crafty.Types;

namespace Crafty
{
  public partial class CObjectViewer
  {
    /// <summary>
    /// The Render and View menus' on/off choices, each with the engine byte its handler writes
    /// and the name it is kept under in the configuration's "Render" group.
    /// </summary>
    private object[][] GetRenderChoices()
    {
      return new object[][] {
        new object[] { this.btnRenderSceneInfo, 96, "SceneInfo", new EventHandler(this.btnRenderSceneInfo_Click) },
        new object[] { this.btnWorldOverlay, 64, "WorldOverlay", new EventHandler(this.btnWorldOverlay_Click) },
        new object[] { this.btnModelOverlay, 65, "ModelOverlay", new EventHandler(this.btnModelOverlay_Click) },
        new object[] { this.btnCullingBackface, 74, "CullingBackface", new EventHandler(this.btnCullingBackface_Click) },
        new object[] { this.btnCullingFrustum, 75, "CullingFrustum", new EventHandler(this.btnCullingFrustum_Click) },
        new object[] { this.btnCullingOcclusion, 76, "CullingOcclusion", new EventHandler(this.btnCullingOcclusion_Click) },
        new object[] { this.btnCullingFreeze, 77, "CullingFreeze", new EventHandler(this.btnCullingFreeze_Click) },
        new object[] { this.btnRenderSky, 98, "Sky", new EventHandler(this.btnRenderSky_Click) },
        new object[] { this.btnRenderFog, 99, "Fog", new EventHandler(this.btnRenderFog_Click) },
        new object[] { this.bRenderModels, 100, "Models", new EventHandler(this.bRenderModels_Click) },
        new object[] { this.btnRenderLighting, 101, "Lighting", new EventHandler(this.btnRenderLighting_Click) },
        new object[] { this.btnRenderDynamicLighting, 102, "DynamicLighting", new EventHandler(this.btnRenderDynamicLighting_Click) },
        new object[] { this.btnDebugRenderSpecialMaterials, 103, "DebugSpecialMaterials", new EventHandler(this.btnDebugRenderSpecialMaterials_Click) },
        new object[] { this.btnDebugRenderLighting, 104, "DebugLighting", new EventHandler(this.btnDebugRenderLighting_Click) },
        new object[] { this.btnDebugRenderCollision, 105, "DebugCollision", new EventHandler(this.btnDebugRenderCollision_Click) }
      };
    }

    private ToolStripMenuItem[] WorldRenderModes
    {
      get { return new ToolStripMenuItem[] { this.btnWorldRenderModeTextured, this.btnWorldRenderModeSolid, this.btnWorldRenderModeXRay, this.btnWorldRenderModeWireframe, this.btnWorldRenderModePoint }; }
    }

    private ToolStripMenuItem[] ModelRenderModes
    {
      get { return new ToolStripMenuItem[] { this.btnModelRenderModeTextured, this.btnModelRenderModeSolid, this.btnModelRenderModeXRay, this.btnModelRenderModeWireframe, this.btnModelRenderModePoint }; }
    }

    /// <summary>
    /// Restores the menus' choices from the configuration, the engine's own state where none is
    /// saved, and hands them to the engine through the menus' handlers.
    /// </summary>
    private unsafe void CObjectViewer_Load(object sender, EventArgs e)
    {
      foreach (object[] pChoice in this.GetRenderChoices())
      {
        ToolStripMenuItem pItem = (ToolStripMenuItem) pChoice[0];
        this.pEngineMutex.WaitOne();
        int iEngineValue = *((byte*) this.pEngine + (int) pChoice[1]);
        this.pEngineMutex.ReleaseMutex();
        pItem.Checked = global::Module1.ConfigurationGetValue(this.pConfiguration, "Render", (string) pChoice[2], iEngineValue) != 0;
        ((EventHandler) pChoice[3])(pItem, EventArgs.Empty);
      }
      this.pEngineMutex.WaitOne();
      int iWorldRenderMode = *(int*) ((IntPtr) this.pEngine + 56);
      int iModelRenderMode = *(int*) ((IntPtr) this.pEngine + 60);
      this.pEngineMutex.ReleaseMutex();
      iWorldRenderMode = global::Module1.ConfigurationGetValue(this.pConfiguration, "Render", "WorldRenderMode", iWorldRenderMode);
      iModelRenderMode = global::Module1.ConfigurationGetValue(this.pConfiguration, "Render", "ModelRenderMode", iModelRenderMode);
      this.btnWorldRenderMode_Click(this.WorldRenderModes[Math.Max(0, Math.Min(4, iWorldRenderMode))], EventArgs.Empty);
      this.btnModelRenderMode_Click(this.ModelRenderModes[Math.Max(0, Math.Min(4, iModelRenderMode))], EventArgs.Empty);
      this.pRecentFiles.Open += new Action<string>(this.OpenFile);
    }

    /// <summary>
    /// Keeps the menus' choices in the configuration.
    /// </summary>
    private unsafe void SetConfiguration()
    {
      foreach (object[] pChoice in this.GetRenderChoices())
        global::Module1.ConfigurationSetValue(this.pConfiguration, "Render", (string) pChoice[2], ((ToolStripMenuItem) pChoice[0]).Checked ? 1 : 0);
      global::Module1.ConfigurationSetValue(this.pConfiguration, "Render", "WorldRenderMode", Array.FindIndex(this.WorldRenderModes, pItem => pItem.Checked));
      global::Module1.ConfigurationSetValue(this.pConfiguration, "Render", "ModelRenderMode", Array.FindIndex(this.ModelRenderModes, pItem => pItem.Checked));
    }

    /// <summary>
    /// Starts the engine on the view and the render loop, then opens the file named at start.
    /// </summary>
    private unsafe void CObjectViewer_Shown(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      global::Module1.StartEngine((CEngine*) this.pEngine, this.picView.Handle);
      this.pEngineMutex.ReleaseMutex();
      this.bRender = true;
      Application.Idle += new EventHandler(this.CObjectViewer_OnApplicationIdle);
      this.picView.Invalidate();
      if (this.pFileName != null)
        this.OpenFile(this.pFileName);
    }

    /// <summary>
    /// One pass of the render loop, while the engine is started and its loop runs; ExitRenderLoop
    /// clears byte 17 to stop it. The mutexes are taken in ExitRenderLoop's order. The shown
    /// browsers then follow a change of the profile or the Steam folder.
    /// </summary>
    private unsafe void CObjectViewer_OnApplicationIdle(object sender, EventArgs e)
    {
      this.pRenderLoopMutex.WaitOne();
      this.pEngineMutex.WaitOne();
      CEngine* pEngine = (CEngine*) this.pEngine;
      if ((int) *((byte*) pEngine + 16) != 0 && (int) *((byte*) pEngine + 17) != 0)
        global::Module1.RenderEngine(pEngine);
      this.pEngineMutex.ReleaseMutex();
      this.pRenderLoopMutex.ReleaseMutex();
      foreach (CBrowser pBrowser in new CBrowser[] { this.pFileSystemBrowser, this.pMaterialBrowser, this.pModelBrowser })
      {
        if (pBrowser.Visible)
          pBrowser.RefreshTree();
      }
    }

    /// <summary>
    /// Hands the file to the engine. On success the status bar shows it, Export and Add Overlay
    /// are enabled and Recent Files lists it; a file the engine cannot read changes nothing.
    /// </summary>
    private unsafe void OpenFile(string pFile)
    {
      CString pFileName;
      global::Module1.ConstructString(&pFileName, pFile);
      this.pEngineMutex.WaitOne();
      byte bOpened = global::Module1.OpenEngineFile(this.pEngine, &pFileName);
      this.pEngineMutex.ReleaseMutex();
      global::Module1.DestroyString(&pFileName);
      if (bOpened == 0)
      {
        MessageBox.Show("The file \"" + pFile + "\" could not be opened.", "Open File", MessageBoxButtons.OK, MessageBoxIcon.Error);
        return;
      }
      this.lblFilename.Text = pFile;
      this.btnExport.Enabled = true;
      this.btnOpenOverlay.Enabled = true;
      this.pRecentFiles.Add(pFile);
      this.picView.Invalidate();
    }

    private void btnOpen_Click(object sender, EventArgs e)
    {
      if (this.dlgOpenFile.ShowDialog() != DialogResult.OK)
        return;
      this.OpenFile(this.dlgOpenFile.FileName);
    }

    private unsafe void btnExport_Click(object sender, EventArgs e)
    {
      this.dlgExportFile.FileName = Path.GetFileName(this.lblFilename.Text);
      if (this.dlgExportFile.ShowDialog() != DialogResult.OK)
        return;
      CString pFileName;
      global::Module1.ConstructString(&pFileName, this.dlgExportFile.FileName);
      this.pEngineMutex.WaitOne();
      byte bExported = global::Module1.ExportEngineFile(this.pEngine, &pFileName);
      this.pEngineMutex.ReleaseMutex();
      global::Module1.DestroyString(&pFileName);
      if (bExported == 0)
      {
        MessageBox.Show("The file \"" + this.dlgExportFile.FileName + "\" could not be written.", "Export File", MessageBoxButtons.OK, MessageBoxIcon.Error);
      }
    }

    private unsafe void btnOpenOverlay_Click(object sender, EventArgs e)
    {
      if (this.dlgOpenOverlay.ShowDialog() != DialogResult.OK)
        return;
      CString pFileName;
      global::Module1.ConstructString(&pFileName, this.dlgOpenOverlay.FileName);
      this.pEngineMutex.WaitOne();
      byte bOpened = global::Module1.OpenOverlay(this.pEngine, &pFileName);
      this.pEngineMutex.ReleaseMutex();
      global::Module1.DestroyString(&pFileName);
      if (bOpened == 0)
      {
        MessageBox.Show("The overlay \"" + this.dlgOpenOverlay.FileName + "\" could not be opened.", "Open Overlay", MessageBoxButtons.OK, MessageBoxIcon.Error);
        return;
      }
      this.btnCloseOverlay.Enabled = true;
      this.picView.Invalidate();
    }

    private unsafe void btnResetCamera_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      global::Module1.ResetEngineCamera(this.pEngine);
      this.pEngineMutex.ReleaseMutex();
      this.picView.Invalidate();
    }

    private void picView_DragEnter(object sender, DragEventArgs e)
    {
      e.Effect = e.Data.GetDataPresent(DataFormats.FileDrop) ? DragDropEffects.Copy : DragDropEffects.None;
    }

    private void picView_DragDrop(object sender, DragEventArgs e)
    {
      string[] pFiles = (string[]) e.Data.GetData(DataFormats.FileDrop);
      if (pFiles != null && pFiles.Length != 0)
        this.OpenFile(pFiles[0]);
    }

    /// <summary>
    /// Byte 18 tells the engine whether the view has the keyboard and mouse. Like Paint and
    /// Resize, nothing reaches the engine outside the render loop.
    /// </summary>
    private unsafe void picView_GotFocus(object sender, EventArgs e)
    {
      if (!this.bRender)
        return;
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 18) = (sbyte) 1;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void picView_LostFocus(object sender, EventArgs e)
    {
      if (!this.bRender)
        return;
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 18) = (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    /// <summary>
    /// Stops the render loop, closes the browsers and dialogs, unhooks the profiles, then destroys
    /// the engine and the file system. A second call finds nothing left to do.
    /// </summary>
    private unsafe void DestroyViewer()
    {
      this.ExitRenderLoop();
      this.pFileSystemBrowser.Dispose();
      this.pMaterialBrowser.Dispose();
      this.pModelBrowser.Dispose();
      this.pObjectViewerOptions.Dispose();
      this.pAboutCrafty.Dispose();
      if (this.pEngine != null)
      {
        this.pProfiles.Dispose();
        this.pEngineMutex.WaitOne();
        global::Module1.DestroyEngine(this.pEngine, 1U);
        this.pEngine = (COVEngine*) null;
        this.pEngineMutex.ReleaseMutex();
        global::Module1.DestroyFileSystem(this.pFileSystem, 1U);
        this.pFileSystem = (Crafty.FileSystem.CFileSystem*) null;
      }
    }
  }
}
