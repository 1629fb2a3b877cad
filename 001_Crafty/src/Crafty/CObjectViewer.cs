/*
 * Hosts an object viewer window whose menus and toolbar drive a native engine through raw
 * pointers. The constructor allocates and constructs a file system and an engine in unmanaged
 * memory, then builds browser, options, profile and recent-file helpers around them. Most menu
 * toggles take pEngineMutex, write a byte or int into the engine object at a fixed offset, and
 * release the mutex. Paint and Resize forward to the engine only while bRender is set. Closing the
 * form shuts the browsers, calls SetConfiguration and stops the render loop, and Dispose runs
 * DestroyViewer before the base form is disposed.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using Crafty.Configuration;
using Crafty.Engine;
using Crafty.FileSystem;
using Crafty.Miscellaneous;
using Microsoft.VisualC;

namespace Crafty
{
  public partial class CObjectViewer : Form
  {
    private ToolStripSeparator btnRenderSpace4;
    private ToolStripMenuItem btnDebug;
    private ToolStripMenuItem btnDebugRenderLighting;
    private ToolStripMenuItem btnDebugRenderSpecialMaterials;
    private ToolStripMenuItem btnRenderFog;
    private ToolStripMenuItem btnDebugRenderCollision;
    private ToolStripMenuItem btnRenderDynamicLighting;
    private ToolStripMenuItem btnOverlayMenu;
    private ToolStripMenuItem btnOpenOverlay;
    private ToolStripMenuItem btnCloseOverlay;
    private OpenFileDialog dlgOpenOverlay;
    private ToolStripSeparator btnRenderWorldSpace1;
    private ToolStripMenuItem btnWorldOverlay;
    private ToolStripSeparator btnRenderModelsSpace1;
    private ToolStripMenuItem btnModelOverlay;
    private ToolStripMenuItem btnWorldRenderModeXRay;
    private ToolStripMenuItem btnModelRenderModeXRay;
    private ToolStripStatusLabel lblProfile;
    private ToolStripSeparator btnCullingSpace1;
    private ToolStripMenuItem btnCullingFreeze;
    private ToolStripSeparator btnFileSpace1;
    private ToolStripMenuItem btnExport;
    private SaveFileDialog dlgExportFile;
    private ToolStripMenuItem btnProfileMenu;
    private ToolStripSeparator btnRenderSpace3;
    private ToolStripMenuItem btnRenderLighting;
    private ToolStripMenuItem btnRecentFiles;
    private ToolStripMenuItem btnRenderSceneInfo;
    private ToolStripMenuItem btnModelBrowser;
    private ToolStripSeparator btnToolSpace1;
    private ToolStripButton btnToolOptions;
    private ToolStripMenuItem btnSetup;
    private ToolStripMenuItem btnOptions;
    private ToolStripSeparator btnRenderSpace2;
    private ToolStripMenuItem btnCulling;
    private ToolStripMenuItem btnCullingOcclusion;
    private ToolStripMenuItem btnCullingFrustum;
    private ToolStripMenuItem btnCullingBackface;
    private ToolStripMenuItem btnWorldRenderMode;
    private ToolStripMenuItem btnWorldRenderModeTextured;
    private ToolStripMenuItem btnWorldRenderModeSolid;
    private ToolStripMenuItem btnWorldRenderModeWireframe;
    private ToolStripMenuItem btnWorldRenderModePoint;
    private ToolStripMenuItem btnModelRenderMode;
    private ToolStripMenuItem btnModelRenderModeTextured;
    private ToolStripMenuItem btnModelRenderModeSolid;
    private ToolStripMenuItem btnModelRenderModeWireframe;
    private ToolStripMenuItem btnModelRenderModePoint;
    private ToolStripMenuItem bRenderModels;
    private ToolStripMenuItem btnRenderSky;
    private ToolStripSeparator btnViewSpace1;
    private ToolStripMenuItem btnResetCamera;
    private ToolStripStatusLabel lblFilename;
    private ToolStripSeparator btnRenderSpace1;
    private ToolStripMenuItem btnMaterialBrowser;
    /// <summary>
    /// Volatile so a change made on one thread is seen by the others. The constructor starts it
    /// false and ExitRenderLoop clears it, and Paint, Resize and ExitRenderLoop leave the engine
    /// alone while it is false.
    /// </summary>
    private volatile bool bRender;
    /// <summary>
    /// Native objects reached by pointer. The configuration and game info come from the caller,
    /// while the file system and engine are allocated and constructed in this form's constructor.
    /// </summary>
    private unsafe CConfiguration* pConfiguration;
    private unsafe CGameInfo* pGameInfo;
    private unsafe CFileSystem* pFileSystem;
    private unsafe COVEngine* pEngine;
    private CFileSystemBrowser pFileSystemBrowser;
    private CMaterialBrowser pMaterialBrowser;
    private CModelBrowser pModelBrowser;
    private CObjectViewerOptions pObjectViewerOptions;
    private CAboutCrafty pAboutCrafty;
    private CFormConfigurationManager pFormConfigurationManager;
    private CProfiles pProfiles;
    private CRecentFiles pRecentFiles;
    /// <summary>
    /// Serialises access to the engine object: paint, resize, each flag write from a menu handler,
    /// overlay removal and the modal Options and About dialogs all run while holding it.
    /// </summary>
    private Mutex pEngineMutex;
    /// <summary>
    /// ExitRenderLoop takes this before pEngineMutex, so that call waits for any current holder to
    /// release it.
    /// </summary>
    private Mutex pRenderLoopMutex;
    private ToolStrip toolMain;
    private ToolStripButton btnToolOpen;
    private MenuStrip mnuMain;
    private ToolStripMenuItem btnFileMenu;
    private ToolStripMenuItem btnOpen;
    private ToolStripSeparator btnFileSpace2;
    private ToolStripMenuItem btnExit;
    private ToolStripMenuItem btnViewMenu;
    private ToolStripMenuItem btnFileSystemBrowser;
    private ToolStripMenuItem btnRenderMenu;
    private ToolStripMenuItem btnHelpMenu;
    private ToolStripMenuItem btnConsole;
    private ToolStripMenuItem btnAbout;
    private StatusStrip barMain;
    private OpenFileDialog dlgOpenFile;
    private Panel pnlMain;
    private Panel pnlView;
    private PictureBox picView;
    /// <summary>
    /// Copied from the constructor argument as the last step before construction is marked
    /// complete.
    /// </summary>
    private string pFileName;
    private Container components;

    public unsafe CObjectViewer(
      CConfiguration* pConfiguration,
      CGameInfo* pGameInfo,
      string pFileName)
    {
      // Stays false until every step below has succeeded. If any step throws, the finally block
      // disposes the base form and the exception still propagates to the caller.
      bool bConstructed = false;
      try
      {
        this.InitializeComponent();
        // Lets picView accept drag and drop, which the DragEnter and DragDrop handlers wired in
        // InitializeComponent receive.
        this.picView.AllowDrop = true;
        this.bRender = false;
        this.pConfiguration = pConfiguration;
        this.pGameInfo = pGameInfo;
        // Raw memory for the file system comes from Module1.@new and is constructed in place. A
        // null allocation leaves pFileSystem null without calling ConstructFileSystem.
        CFileSystem* pFileSystemMemory = (CFileSystem*) global::Module1.@new(164U);
        bool fileSystemInPlace = false;
        try
        {
          this.pFileSystem = pFileSystemMemory == null ? null : global::Module1.ConstructFileSystem(pFileSystemMemory, this.pGameInfo);
          fileSystemInPlace = true;
        }
        finally
        {
          // fileSystemInPlace is set only after ConstructFileSystem returns, so the block is freed
          // here only when construction threw. After success the block is held through
          // pFileSystem.
          if (!fileSystemInPlace)
            global::Module1.delete(pFileSystemMemory);
        }
        // The engine follows the same allocate-then-construct pattern and receives pFileSystem, so
        // it has to be built after the file system.
        COVEngine* pEngineMemory = (COVEngine*) global::Module1.@new(200U);
        bool inPlace = false;
        try
        {
          this.pEngine = pEngineMemory == null ? null : global::Module1.ConstructEngine(pEngineMemory, this.pFileSystem);
          inPlace = true;
        }
        finally
        {
          // Frees the engine block only if ConstructEngine threw before inPlace was set.
          if (!inPlace)
            global::Module1.delete(pEngineMemory);
        }
        // Every browser shares the file system. The material and model browsers also receive the
        // file-system browser, so that browser is created first.
        this.pFileSystemBrowser = new CFileSystemBrowser(this.pConfiguration, this.pGameInfo, this.pFileSystem, false);
        this.pMaterialBrowser = new CMaterialBrowser(this.pConfiguration, this.pGameInfo, this.pFileSystem, this.pFileSystemBrowser, false);
        this.pModelBrowser = new CModelBrowser(this.pConfiguration, this.pGameInfo, this.pFileSystem, this.pFileSystemBrowser, false);
        // The options dialog receives both the file system and the engine pointer that the menu
        // handlers write into.
        this.pObjectViewerOptions = new CObjectViewerOptions(this.pFileSystem, this.pEngine);
        this.pAboutCrafty = new CAboutCrafty();
        this.pFormConfigurationManager = new CFormConfigurationManager(this);
        // CProfiles is handed the status-bar label and the Setup > Profiles menu item.
        // CRecentFiles gets the Recent Files item, which InitializeComponent leaves hidden.
        this.pProfiles = new CProfiles(this.lblProfile, this.btnProfileMenu, this.pGameInfo, this.pFileSystem);
        this.pRecentFiles = new CRecentFiles(this.btnRecentFiles);
        // Both mutexes are created unowned.
        this.pEngineMutex = new Mutex();
        this.pRenderLoopMutex = new Mutex();
        this.pFileName = pFileName;
        bConstructed = true;
      }
      finally
      {
        if (!bConstructed)
          base.Dispose(true);
      }
    }

    /// <summary>
    /// Builds the designer layout, placing picView to fill pnlView with the menu and toolbar above
    /// and the status bar below, and wires every event. Some items share handlers: the toolbar Open
    /// and File &gt; Open both use btnOpen_Click, both Options entries use btnOptions_Click, and
    /// each world or model mode item uses its submenu's handler. Export, Add Overlay and Remove
    /// Overlay start disabled and Recent Files starts hidden. The toggles use CheckOnClick, so
    /// Checked flips before Click runs.
    /// </summary>
    private void InitializeComponent()
    {
      ComponentResourceManager resources = new ComponentResourceManager(typeof (CObjectViewer));
      ToolStripItem[] toolStripItemArray1 = new ToolStripItem[3];
      this.pnlMain = new Panel();
      this.pnlView = new Panel();
      this.picView = new PictureBox();
      this.toolMain = new ToolStrip();
      this.btnToolOpen = new ToolStripButton();
      this.btnToolSpace1 = new ToolStripSeparator();
      this.btnToolOptions = new ToolStripButton();
      this.mnuMain = new MenuStrip();
      this.btnFileMenu = new ToolStripMenuItem();
      this.btnOpen = new ToolStripMenuItem();
      this.btnRecentFiles = new ToolStripMenuItem();
      this.btnFileSpace1 = new ToolStripSeparator();
      this.btnExport = new ToolStripMenuItem();
      this.btnOverlayMenu = new ToolStripMenuItem();
      this.btnOpenOverlay = new ToolStripMenuItem();
      this.btnCloseOverlay = new ToolStripMenuItem();
      this.btnFileSpace2 = new ToolStripSeparator();
      this.btnExit = new ToolStripMenuItem();
      this.btnViewMenu = new ToolStripMenuItem();
      this.btnFileSystemBrowser = new ToolStripMenuItem();
      this.btnMaterialBrowser = new ToolStripMenuItem();
      this.btnModelBrowser = new ToolStripMenuItem();
      this.btnViewSpace1 = new ToolStripSeparator();
      this.btnResetCamera = new ToolStripMenuItem();
      this.btnRenderSceneInfo = new ToolStripMenuItem();
      this.btnRenderMenu = new ToolStripMenuItem();
      this.btnWorldRenderMode = new ToolStripMenuItem();
      this.btnWorldRenderModeTextured = new ToolStripMenuItem();
      this.btnWorldRenderModeSolid = new ToolStripMenuItem();
      this.btnWorldRenderModeXRay = new ToolStripMenuItem();
      this.btnWorldRenderModeWireframe = new ToolStripMenuItem();
      this.btnWorldRenderModePoint = new ToolStripMenuItem();
      this.btnRenderWorldSpace1 = new ToolStripSeparator();
      this.btnWorldOverlay = new ToolStripMenuItem();
      this.btnModelRenderMode = new ToolStripMenuItem();
      this.btnModelRenderModeTextured = new ToolStripMenuItem();
      this.btnModelRenderModeSolid = new ToolStripMenuItem();
      this.btnModelRenderModeXRay = new ToolStripMenuItem();
      this.btnModelRenderModeWireframe = new ToolStripMenuItem();
      this.btnModelRenderModePoint = new ToolStripMenuItem();
      this.btnRenderModelsSpace1 = new ToolStripSeparator();
      this.btnModelOverlay = new ToolStripMenuItem();
      this.btnRenderSpace1 = new ToolStripSeparator();
      this.btnCulling = new ToolStripMenuItem();
      this.btnCullingOcclusion = new ToolStripMenuItem();
      this.btnCullingFrustum = new ToolStripMenuItem();
      this.btnCullingBackface = new ToolStripMenuItem();
      this.btnCullingSpace1 = new ToolStripSeparator();
      this.btnCullingFreeze = new ToolStripMenuItem();
      this.btnRenderSpace2 = new ToolStripSeparator();
      this.btnRenderSky = new ToolStripMenuItem();
      this.btnRenderFog = new ToolStripMenuItem();
      this.bRenderModels = new ToolStripMenuItem();
      this.btnRenderSpace3 = new ToolStripSeparator();
      this.btnRenderLighting = new ToolStripMenuItem();
      this.btnRenderDynamicLighting = new ToolStripMenuItem();
      this.btnRenderSpace4 = new ToolStripSeparator();
      this.btnDebug = new ToolStripMenuItem();
      this.btnDebugRenderSpecialMaterials = new ToolStripMenuItem();
      this.btnDebugRenderLighting = new ToolStripMenuItem();
      this.btnDebugRenderCollision = new ToolStripMenuItem();
      this.btnSetup = new ToolStripMenuItem();
      this.btnProfileMenu = new ToolStripMenuItem();
      this.btnOptions = new ToolStripMenuItem();
      this.btnHelpMenu = new ToolStripMenuItem();
      this.btnConsole = new ToolStripMenuItem();
      this.btnAbout = new ToolStripMenuItem();
      this.barMain = new StatusStrip();
      this.lblFilename = new ToolStripStatusLabel();
      this.lblProfile = new ToolStripStatusLabel();
      this.dlgOpenFile = new OpenFileDialog();
      this.dlgExportFile = new SaveFileDialog();
      this.dlgOpenOverlay = new OpenFileDialog();
      this.pnlMain.SuspendLayout();
      this.pnlView.SuspendLayout();
      ((ISupportInitialize) this.picView).BeginInit();
      this.toolMain.SuspendLayout();
      this.mnuMain.SuspendLayout();
      this.barMain.SuspendLayout();
      this.SuspendLayout();
      this.pnlMain.Controls.Add(this.pnlView);
      this.pnlMain.Dock = DockStyle.Fill;
      this.pnlMain.Location = new Point(0, 0);
      this.pnlMain.Name = nameof (pnlMain);
      this.pnlMain.Size = new Size(592, 465);
      this.pnlMain.TabIndex = 0;
      this.pnlView.Controls.Add(this.picView);
      this.pnlView.Controls.Add(this.toolMain);
      this.pnlView.Controls.Add(this.mnuMain);
      this.pnlView.Controls.Add(this.barMain);
      this.pnlView.Dock = DockStyle.Fill;
      this.pnlView.Location = new Point(0, 0);
      this.pnlView.Name = "pnlView";
      this.pnlView.Size = new Size(592, 465);
      this.pnlView.TabIndex = 0;
      this.picView.BackColor = SystemColors.ControlDark;
      this.picView.Dock = DockStyle.Fill;
      this.picView.Location = new Point(0, 49);
      this.picView.Name = "picView";
      this.picView.Size = new Size(592, 394);
      this.picView.TabIndex = 3;
      this.picView.TabStop = false;
      this.picView.LostFocus += new EventHandler(this.picView_LostFocus);
      this.picView.MouseLeave += new EventHandler(this.picView_MouseLeave);
      this.picView.MouseDown += new MouseEventHandler(this.picView_MouseDown);
      this.picView.MouseMove += new MouseEventHandler(this.picView_MouseMove);
      this.picView.GotFocus += new EventHandler(this.picView_GotFocus);
      this.picView.Paint += new PaintEventHandler(this.picView_Paint);
      this.picView.DragDrop += new DragEventHandler(this.picView_DragDrop);
      this.picView.DragEnter += new DragEventHandler(this.picView_DragEnter);
      this.picView.Resize += new EventHandler(this.picView_Resize);
      this.toolMain.GripStyle = ToolStripGripStyle.Hidden;
      toolStripItemArray1[0] = this.btnToolOpen;
      toolStripItemArray1[1] = this.btnToolSpace1;
      toolStripItemArray1[2] = this.btnToolOptions;
      this.toolMain.Items.AddRange(toolStripItemArray1);
      this.toolMain.Location = new Point(0, 24);
      this.toolMain.Name = "toolMain";
      this.toolMain.Size = new Size(592, 25);
      this.toolMain.TabIndex = 4;
      this.btnToolOpen.DisplayStyle = ToolStripItemDisplayStyle.Image;
      this.btnToolOpen.Image = (Image) resources.GetObject("btnToolOpen.Image");
      this.btnToolOpen.ImageTransparentColor = Color.Magenta;
      this.btnToolOpen.Name = "btnToolOpen";
      this.btnToolOpen.Size = new Size(23, 22);
      this.btnToolOpen.ToolTipText = "Open";
      this.btnToolOpen.Click += new EventHandler(this.btnOpen_Click);
      this.btnToolSpace1.Name = "btnToolSpace1";
      this.btnToolSpace1.Size = new Size(6, 25);
      this.btnToolOptions.DisplayStyle = ToolStripItemDisplayStyle.Image;
      this.btnToolOptions.Image = (Image) resources.GetObject("btnToolOptions.Image");
      this.btnToolOptions.ImageTransparentColor = Color.Magenta;
      this.btnToolOptions.Name = "btnToolOptions";
      this.btnToolOptions.Size = new Size(23, 22);
      this.btnToolOptions.Text = "Options";
      this.btnToolOptions.ToolTipText = "Options";
      this.btnToolOptions.Click += new EventHandler(this.btnOptions_Click);
      ToolStripItem[] toolStripItemArray12 = new ToolStripItem[5];
      toolStripItemArray12[0] = this.btnFileMenu;
      toolStripItemArray12[1] = this.btnViewMenu;
      toolStripItemArray12[2] = this.btnRenderMenu;
      toolStripItemArray12[3] = this.btnSetup;
      toolStripItemArray12[4] = this.btnHelpMenu;
      this.mnuMain.Items.AddRange(toolStripItemArray12);
      this.mnuMain.Location = new Point(0, 0);
      this.mnuMain.Name = "mnuMain";
      this.mnuMain.Size = new Size(592, 24);
      this.mnuMain.TabIndex = 5;
      ToolStripItem[] toolStripItemArray13 = new ToolStripItem[7];
      toolStripItemArray13[0] = this.btnOpen;
      toolStripItemArray13[1] = this.btnRecentFiles;
      toolStripItemArray13[2] = this.btnFileSpace1;
      toolStripItemArray13[3] = this.btnExport;
      toolStripItemArray13[4] = this.btnOverlayMenu;
      toolStripItemArray13[5] = this.btnFileSpace2;
      toolStripItemArray13[6] = this.btnExit;
      this.btnFileMenu.DropDownItems.AddRange(toolStripItemArray13);
      this.btnFileMenu.Name = "btnFileMenu";
      this.btnFileMenu.Size = new Size(35, 20);
      this.btnFileMenu.Text = "&File";
      this.btnOpen.Image = (Image) resources.GetObject("btnOpen.Image");
      this.btnOpen.ImageTransparentColor = Color.Magenta;
      this.btnOpen.Name = "btnOpen";
      this.btnOpen.ShortcutKeys = Keys.O | Keys.Control;
      this.btnOpen.Size = new Size(155, 22);
      this.btnOpen.Text = "&Open";
      this.btnOpen.Click += new EventHandler(this.btnOpen_Click);
      this.btnRecentFiles.Name = "btnRecentFiles";
      this.btnRecentFiles.Size = new Size(155, 22);
      this.btnRecentFiles.Text = "&Recent Files";
      this.btnRecentFiles.Visible = false;
      this.btnFileSpace1.Name = "btnFileSpace1";
      this.btnFileSpace1.Size = new Size(152, 6);
      this.btnExport.Enabled = false;
      this.btnExport.Image = (Image) resources.GetObject("btnExport.Image");
      this.btnExport.ImageTransparentColor = Color.Magenta;
      this.btnExport.Name = "btnExport";
      this.btnExport.ShortcutKeys = Keys.E | Keys.Control;
      this.btnExport.Size = new Size(155, 22);
      this.btnExport.Text = "&Export";
      this.btnExport.Click += new EventHandler(this.btnExport_Click);
      ToolStripItem[] toolStripItemArray14 = new ToolStripItem[2];
      toolStripItemArray14[0] = this.btnOpenOverlay;
      toolStripItemArray14[1] = this.btnCloseOverlay;
      this.btnOverlayMenu.DropDownItems.AddRange(toolStripItemArray14);
      this.btnOverlayMenu.Name = "btnOverlayMenu";
      this.btnOverlayMenu.Size = new Size(155, 22);
      this.btnOverlayMenu.Text = "&Overlay";
      this.btnOpenOverlay.Enabled = false;
      this.btnOpenOverlay.Image = (Image) resources.GetObject("btnOpenOverlay.Image");
      this.btnOpenOverlay.ImageTransparentColor = Color.Magenta;
      this.btnOpenOverlay.Name = "btnOpenOverlay";
      this.btnOpenOverlay.Size = new Size(165, 22);
      this.btnOpenOverlay.Text = "&Add Overlay";
      this.btnOpenOverlay.Click += new EventHandler(this.btnOpenOverlay_Click);
      this.btnCloseOverlay.Enabled = false;
      this.btnCloseOverlay.Name = "btnCloseOverlay";
      this.btnCloseOverlay.Size = new Size(165, 22);
      this.btnCloseOverlay.Text = "&Remove Overlay";
      this.btnCloseOverlay.Click += new EventHandler(this.btnCloseOverlay_Click);
      this.btnFileSpace2.Name = "btnFileSpace2";
      this.btnFileSpace2.Size = new Size(152, 6);
      this.btnExit.Name = "btnExit";
      this.btnExit.ShortcutKeys = Keys.F4 | Keys.Alt;
      this.btnExit.Size = new Size(155, 22);
      this.btnExit.Text = "E&xit";
      this.btnExit.Click += new EventHandler(this.btnExit_Click);
      ToolStripItem[] toolStripItemArray15 = new ToolStripItem[6];
      toolStripItemArray15[0] = this.btnFileSystemBrowser;
      toolStripItemArray15[1] = this.btnMaterialBrowser;
      toolStripItemArray15[2] = this.btnModelBrowser;
      toolStripItemArray15[3] = this.btnViewSpace1;
      toolStripItemArray15[4] = this.btnResetCamera;
      toolStripItemArray15[5] = this.btnRenderSceneInfo;
      this.btnViewMenu.DropDownItems.AddRange(toolStripItemArray15);
      this.btnViewMenu.Name = "btnViewMenu";
      this.btnViewMenu.Size = new Size(41, 20);
      this.btnViewMenu.Text = "&View";
      this.btnFileSystemBrowser.Name = "btnFileSystemBrowser";
      this.btnFileSystemBrowser.ShortcutKeys = Keys.F | Keys.Control;
      this.btnFileSystemBrowser.Size = new Size(219, 22);
      this.btnFileSystemBrowser.Text = "&File System Browser";
      this.btnFileSystemBrowser.Click += new EventHandler(this.btnFileSystemBrowser_Click);
      this.btnMaterialBrowser.Name = "btnMaterialBrowser";
      this.btnMaterialBrowser.ShortcutKeys = Keys.T | Keys.Control;
      this.btnMaterialBrowser.Size = new Size(219, 22);
      this.btnMaterialBrowser.Text = "Ma&terial Browser";
      this.btnMaterialBrowser.Click += new EventHandler(this.btnMaterialBrowser_Click);
      this.btnModelBrowser.Name = "btnModelBrowser";
      this.btnModelBrowser.ShortcutKeys = Keys.M | Keys.Control;
      this.btnModelBrowser.Size = new Size(219, 22);
      this.btnModelBrowser.Text = "&Model Browser";
      this.btnModelBrowser.Click += new EventHandler(this.btnModelBrowser_Click);
      this.btnViewSpace1.Name = "btnViewSpace1";
      this.btnViewSpace1.Size = new Size(216, 6);
      this.btnResetCamera.Name = "btnResetCamera";
      this.btnResetCamera.Size = new Size(219, 22);
      this.btnResetCamera.Text = "&Reset Camera";
      this.btnResetCamera.Click += new EventHandler(this.btnResetCamera_Click);
      this.btnRenderSceneInfo.CheckOnClick = true;
      this.btnRenderSceneInfo.Name = "btnRenderSceneInfo";
      this.btnRenderSceneInfo.Size = new Size(219, 22);
      this.btnRenderSceneInfo.Text = "Scene &Info";
      this.btnRenderSceneInfo.Click += new EventHandler(this.btnRenderSceneInfo_Click);
      ToolStripItem[] toolStripItemArray16 = new ToolStripItem[13];
      toolStripItemArray16[0] = this.btnWorldRenderMode;
      toolStripItemArray16[1] = this.btnModelRenderMode;
      toolStripItemArray16[2] = this.btnRenderSpace1;
      toolStripItemArray16[3] = this.btnCulling;
      toolStripItemArray16[4] = this.btnRenderSpace2;
      toolStripItemArray16[5] = this.btnRenderSky;
      toolStripItemArray16[6] = this.btnRenderFog;
      toolStripItemArray16[7] = this.bRenderModels;
      toolStripItemArray16[8] = this.btnRenderSpace3;
      toolStripItemArray16[9] = this.btnRenderLighting;
      toolStripItemArray16[10] = this.btnRenderDynamicLighting;
      toolStripItemArray16[11] = this.btnRenderSpace4;
      toolStripItemArray16[12] = this.btnDebug;
      this.btnRenderMenu.DropDownItems.AddRange(toolStripItemArray16);
      this.btnRenderMenu.Name = "btnRenderMenu";
      this.btnRenderMenu.Size = new Size(54, 20);
      this.btnRenderMenu.Text = "&Render";
      ToolStripItem[] toolStripItemArray17 = new ToolStripItem[7];
      toolStripItemArray17[0] = this.btnWorldRenderModeTextured;
      toolStripItemArray17[1] = this.btnWorldRenderModeSolid;
      toolStripItemArray17[2] = this.btnWorldRenderModeXRay;
      toolStripItemArray17[3] = this.btnWorldRenderModeWireframe;
      toolStripItemArray17[4] = this.btnWorldRenderModePoint;
      toolStripItemArray17[5] = this.btnRenderWorldSpace1;
      toolStripItemArray17[6] = this.btnWorldOverlay;
      this.btnWorldRenderMode.DropDownItems.AddRange(toolStripItemArray17);
      this.btnWorldRenderMode.Name = "btnWorldRenderMode";
      this.btnWorldRenderMode.Size = new Size(165, 22);
      this.btnWorldRenderMode.Text = "&World";
      this.btnWorldRenderModeTextured.Name = "btnWorldRenderModeTextured";
      this.btnWorldRenderModeTextured.ShortcutKeys = Keys.F1;
      this.btnWorldRenderModeTextured.Size = new Size(154, 22);
      this.btnWorldRenderModeTextured.Text = "&Textured";
      this.btnWorldRenderModeTextured.Click += new EventHandler(this.btnWorldRenderMode_Click);
      this.btnWorldRenderModeSolid.Name = "btnWorldRenderModeSolid";
      this.btnWorldRenderModeSolid.ShortcutKeys = Keys.F2;
      this.btnWorldRenderModeSolid.Size = new Size(154, 22);
      this.btnWorldRenderModeSolid.Text = "&Solid";
      this.btnWorldRenderModeSolid.Click += new EventHandler(this.btnWorldRenderMode_Click);
      this.btnWorldRenderModeXRay.Name = "btnWorldRenderModeXRay";
      this.btnWorldRenderModeXRay.ShortcutKeys = Keys.F3;
      this.btnWorldRenderModeXRay.Size = new Size(154, 22);
      this.btnWorldRenderModeXRay.Text = "&X-Ray";
      this.btnWorldRenderModeXRay.Click += new EventHandler(this.btnWorldRenderMode_Click);
      this.btnWorldRenderModeWireframe.Name = "btnWorldRenderModeWireframe";
      this.btnWorldRenderModeWireframe.ShortcutKeys = Keys.F4;
      this.btnWorldRenderModeWireframe.Size = new Size(154, 22);
      this.btnWorldRenderModeWireframe.Text = "&Wireframe";
      this.btnWorldRenderModeWireframe.Click += new EventHandler(this.btnWorldRenderMode_Click);
      this.btnWorldRenderModePoint.Name = "btnWorldRenderModePoint";
      this.btnWorldRenderModePoint.Size = new Size(154, 22);
      this.btnWorldRenderModePoint.Text = "&Point";
      this.btnWorldRenderModePoint.Click += new EventHandler(this.btnWorldRenderMode_Click);
      this.btnRenderWorldSpace1.Name = "btnRenderWorldSpace1";
      this.btnRenderWorldSpace1.Size = new Size(151, 6);
      this.btnWorldOverlay.CheckOnClick = true;
      this.btnWorldOverlay.Name = "btnWorldOverlay";
      this.btnWorldOverlay.Size = new Size(154, 22);
      this.btnWorldOverlay.Text = "&Overlay";
      this.btnWorldOverlay.Click += new EventHandler(this.btnWorldOverlay_Click);
      ToolStripItem[] toolStripItemArray18 = new ToolStripItem[7];
      toolStripItemArray18[0] = this.btnModelRenderModeTextured;
      toolStripItemArray18[1] = this.btnModelRenderModeSolid;
      toolStripItemArray18[2] = this.btnModelRenderModeXRay;
      toolStripItemArray18[3] = this.btnModelRenderModeWireframe;
      toolStripItemArray18[4] = this.btnModelRenderModePoint;
      toolStripItemArray18[5] = this.btnRenderModelsSpace1;
      toolStripItemArray18[6] = this.btnModelOverlay;
      this.btnModelRenderMode.DropDownItems.AddRange(toolStripItemArray18);
      this.btnModelRenderMode.Name = "btnModelRenderMode";
      this.btnModelRenderMode.Size = new Size(165, 22);
      this.btnModelRenderMode.Text = "&Models";
      this.btnModelRenderModeTextured.Name = "btnModelRenderModeTextured";
      this.btnModelRenderModeTextured.ShortcutKeys = Keys.F5;
      this.btnModelRenderModeTextured.Size = new Size(154, 22);
      this.btnModelRenderModeTextured.Text = "&Textured";
      this.btnModelRenderModeTextured.Click += new EventHandler(this.btnModelRenderMode_Click);
      this.btnModelRenderModeSolid.Name = "btnModelRenderModeSolid";
      this.btnModelRenderModeSolid.ShortcutKeys = Keys.F6;
      this.btnModelRenderModeSolid.Size = new Size(154, 22);
      this.btnModelRenderModeSolid.Text = "&Solid";
      this.btnModelRenderModeSolid.Click += new EventHandler(this.btnModelRenderMode_Click);
      this.btnModelRenderModeXRay.Name = "btnModelRenderModeXRay";
      this.btnModelRenderModeXRay.ShortcutKeys = Keys.F7;
      this.btnModelRenderModeXRay.Size = new Size(154, 22);
      this.btnModelRenderModeXRay.Text = "&X-Ray";
      this.btnModelRenderModeXRay.Click += new EventHandler(this.btnModelRenderMode_Click);
      this.btnModelRenderModeWireframe.Name = "btnModelRenderModeWireframe";
      this.btnModelRenderModeWireframe.ShortcutKeys = Keys.F8;
      this.btnModelRenderModeWireframe.Size = new Size(154, 22);
      this.btnModelRenderModeWireframe.Text = "&Wireframe";
      this.btnModelRenderModeWireframe.Click += new EventHandler(this.btnModelRenderMode_Click);
      this.btnModelRenderModePoint.Name = "btnModelRenderModePoint";
      this.btnModelRenderModePoint.Size = new Size(154, 22);
      this.btnModelRenderModePoint.Text = "&Point";
      this.btnModelRenderModePoint.Click += new EventHandler(this.btnModelRenderMode_Click);
      this.btnRenderModelsSpace1.Name = "btnRenderModelsSpace1";
      this.btnRenderModelsSpace1.Size = new Size(151, 6);
      this.btnModelOverlay.CheckOnClick = true;
      this.btnModelOverlay.Name = "btnModelOverlay";
      this.btnModelOverlay.Size = new Size(154, 22);
      this.btnModelOverlay.Text = "&Overlay";
      this.btnModelOverlay.Click += new EventHandler(this.btnModelOverlay_Click);
      this.btnRenderSpace1.Name = "btnRenderSpace1";
      this.btnRenderSpace1.Size = new Size(162, 6);
      ToolStripItem[] toolStripItemArray19 = new ToolStripItem[5];
      toolStripItemArray19[0] = this.btnCullingOcclusion;
      toolStripItemArray19[1] = this.btnCullingFrustum;
      toolStripItemArray19[2] = this.btnCullingBackface;
      toolStripItemArray19[3] = this.btnCullingSpace1;
      toolStripItemArray19[4] = this.btnCullingFreeze;
      this.btnCulling.DropDownItems.AddRange(toolStripItemArray19);
      this.btnCulling.Name = "btnCulling";
      this.btnCulling.Size = new Size(165, 22);
      this.btnCulling.Text = "&Culling";
      this.btnCullingOcclusion.CheckOnClick = true;
      this.btnCullingOcclusion.Name = "btnCullingOcclusion";
      this.btnCullingOcclusion.ShortcutKeys = Keys.F9;
      this.btnCullingOcclusion.Size = new Size(153, 22);
      this.btnCullingOcclusion.Text = "&Occlusion";
      this.btnCullingOcclusion.Click += new EventHandler(this.btnCullingOcclusion_Click);
      this.btnCullingFrustum.CheckOnClick = true;
      this.btnCullingFrustum.Name = "btnCullingFrustum";
      this.btnCullingFrustum.ShortcutKeys = Keys.F10;
      this.btnCullingFrustum.Size = new Size(153, 22);
      this.btnCullingFrustum.Text = "&Frustum";
      this.btnCullingFrustum.Click += new EventHandler(this.btnCullingFrustum_Click);
      this.btnCullingBackface.CheckOnClick = true;
      this.btnCullingBackface.Name = "btnCullingBackface";
      this.btnCullingBackface.ShortcutKeys = Keys.F11;
      this.btnCullingBackface.Size = new Size(153, 22);
      this.btnCullingBackface.Text = "&Backface";
      this.btnCullingBackface.Click += new EventHandler(this.btnCullingBackface_Click);
      this.btnCullingSpace1.Name = "btnCullingSpace1";
      this.btnCullingSpace1.Size = new Size(150, 6);
      this.btnCullingFreeze.CheckOnClick = true;
      this.btnCullingFreeze.Name = "btnCullingFreeze";
      this.btnCullingFreeze.ShortcutKeys = Keys.F12;
      this.btnCullingFreeze.Size = new Size(153, 22);
      this.btnCullingFreeze.Text = "&Freeze";
      this.btnCullingFreeze.Click += new EventHandler(this.btnCullingFreeze_Click);
      this.btnRenderSpace2.Name = "btnRenderSpace2";
      this.btnRenderSpace2.Size = new Size(162, 6);
      this.btnRenderSky.CheckOnClick = true;
      this.btnRenderSky.Name = "btnRenderSky";
      this.btnRenderSky.Size = new Size(165, 22);
      this.btnRenderSky.Text = "&Sky";
      this.btnRenderSky.Click += new EventHandler(this.btnRenderSky_Click);
      this.btnRenderFog.CheckOnClick = true;
      this.btnRenderFog.Name = "btnRenderFog";
      this.btnRenderFog.Size = new Size(165, 22);
      this.btnRenderFog.Text = "&Fog";
      this.btnRenderFog.Click += new EventHandler(this.btnRenderFog_Click);
      this.bRenderModels.CheckOnClick = true;
      this.bRenderModels.Name = "bRenderModels";
      this.bRenderModels.Size = new Size(165, 22);
      this.bRenderModels.Text = "&Models";
      this.bRenderModels.Click += new EventHandler(this.bRenderModels_Click);
      this.btnRenderSpace3.Name = "btnRenderSpace3";
      this.btnRenderSpace3.Size = new Size(162, 6);
      this.btnRenderLighting.CheckOnClick = true;
      this.btnRenderLighting.Name = "btnRenderLighting";
      this.btnRenderLighting.ShortcutKeys = Keys.L | Keys.Control;
      this.btnRenderLighting.Size = new Size(165, 22);
      this.btnRenderLighting.Text = "&Lighting";
      this.btnRenderLighting.Click += new EventHandler(this.btnRenderLighting_Click);
      this.btnRenderDynamicLighting.CheckOnClick = true;
      this.btnRenderDynamicLighting.Name = "btnRenderDynamicLighting";
      this.btnRenderDynamicLighting.Size = new Size(165, 22);
      this.btnRenderDynamicLighting.Text = "&Dynamic Lighting";
      this.btnRenderDynamicLighting.Click += new EventHandler(this.btnRenderDynamicLighting_Click);
      this.btnRenderSpace4.Name = "btnRenderSpace4";
      this.btnRenderSpace4.Size = new Size(162, 6);
      ToolStripItem[] toolStripItemArray20 = new ToolStripItem[3];
      toolStripItemArray20[0] = this.btnDebugRenderSpecialMaterials;
      toolStripItemArray20[1] = this.btnDebugRenderLighting;
      toolStripItemArray20[2] = this.btnDebugRenderCollision;
      this.btnDebug.DropDownItems.AddRange(toolStripItemArray20);
      this.btnDebug.Name = "btnDebug";
      this.btnDebug.Size = new Size(165, 22);
      this.btnDebug.Text = "&Debug";
      this.btnDebugRenderSpecialMaterials.CheckOnClick = true;
      this.btnDebugRenderSpecialMaterials.Name = "btnDebugRenderSpecialMaterials";
      this.btnDebugRenderSpecialMaterials.Size = new Size(164, 22);
      this.btnDebugRenderSpecialMaterials.Text = "Special &Materials";
      this.btnDebugRenderSpecialMaterials.Click += new EventHandler(this.btnDebugRenderSpecialMaterials_Click);
      this.btnDebugRenderLighting.CheckOnClick = true;
      this.btnDebugRenderLighting.Name = "btnDebugRenderLighting";
      this.btnDebugRenderLighting.Size = new Size(164, 22);
      this.btnDebugRenderLighting.Text = "&Lighting";
      this.btnDebugRenderLighting.Click += new EventHandler(this.btnDebugRenderLighting_Click);
      this.btnDebugRenderCollision.CheckOnClick = true;
      this.btnDebugRenderCollision.Name = "btnDebugRenderCollision";
      this.btnDebugRenderCollision.Size = new Size(164, 22);
      this.btnDebugRenderCollision.Text = "&Collision";
      this.btnDebugRenderCollision.Click += new EventHandler(this.btnDebugRenderCollision_Click);
      ToolStripItem[] toolStripItemArray21 = new ToolStripItem[2];
      toolStripItemArray21[0] = this.btnProfileMenu;
      toolStripItemArray21[1] = this.btnOptions;
      this.btnSetup.DropDownItems.AddRange(toolStripItemArray21);
      this.btnSetup.Name = "btnSetup";
      this.btnSetup.Size = new Size(47, 20);
      this.btnSetup.Text = "&Setup";
      this.btnProfileMenu.Name = "btnProfileMenu";
      this.btnProfileMenu.Size = new Size(122, 22);
      this.btnProfileMenu.Text = "&Profiles";
      this.btnOptions.Name = "btnOptions";
      this.btnOptions.Size = new Size(122, 22);
      this.btnOptions.Text = "&Options";
      this.btnOptions.Click += new EventHandler(this.btnOptions_Click);
      ToolStripItem[] toolStripItemArray22 = new ToolStripItem[2];
      toolStripItemArray22[0] = this.btnConsole;
      toolStripItemArray22[1] = this.btnAbout;
      this.btnHelpMenu.DropDownItems.AddRange(toolStripItemArray22);
      this.btnHelpMenu.Name = "btnHelpMenu";
      this.btnHelpMenu.Size = new Size(40, 20);
      this.btnHelpMenu.Text = "&Help";
      this.btnConsole.Name = "btnConsole";
      this.btnConsole.ShortcutKeys = Keys.Oemtilde | Keys.Alt;
      this.btnConsole.ShowShortcutKeys = false;
      this.btnConsole.Size = new Size(114, 22);
      this.btnConsole.Text = "&Console";
      this.btnConsole.Click += new EventHandler(this.btnConsole_Click);
      this.btnAbout.Name = "btnAbout";
      this.btnAbout.Size = new Size(114, 22);
      this.btnAbout.Text = "&About";
      this.btnAbout.Click += new EventHandler(this.btnAbout_Click);
      ToolStripItem[] toolStripItemArray23 = new ToolStripItem[2];
      toolStripItemArray23[0] = this.lblFilename;
      toolStripItemArray23[1] = this.lblProfile;
      this.barMain.Items.AddRange(toolStripItemArray23);
      this.barMain.Location = new Point(0, 443);
      this.barMain.Name = "barMain";
      this.barMain.Size = new Size(592, 22);
      this.barMain.TabIndex = 6;
      this.lblFilename.Name = "lblFilename";
      this.lblFilename.Size = new Size(577, 17);
      this.lblFilename.Spring = true;
      this.lblFilename.TextAlign = ContentAlignment.MiddleLeft;
      this.lblFilename.ToolTipText = "Status.";
      this.lblProfile.Name = "lblProfile";
      this.lblProfile.Size = new Size(0, 17);
      this.lblProfile.TextAlign = ContentAlignment.MiddleLeft;
      this.lblProfile.ToolTipText = "Active profile.";
      this.dlgOpenFile.Title = "Open File";
      this.dlgExportFile.FilterIndex = 3;
      this.dlgExportFile.Title = "Export File";
      this.dlgOpenOverlay.Title = "Open Overlay";
      this.AutoScaleBaseSize = new Size(5, 13);
      this.ClientSize = new Size(592, 465);
      this.Controls.Add(this.pnlMain);
      this.Icon = (Icon) resources.GetObject("$this.Icon");
      this.MainMenuStrip = this.mnuMain;
      this.Name = nameof (CObjectViewer);
      this.Text = "Object Viewer";
      this.Shown += new EventHandler(this.CObjectViewer_Shown);
      this.FormClosing += new FormClosingEventHandler(this.CObjectViewer_FormClosing);
      this.Load += new EventHandler(this.CObjectViewer_Load);
      this.pnlMain.ResumeLayout(false);
      this.pnlView.ResumeLayout(false);
      this.pnlView.PerformLayout();
      ((ISupportInitialize) this.picView).EndInit();
      this.toolMain.ResumeLayout(false);
      this.toolMain.PerformLayout();
      this.mnuMain.ResumeLayout(false);
      this.mnuMain.PerformLayout();
      this.barMain.ResumeLayout(false);
      this.barMain.PerformLayout();
      this.ResumeLayout(false);
    }

    /// <summary>
    /// The three browser windows are closed first, then SetConfiguration is called, and the render
    /// loop is stopped last.
    /// </summary>
    private void CObjectViewer_FormClosing(object sender, FormClosingEventArgs e)
    {
      this.pFileSystemBrowser.Close();
      this.pMaterialBrowser.Close();
      this.pModelBrowser.Close();
      this.SetConfiguration();
      this.ExitRenderLoop();
    }

    private unsafe void ExitRenderLoop()
    {
      // Returns early when bRender is already false, so a second call does nothing.
      if (!this.bRender)
        return;
      // Clearing the flag before taking the locks makes Paint and Resize return without touching
      // the engine from then on. Removing the handler stops Application.Idle from calling
      // CObjectViewer_OnApplicationIdle.
      this.bRender = false;
      Application.Idle -= new EventHandler(this.CObjectViewer_OnApplicationIdle);
      // Locks are taken render-loop first and engine second, then released in reverse order.
      this.pRenderLoopMutex.WaitOne();
      this.pEngineMutex.WaitOne();
      CEngine* pEngine = (CEngine*) this.pEngine;
      // Reads the byte at offset 16 of the engine object and, only if it is nonzero, zeroes the
      // byte at offset 17. Both mutexes are held while this happens.
      if ((int) *((byte*) pEngine + 16) != 0)
        *((sbyte*) pEngine + 17) = (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
      this.pRenderLoopMutex.ReleaseMutex();
    }

    private unsafe void picView_Paint(object sender, PaintEventArgs e)
    {
      // When rendering is off the handler returns without locking or calling PaintEngine.
      if (!this.bRender)
        return;
      this.pEngineMutex.WaitOne();
      global::Module1.PaintEngine((CEngine*) this.pEngine);
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void picView_Resize(object sender, EventArgs e)
    {
      // Same guard as Paint: ResizeEngine runs only while bRender is set and under the engine
      // mutex.
      if (!this.bRender)
        return;
      this.pEngineMutex.WaitOne();
      global::Module1.ResizeEngine((CEngine*) this.pEngine);
      this.pEngineMutex.ReleaseMutex();
    }

    private void picView_MouseDown(object sender, MouseEventArgs e)
    {
      // Clicking the view gives it keyboard focus, which raises the GotFocus handler wired in
      // InitializeComponent.
      this.picView.Focus();
    }

    private void picView_MouseMove(object sender, MouseEventArgs e)
    {
    }

    private void picView_MouseLeave(object sender, EventArgs e)
    {
    }

    private unsafe void btnCloseOverlay_Click(object sender, EventArgs e)
    {
      // Removes the overlay under the engine mutex. This menu item starts disabled in
      // InitializeComponent.
      this.pEngineMutex.WaitOne();
      global::Module1.CloseOverlay(this.pEngine);
      this.pEngineMutex.ReleaseMutex();
    }

    private void btnExit_Click(object sender, EventArgs e)
    {
      this.Close();
    }

    private void btnFileSystemBrowser_Click(object sender, EventArgs e)
    {
      // Brings an already visible browser into focus instead of showing it again. The same
      // instance created in the constructor is reused for the form's lifetime.
      if (this.pFileSystemBrowser.Visible)
        this.pFileSystemBrowser.Focus();
      else
        this.pFileSystemBrowser.Show();
    }

    private void btnMaterialBrowser_Click(object sender, EventArgs e)
    {
      if (this.pMaterialBrowser.Visible)
        this.pMaterialBrowser.Focus();
      else
        this.pMaterialBrowser.Show();
    }

    private void btnModelBrowser_Click(object sender, EventArgs e)
    {
      if (this.pModelBrowser.Visible)
        this.pModelBrowser.Focus();
      else
        this.pModelBrowser.Show();
    }

    private unsafe void btnRenderSceneInfo_Click(object sender, EventArgs e)
    {
      // CheckOnClick has already flipped Checked before Click fires, so the new state is written
      // to the byte at engine offset 96: 1 when checked, 0 when not.
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 96) = this.btnRenderSceneInfo.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnWorldRenderMode_Click(object sender, EventArgs e)
    {
      // All five mode items are unchecked first so that only the clicked one ends up checked, like
      // a radio group. This UI work happens before the mutex is taken.
      this.btnWorldRenderModeTextured.Checked = false;
      this.btnWorldRenderModeSolid.Checked = false;
      this.btnWorldRenderModeXRay.Checked = false;
      this.btnWorldRenderModeWireframe.Checked = false;
      this.btnWorldRenderModePoint.Checked = false;
      this.pEngineMutex.WaitOne();
      // The clicked item selects the int stored at engine offset 56: Textured 0, Solid 1, X-Ray 2,
      // Wireframe 3, Point 4. For example, pressing F4 checks Wireframe and stores 3. A sender
      // that matches none of these leaves all five unchecked and the value unchanged.
      if (this.btnWorldRenderModeTextured == sender)
      {
        this.btnWorldRenderModeTextured.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 56) = 0;
      }
      else if (this.btnWorldRenderModeSolid == sender)
      {
        this.btnWorldRenderModeSolid.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 56) = 1;
      }
      else if (this.btnWorldRenderModeXRay == sender)
      {
        this.btnWorldRenderModeXRay.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 56) = 2;
      }
      else if (this.btnWorldRenderModeWireframe == sender)
      {
        this.btnWorldRenderModeWireframe.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 56) = 3;
      }
      else if (this.btnWorldRenderModePoint == sender)
      {
        this.btnWorldRenderModePoint.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 56) = 4;
      }
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnWorldOverlay_Click(object sender, EventArgs e)
    {
      // Same toggle pattern as Scene Info, writing the byte at offset 64. The model overlay uses
      // offset 65.
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 64) = this.btnWorldOverlay.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnModelRenderMode_Click(object sender, EventArgs e)
    {
      // Mirrors btnWorldRenderMode_Click for the Models submenu. It uses the same 0 to 4 codes,
      // stored as an int at offset 60 instead of 56. F5 to F8 select Textured through Wireframe,
      // and Point has no shortcut.
      this.btnModelRenderModeTextured.Checked = false;
      this.btnModelRenderModeSolid.Checked = false;
      this.btnModelRenderModeXRay.Checked = false;
      this.btnModelRenderModeWireframe.Checked = false;
      this.btnModelRenderModePoint.Checked = false;
      this.pEngineMutex.WaitOne();
      if (this.btnModelRenderModeTextured == sender)
      {
        this.btnModelRenderModeTextured.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 60) = 0;
      }
      else if (this.btnModelRenderModeSolid == sender)
      {
        this.btnModelRenderModeSolid.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 60) = 1;
      }
      else if (this.btnModelRenderModeXRay == sender)
      {
        this.btnModelRenderModeXRay.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 60) = 2;
      }
      else if (this.btnModelRenderModeWireframe == sender)
      {
        this.btnModelRenderModeWireframe.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 60) = 3;
      }
      else if (this.btnModelRenderModePoint == sender)
      {
        this.btnModelRenderModePoint.Checked = true;
        *(int*) ((IntPtr) this.pEngine + 60) = 4;
      }
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnModelOverlay_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 65) = this.btnModelOverlay.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnCullingOcclusion_Click(object sender, EventArgs e)
    {
      // Each culling toggle owns one byte: backface 74, frustum 75, occlusion 76, freeze 77.
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 76) = this.btnCullingOcclusion.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnCullingFrustum_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 75) = this.btnCullingFrustum.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnCullingBackface_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 74) = this.btnCullingBackface.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnCullingFreeze_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 77) = this.btnCullingFreeze.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnRenderSky_Click(object sender, EventArgs e)
    {
      // Sky, fog, models, lighting, dynamic lighting and the three debug toggles write consecutive
      // bytes 98 to 105, in that order.
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 98) = this.btnRenderSky.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnRenderFog_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 99) = this.btnRenderFog.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void bRenderModels_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 100) = this.bRenderModels.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnRenderLighting_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 101) = this.btnRenderLighting.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnRenderDynamicLighting_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 102) = this.btnRenderDynamicLighting.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnDebugRenderSpecialMaterials_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 103) = this.btnDebugRenderSpecialMaterials.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnDebugRenderLighting_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 104) = this.btnDebugRenderLighting.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private unsafe void btnDebugRenderCollision_Click(object sender, EventArgs e)
    {
      this.pEngineMutex.WaitOne();
      *(sbyte*) ((IntPtr) this.pEngine + 105) = this.btnDebugRenderCollision.Checked ? (sbyte) 1 : (sbyte) 0;
      this.pEngineMutex.ReleaseMutex();
    }

    private void btnOptions_Click(object sender, EventArgs e)
    {
      // The engine mutex is held for the whole modal dialog, so any other thread that needs the
      // engine waits until the dialog closes.
      this.pEngineMutex.WaitOne();
      this.pObjectViewerOptions.ShowDialog();
      this.pEngineMutex.ReleaseMutex();
    }

    private void btnConsole_Click(object sender, EventArgs e)
    {
      // Opens the console without taking the engine mutex.
      CCraftyConsole.ShowConsoleDialog();
    }

    private void btnAbout_Click(object sender, EventArgs e)
    {
      // Like Options, the About dialog runs with the engine mutex held until it closes.
      this.pEngineMutex.WaitOne();
      this.pAboutCrafty.ShowDialog();
      this.pEngineMutex.ReleaseMutex();
    }

    protected override void Dispose([MarshalAs(UnmanagedType.U1)] bool disposing)
    {
      // With disposing true, DestroyViewer runs first and the finally block ensures
      // base.Dispose(true) runs even if DestroyViewer throws. Otherwise only the base cleanup
      // runs.
      if (disposing)
      {
        try
        {
          this.DestroyViewer();
        }
        finally
        {
          base.Dispose(true);
        }
      }
      else
        base.Dispose(false);
    }
  }
}
