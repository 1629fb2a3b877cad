Partial Class frmVtexGui
    Inherits System.Windows.Forms.Form


    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblCopyrights As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmVtexGui))
        Me.lblCopyrights = New System.Windows.Forms.Label
        Me.btnMakeText = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkDontCopy = New System.Windows.Forms.CheckBox
        Me.txtShaderName = New System.Windows.Forms.TextBox
        Me.txtFolderTexture = New System.Windows.Forms.TextBox
        Me.txtLTGA = New System.Windows.Forms.TextBox
        Me.txtLVtex = New System.Windows.Forms.TextBox
        Me.chkCompileAll = New System.Windows.Forms.CheckBox
        Me.chkNoPause = New System.Windows.Forms.CheckBox
        Me.chkQuiet = New System.Windows.Forms.CheckBox
        Me.cboGame = New System.Windows.Forms.ComboBox
        Me.btnMinimise = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnOpenFolderSort = New System.Windows.Forms.Button
        Me.UseSourceSDK = New System.Windows.Forms.Button
        Me.btnOpenTga = New System.Windows.Forms.Button
        Me.btnOpenSourceSDK = New System.Windows.Forms.Button
        Me.btnSearch2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblLocationVtex = New System.Windows.Forms.Label
        Me.btnSearch1 = New System.Windows.Forms.Button
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.pctMenuWizard = New System.Windows.Forms.PictureBox
        Me.pctMenuBatch = New System.Windows.Forms.PictureBox
        Me.pctMenu3DPreview = New System.Windows.Forms.PictureBox
        Me.pctMenuHelp = New System.Windows.Forms.PictureBox
        Me.pctMenuHelpOn = New System.Windows.Forms.PictureBox
        Me.pctMenu3DPreviewOn = New System.Windows.Forms.PictureBox
        Me.pctMenuBatchOn = New System.Windows.Forms.PictureBox
        Me.pctMenuWizardOn = New System.Windows.Forms.PictureBox
        Me.pctMenuHelpOff = New System.Windows.Forms.PictureBox
        Me.pctMenu3DPreviewOff = New System.Windows.Forms.PictureBox
        Me.pctMenuBatchOff = New System.Windows.Forms.PictureBox
        Me.pctMenuWizardOff = New System.Windows.Forms.PictureBox
        Me.pctMenuWad = New System.Windows.Forms.PictureBox
        Me.pctMenuWadOff = New System.Windows.Forms.PictureBox
        Me.pctMenuWadOn = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'lblCopyrights
        '
        Me.lblCopyrights.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyrights.ForeColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.lblCopyrights.Location = New System.Drawing.Point(12, 480)
        Me.lblCopyrights.Name = "lblCopyrights"
        Me.lblCopyrights.Size = New System.Drawing.Size(434, 16)
        Me.lblCopyrights.TabIndex = 9
        Me.lblCopyrights.Text = "VTEXGUI Coded by EvneLix, Special thanks to the www.halflife2.net community"
        '
        'btnMakeText
        '
        Me.btnMakeText.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMakeText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.btnMakeText.Location = New System.Drawing.Point(604, 480)
        Me.btnMakeText.Name = "btnMakeText"
        Me.btnMakeText.Size = New System.Drawing.Size(108, 32)
        Me.btnMakeText.TabIndex = 5
        Me.btnMakeText.Text = "&Make Texture !"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select a folder"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "tga"
        Me.OpenFileDialog1.Filter = "TGA Files  (*.tga) | *.tga"
        Me.OpenFileDialog1.Title = "Select a TGA file"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 496)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(374, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "VtexGUI V. 0.51 Beta, Copyright © EvneLix 2005, All RIghts Reserved"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.btnSave.Location = New System.Drawing.Point(488, 480)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(108, 32)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "&Save settings"
        Me.ToolTip1.SetToolTip(Me.btnSave, "This option will save the current VTEXGUI settings and load them back the next ti" & _
                "me you fire up VTEXGUI")
        '
        'chkDontCopy
        '
        Me.chkDontCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.chkDontCopy.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkDontCopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chkDontCopy.Location = New System.Drawing.Point(328, 224)
        Me.chkDontCopy.Name = "chkDontCopy"
        Me.chkDontCopy.Size = New System.Drawing.Size(140, 16)
        Me.chkDontCopy.TabIndex = 23
        Me.chkDontCopy.Text = "&Don't copy .tga file"
        Me.ToolTip1.SetToolTip(Me.chkDontCopy, "This command will stop VTEXGUI to copy the .tga to the directory. (This option is" & _
                " best used with the ""Compile all textures"" option.")
        '
        'txtShaderName
        '
        Me.txtShaderName.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.txtShaderName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShaderName.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtShaderName.Location = New System.Drawing.Point(220, 248)
        Me.txtShaderName.MaxLength = 200
        Me.txtShaderName.Name = "txtShaderName"
        Me.txtShaderName.Size = New System.Drawing.Size(236, 21)
        Me.txtShaderName.TabIndex = 25
        Me.txtShaderName.Text = "LightmappedGeneric"
        Me.ToolTip1.SetToolTip(Me.txtShaderName, "Default: LightmappedGeneric")
        '
        'txtFolderTexture
        '
        Me.txtFolderTexture.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.txtFolderTexture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFolderTexture.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFolderTexture.Location = New System.Drawing.Point(220, 200)
        Me.txtFolderTexture.Name = "txtFolderTexture"
        Me.txtFolderTexture.Size = New System.Drawing.Size(236, 21)
        Me.txtFolderTexture.TabIndex = 22
        Me.txtFolderTexture.Text = "TextureTest"
        Me.ToolTip1.SetToolTip(Me.txtFolderTexture, "The folder you want to put your texture to")
        '
        'txtLTGA
        '
        Me.txtLTGA.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.txtLTGA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLTGA.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtLTGA.Location = New System.Drawing.Point(220, 176)
        Me.txtLTGA.Name = "txtLTGA"
        Me.txtLTGA.Size = New System.Drawing.Size(236, 21)
        Me.txtLTGA.TabIndex = 19
        Me.txtLTGA.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtLTGA, "Select the file you want to convert")
        '
        'txtLVtex
        '
        Me.txtLVtex.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.txtLVtex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLVtex.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtLVtex.Location = New System.Drawing.Point(220, 128)
        Me.txtLVtex.Name = "txtLVtex"
        Me.txtLVtex.Size = New System.Drawing.Size(236, 21)
        Me.txtLVtex.TabIndex = 16
        Me.txtLVtex.Text = "C:\Program Files\Valve\Steam\SteamApps\your@email.com\sourcesdk_content\"
        Me.ToolTip1.SetToolTip(Me.txtLVtex, "Make sure there is a \ at the end of the path. e.g. C:\Program Files\Valve\Steam\S" & _
                "teamApps\your@email.com\sourcesdk_content\")
        '
        'chkCompileAll
        '
        Me.chkCompileAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.chkCompileAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkCompileAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chkCompileAll.Location = New System.Drawing.Point(548, 178)
        Me.chkCompileAll.Name = "chkCompileAll"
        Me.chkCompileAll.Size = New System.Drawing.Size(148, 16)
        Me.chkCompileAll.TabIndex = 32
        Me.chkCompileAll.Text = "Compile &all textures"
        Me.ToolTip1.SetToolTip(Me.chkCompileAll, "This command-line would compile all .TGA files in the directory")
        '
        'chkNoPause
        '
        Me.chkNoPause.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.chkNoPause.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkNoPause.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chkNoPause.Location = New System.Drawing.Point(548, 154)
        Me.chkNoPause.Name = "chkNoPause"
        Me.chkNoPause.Size = New System.Drawing.Size(148, 16)
        Me.chkNoPause.TabIndex = 31
        Me.chkNoPause.Text = "No &Pause"
        Me.ToolTip1.SetToolTip(Me.chkNoPause, "Removes the ""Hit a key to continue"" message that appears when Vtex has finished w" & _
                "orking.")
        '
        'chkQuiet
        '
        Me.chkQuiet.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.chkQuiet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkQuiet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chkQuiet.Location = New System.Drawing.Point(548, 130)
        Me.chkQuiet.Name = "chkQuiet"
        Me.chkQuiet.Size = New System.Drawing.Size(148, 16)
        Me.chkQuiet.TabIndex = 30
        Me.chkQuiet.Text = "&Quiet"
        Me.ToolTip1.SetToolTip(Me.chkQuiet, "When added, this commands will cause Vtex to do its work without producing any ou" & _
                "tput to the console and will not pause when finished.")
        '
        'cboGame
        '
        Me.cboGame.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.cboGame.DisplayMember = "Half-Life 2"
        Me.cboGame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGame.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboGame.Location = New System.Drawing.Point(540, 246)
        Me.cboGame.Name = "cboGame"
        Me.cboGame.Size = New System.Drawing.Size(164, 21)
        Me.cboGame.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.cboGame, "Select the game you want to create the textures for")
        '
        'btnMinimise
        '
        Me.btnMinimise.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMinimise.Image = CType(resources.GetObject("btnMinimise.Image"), System.Drawing.Image)
        Me.btnMinimise.Location = New System.Drawing.Point(672, 4)
        Me.btnMinimise.Name = "btnMinimise"
        Me.btnMinimise.Size = New System.Drawing.Size(20, 16)
        Me.btnMinimise.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(696, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 16)
        Me.Button1.TabIndex = 14
        '
        'btnOpenFolderSort
        '
        Me.btnOpenFolderSort.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenFolderSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenFolderSort.Image = CType(resources.GetObject("btnOpenFolderSort.Image"), System.Drawing.Image)
        Me.btnOpenFolderSort.Location = New System.Drawing.Point(460, 200)
        Me.btnOpenFolderSort.Name = "btnOpenFolderSort"
        Me.btnOpenFolderSort.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenFolderSort.TabIndex = 29
        '
        'UseSourceSDK
        '
        Me.UseSourceSDK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.UseSourceSDK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseSourceSDK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.UseSourceSDK.Location = New System.Drawing.Point(320, 148)
        Me.UseSourceSDK.Name = "UseSourceSDK"
        Me.UseSourceSDK.Size = New System.Drawing.Size(136, 20)
        Me.UseSourceSDK.TabIndex = 28
        Me.UseSourceSDK.Text = "Use %sourcesdk% path"
        '
        'btnOpenTga
        '
        Me.btnOpenTga.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenTga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenTga.Image = CType(resources.GetObject("btnOpenTga.Image"), System.Drawing.Image)
        Me.btnOpenTga.Location = New System.Drawing.Point(460, 176)
        Me.btnOpenTga.Name = "btnOpenTga"
        Me.btnOpenTga.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenTga.TabIndex = 27
        '
        'btnOpenSourceSDK
        '
        Me.btnOpenSourceSDK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenSourceSDK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenSourceSDK.Image = CType(resources.GetObject("btnOpenSourceSDK.Image"), System.Drawing.Image)
        Me.btnOpenSourceSDK.Location = New System.Drawing.Point(460, 128)
        Me.btnOpenSourceSDK.Name = "btnOpenSourceSDK"
        Me.btnOpenSourceSDK.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenSourceSDK.TabIndex = 26
        '
        'btnSearch2
        '
        Me.btnSearch2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.btnSearch2.Location = New System.Drawing.Point(488, 176)
        Me.btnSearch2.Name = "btnSearch2"
        Me.btnSearch2.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch2.TabIndex = 20
        Me.btnSearch2.Text = "..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(128, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Shader &name :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(58, 204)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 17)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "&Folder to sort texture into :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(114, 180)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 17)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Location of &TGA :"
        '
        'lblLocationVtex
        '
        Me.lblLocationVtex.AutoSize = True
        Me.lblLocationVtex.BackColor = System.Drawing.Color.Transparent
        Me.lblLocationVtex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.lblLocationVtex.Location = New System.Drawing.Point(30, 132)
        Me.lblLocationVtex.Name = "lblLocationVtex"
        Me.lblLocationVtex.Size = New System.Drawing.Size(187, 17)
        Me.lblLocationVtex.TabIndex = 15
        Me.lblLocationVtex.Text = "&Location of sourcesdk_content :"
        '
        'btnSearch1
        '
        Me.btnSearch1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.btnSearch1.Location = New System.Drawing.Point(488, 128)
        Me.btnSearch1.Name = "btnSearch1"
        Me.btnSearch1.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch1.TabIndex = 17
        Me.btnSearch1.Text = "..."
        '
        'txtStatus
        '
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtStatus.Location = New System.Drawing.Point(22, 306)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(680, 158)
        Me.txtStatus.TabIndex = 34
        Me.txtStatus.Text = ""
        '
        'pctMenuWizard
        '
        Me.pctMenuWizard.Image = CType(resources.GetObject("pctMenuWizard.Image"), System.Drawing.Image)
        Me.pctMenuWizard.Location = New System.Drawing.Point(117, 30)
        Me.pctMenuWizard.Name = "pctMenuWizard"
        Me.pctMenuWizard.Size = New System.Drawing.Size(80, 22)
        Me.pctMenuWizard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuWizard.TabIndex = 35
        Me.pctMenuWizard.TabStop = False
        '
        'pctMenuBatch
        '
        Me.pctMenuBatch.Image = CType(resources.GetObject("pctMenuBatch.Image"), System.Drawing.Image)
        Me.pctMenuBatch.Location = New System.Drawing.Point(197, 30)
        Me.pctMenuBatch.Name = "pctMenuBatch"
        Me.pctMenuBatch.Size = New System.Drawing.Size(93, 22)
        Me.pctMenuBatch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuBatch.TabIndex = 36
        Me.pctMenuBatch.TabStop = False
        '
        'pctMenu3DPreview
        '
        Me.pctMenu3DPreview.Image = CType(resources.GetObject("pctMenu3DPreview.Image"), System.Drawing.Image)
        Me.pctMenu3DPreview.Location = New System.Drawing.Point(290, 30)
        Me.pctMenu3DPreview.Name = "pctMenu3DPreview"
        Me.pctMenu3DPreview.Size = New System.Drawing.Size(79, 22)
        Me.pctMenu3DPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenu3DPreview.TabIndex = 37
        Me.pctMenu3DPreview.TabStop = False
        '
        'pctMenuHelp
        '
        Me.pctMenuHelp.Image = CType(resources.GetObject("pctMenuHelp.Image"), System.Drawing.Image)
        Me.pctMenuHelp.Location = New System.Drawing.Point(446, 30)
        Me.pctMenuHelp.Name = "pctMenuHelp"
        Me.pctMenuHelp.Size = New System.Drawing.Size(57, 22)
        Me.pctMenuHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuHelp.TabIndex = 38
        Me.pctMenuHelp.TabStop = False
        '
        'pctMenuHelpOn
        '
        Me.pctMenuHelpOn.Image = CType(resources.GetObject("pctMenuHelpOn.Image"), System.Drawing.Image)
        Me.pctMenuHelpOn.Location = New System.Drawing.Point(790, 37)
        Me.pctMenuHelpOn.Name = "pctMenuHelpOn"
        Me.pctMenuHelpOn.Size = New System.Drawing.Size(57, 22)
        Me.pctMenuHelpOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuHelpOn.TabIndex = 42
        Me.pctMenuHelpOn.TabStop = False
        Me.pctMenuHelpOn.Visible = False
        '
        'pctMenu3DPreviewOn
        '
        Me.pctMenu3DPreviewOn.Image = CType(resources.GetObject("pctMenu3DPreviewOn.Image"), System.Drawing.Image)
        Me.pctMenu3DPreviewOn.Location = New System.Drawing.Point(887, 71)
        Me.pctMenu3DPreviewOn.Name = "pctMenu3DPreviewOn"
        Me.pctMenu3DPreviewOn.Size = New System.Drawing.Size(79, 22)
        Me.pctMenu3DPreviewOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenu3DPreviewOn.TabIndex = 41
        Me.pctMenu3DPreviewOn.TabStop = False
        Me.pctMenu3DPreviewOn.Visible = False
        '
        'pctMenuBatchOn
        '
        Me.pctMenuBatchOn.Image = CType(resources.GetObject("pctMenuBatchOn.Image"), System.Drawing.Image)
        Me.pctMenuBatchOn.Location = New System.Drawing.Point(794, 71)
        Me.pctMenuBatchOn.Name = "pctMenuBatchOn"
        Me.pctMenuBatchOn.Size = New System.Drawing.Size(93, 22)
        Me.pctMenuBatchOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuBatchOn.TabIndex = 40
        Me.pctMenuBatchOn.TabStop = False
        Me.pctMenuBatchOn.Visible = False
        '
        'pctMenuWizardOn
        '
        Me.pctMenuWizardOn.Image = CType(resources.GetObject("pctMenuWizardOn.Image"), System.Drawing.Image)
        Me.pctMenuWizardOn.Location = New System.Drawing.Point(733, 72)
        Me.pctMenuWizardOn.Name = "pctMenuWizardOn"
        Me.pctMenuWizardOn.Size = New System.Drawing.Size(80, 22)
        Me.pctMenuWizardOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuWizardOn.TabIndex = 39
        Me.pctMenuWizardOn.TabStop = False
        Me.pctMenuWizardOn.Visible = False
        '
        'pctMenuHelpOff
        '
        Me.pctMenuHelpOff.Image = CType(resources.GetObject("pctMenuHelpOff.Image"), System.Drawing.Image)
        Me.pctMenuHelpOff.Location = New System.Drawing.Point(814, 51)
        Me.pctMenuHelpOff.Name = "pctMenuHelpOff"
        Me.pctMenuHelpOff.Size = New System.Drawing.Size(57, 22)
        Me.pctMenuHelpOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuHelpOff.TabIndex = 46
        Me.pctMenuHelpOff.TabStop = False
        Me.pctMenuHelpOff.Visible = False
        '
        'pctMenu3DPreviewOff
        '
        Me.pctMenu3DPreviewOff.Image = CType(resources.GetObject("pctMenu3DPreviewOff.Image"), System.Drawing.Image)
        Me.pctMenu3DPreviewOff.Location = New System.Drawing.Point(735, 51)
        Me.pctMenu3DPreviewOff.Name = "pctMenu3DPreviewOff"
        Me.pctMenu3DPreviewOff.Size = New System.Drawing.Size(79, 22)
        Me.pctMenu3DPreviewOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenu3DPreviewOff.TabIndex = 45
        Me.pctMenu3DPreviewOff.TabStop = False
        Me.pctMenu3DPreviewOff.Visible = False
        '
        'pctMenuBatchOff
        '
        Me.pctMenuBatchOff.Image = CType(resources.GetObject("pctMenuBatchOff.Image"), System.Drawing.Image)
        Me.pctMenuBatchOff.Location = New System.Drawing.Point(818, 85)
        Me.pctMenuBatchOff.Name = "pctMenuBatchOff"
        Me.pctMenuBatchOff.Size = New System.Drawing.Size(93, 22)
        Me.pctMenuBatchOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuBatchOff.TabIndex = 44
        Me.pctMenuBatchOff.TabStop = False
        Me.pctMenuBatchOff.Visible = False
        '
        'pctMenuWizardOff
        '
        Me.pctMenuWizardOff.Image = CType(resources.GetObject("pctMenuWizardOff.Image"), System.Drawing.Image)
        Me.pctMenuWizardOff.Location = New System.Drawing.Point(738, 85)
        Me.pctMenuWizardOff.Name = "pctMenuWizardOff"
        Me.pctMenuWizardOff.Size = New System.Drawing.Size(80, 22)
        Me.pctMenuWizardOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuWizardOff.TabIndex = 43
        Me.pctMenuWizardOff.TabStop = False
        Me.pctMenuWizardOff.Visible = False
        '
        'pctMenuWad
        '
        Me.pctMenuWad.Image = CType(resources.GetObject("pctMenuWad.Image"), System.Drawing.Image)
        Me.pctMenuWad.Location = New System.Drawing.Point(369, 30)
        Me.pctMenuWad.Name = "pctMenuWad"
        Me.pctMenuWad.Size = New System.Drawing.Size(78, 22)
        Me.pctMenuWad.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuWad.TabIndex = 47
        Me.pctMenuWad.TabStop = False
        '
        'pctMenuWadOff
        '
        Me.pctMenuWadOff.Image = CType(resources.GetObject("pctMenuWadOff.Image"), System.Drawing.Image)
        Me.pctMenuWadOff.Location = New System.Drawing.Point(753, 127)
        Me.pctMenuWadOff.Name = "pctMenuWadOff"
        Me.pctMenuWadOff.Size = New System.Drawing.Size(78, 22)
        Me.pctMenuWadOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuWadOff.TabIndex = 48
        Me.pctMenuWadOff.TabStop = False
        Me.pctMenuWadOff.Visible = False
        '
        'pctMenuWadOn
        '
        Me.pctMenuWadOn.Image = CType(resources.GetObject("pctMenuWadOn.Image"), System.Drawing.Image)
        Me.pctMenuWadOn.Location = New System.Drawing.Point(761, 155)
        Me.pctMenuWadOn.Name = "pctMenuWadOn"
        Me.pctMenuWadOn.Size = New System.Drawing.Size(78, 22)
        Me.pctMenuWadOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctMenuWadOn.TabIndex = 49
        Me.pctMenuWadOn.TabStop = False
        Me.pctMenuWadOn.Visible = False
        '
        'frmVtexGui
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(724, 520)
        Me.ControlBox = False
        Me.Controls.Add(Me.pctMenuWadOn)
        Me.Controls.Add(Me.pctMenuWadOff)
        Me.Controls.Add(Me.pctMenuWad)
        Me.Controls.Add(Me.UseSourceSDK)
        Me.Controls.Add(Me.pctMenuHelpOff)
        Me.Controls.Add(Me.pctMenu3DPreviewOff)
        Me.Controls.Add(Me.pctMenuBatchOff)
        Me.Controls.Add(Me.pctMenuWizardOff)
        Me.Controls.Add(Me.pctMenuHelpOn)
        Me.Controls.Add(Me.pctMenu3DPreviewOn)
        Me.Controls.Add(Me.pctMenuBatchOn)
        Me.Controls.Add(Me.pctMenuWizardOn)
        Me.Controls.Add(Me.pctMenuHelp)
        Me.Controls.Add(Me.pctMenu3DPreview)
        Me.Controls.Add(Me.pctMenuBatch)
        Me.Controls.Add(Me.pctMenuWizard)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.txtShaderName)
        Me.Controls.Add(Me.txtFolderTexture)
        Me.Controls.Add(Me.txtLTGA)
        Me.Controls.Add(Me.txtLVtex)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLocationVtex)
        Me.Controls.Add(Me.cboGame)
        Me.Controls.Add(Me.chkCompileAll)
        Me.Controls.Add(Me.chkNoPause)
        Me.Controls.Add(Me.chkQuiet)
        Me.Controls.Add(Me.btnOpenFolderSort)
        Me.Controls.Add(Me.btnOpenTga)
        Me.Controls.Add(Me.btnOpenSourceSDK)
        Me.Controls.Add(Me.chkDontCopy)
        Me.Controls.Add(Me.btnSearch2)
        Me.Controls.Add(Me.btnSearch1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnMinimise)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnMakeText)
        Me.Controls.Add(Me.lblCopyrights)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVtexGui"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VTEXGUI"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtLVtex As System.Windows.Forms.TextBox
    Friend WithEvents txtLTGA As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch2 As System.Windows.Forms.Button
    Friend WithEvents txtFolderTexture As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtShaderName As System.Windows.Forms.TextBox
    Friend WithEvents chkDontCopy As System.Windows.Forms.CheckBox
    Friend WithEvents btnOpenSourceSDK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOpenTga As System.Windows.Forms.Button
    Friend WithEvents lblLocationVtex As System.Windows.Forms.Label
    Friend WithEvents UseSourceSDK As System.Windows.Forms.Button
    Friend WithEvents btnSearch1 As System.Windows.Forms.Button
    Friend WithEvents btnOpenFolderSort As System.Windows.Forms.Button
    Friend WithEvents chkCompileAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoPause As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkQuiet As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboGame As System.Windows.Forms.ComboBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pctMenuWizard As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenuBatch As System.Windows.Forms.PictureBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents pctMenu3DPreview As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenuHelp As System.Windows.Forms.PictureBox
    Friend WithEvents btnMakeText As System.Windows.Forms.Button
    Friend WithEvents pctMenuHelpOn As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenu3DPreviewOn As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenuBatchOn As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pctMenuWizardOn As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenuHelpOff As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenu3DPreviewOff As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenuBatchOff As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenuWizardOff As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenuWad As System.Windows.Forms.PictureBox
    Friend WithEvents pctMenuWadOff As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pctMenuWadOn As System.Windows.Forms.PictureBox
    Friend WithEvents btnMinimise As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
