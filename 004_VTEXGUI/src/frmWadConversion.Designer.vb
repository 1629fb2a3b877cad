Partial Class frmWadConversion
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnMinimise As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblLocationVtex As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents UseSourceSDK As System.Windows.Forms.Button
    Friend WithEvents btnOpenSourceSDK As System.Windows.Forms.Button
    Friend WithEvents txtLVtex As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSearch1 As System.Windows.Forms.Button
    Friend WithEvents txtWad As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenWad As System.Windows.Forms.Button
    Friend WithEvents lblLocationWad As System.Windows.Forms.Label
    Friend WithEvents btnSearch2 As System.Windows.Forms.Button
    Friend WithEvents cboGame As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWadConversion))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtLVtex = New System.Windows.Forms.TextBox
        Me.cboGame = New System.Windows.Forms.ComboBox
        Me.txtWad = New System.Windows.Forms.TextBox
        Me.btnMinimise = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.pctLogo = New System.Windows.Forms.PictureBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.lblLocationVtex = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.UseSourceSDK = New System.Windows.Forms.Button
        Me.btnOpenSourceSDK = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSearch1 = New System.Windows.Forms.Button
        Me.btnOpenWad = New System.Windows.Forms.Button
        Me.lblLocationWad = New System.Windows.Forms.Label
        Me.btnSearch2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select a folder"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "wad"
        Me.OpenFileDialog1.Filter = "WAD Files  (*.wad) | *.wad"
        Me.OpenFileDialog1.Title = "Select a WAD file"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'txtLVtex
        '
        Me.txtLVtex.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.txtLVtex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLVtex.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtLVtex.Location = New System.Drawing.Point(196, 220)
        Me.txtLVtex.Name = "txtLVtex"
        Me.txtLVtex.Size = New System.Drawing.Size(236, 21)
        Me.txtLVtex.TabIndex = 32
        Me.txtLVtex.Text = "C:\Program Files\Valve\Steam\SteamApps\your@email.com\sourcesdk_content\"
        Me.ToolTip1.SetToolTip(Me.txtLVtex, "Make sure there is a \ at the end of the path. e.g. C:\Program Files\Valve\Steam\" & _
        "SteamApps\your@email.com\sourcesdk_content\")
        '
        'cboGame
        '
        Me.cboGame.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.cboGame.DisplayMember = "Half-Life 2"
        Me.cboGame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGame.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.cboGame.Location = New System.Drawing.Point(196, 294)
        Me.cboGame.Name = "cboGame"
        Me.cboGame.Size = New System.Drawing.Size(236, 21)
        Me.cboGame.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.cboGame, "Select the game you want to create the textures for")
        '
        'txtWad
        '
        Me.txtWad.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.txtWad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWad.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtWad.Location = New System.Drawing.Point(196, 268)
        Me.txtWad.Name = "txtWad"
        Me.txtWad.Size = New System.Drawing.Size(236, 21)
        Me.txtWad.TabIndex = 38
        Me.txtWad.Text = ""
        '
        'btnMinimise
        '
        Me.btnMinimise.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMinimise.Location = New System.Drawing.Point(672, 4)
        Me.btnMinimise.Name = "btnMinimise"
        Me.btnMinimise.Size = New System.Drawing.Size(20, 16)
        Me.btnMinimise.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(696, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 16)
        Me.Button1.TabIndex = 14
        '
        'pctLogo
        '
        Me.pctLogo.Location = New System.Drawing.Point(12, 36)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(150, 150)
        Me.pctLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctLogo.TabIndex = 15
        Me.pctLogo.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNext.ForeColor = System.Drawing.Color.FromArgb(CType(251, Byte), CType(251, Byte), CType(251, Byte))
        Me.btnNext.Location = New System.Drawing.Point(396, 334)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(108, 32)
        Me.btnNext.TabIndex = 17
        Me.btnNext.Text = "&Convert"
        '
        'lblLocationVtex
        '
        Me.lblLocationVtex.AutoSize = True
        Me.lblLocationVtex.BackColor = System.Drawing.Color.Transparent
        Me.lblLocationVtex.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocationVtex.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.lblLocationVtex.Location = New System.Drawing.Point(12, 34)
        Me.lblLocationVtex.Name = "lblLocationVtex"
        Me.lblLocationVtex.Size = New System.Drawing.Size(271, 27)
        Me.lblLocationVtex.TabIndex = 25
        Me.lblLocationVtex.Text = "WAD To VTF Conversion"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(492, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 16)
        Me.Button2.TabIndex = 28
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(468, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 16)
        Me.Button3.TabIndex = 27
        '
        'UseSourceSDK
        '
        Me.UseSourceSDK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.UseSourceSDK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseSourceSDK.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.UseSourceSDK.Location = New System.Drawing.Point(296, 242)
        Me.UseSourceSDK.Name = "UseSourceSDK"
        Me.UseSourceSDK.Size = New System.Drawing.Size(136, 20)
        Me.UseSourceSDK.TabIndex = 35
        Me.UseSourceSDK.Text = "Use %sourcesdk% path"
        '
        'btnOpenSourceSDK
        '
        Me.btnOpenSourceSDK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenSourceSDK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenSourceSDK.Image = CType(resources.GetObject("btnOpenSourceSDK.Image"), System.Drawing.Image)
        Me.btnOpenSourceSDK.Location = New System.Drawing.Point(436, 220)
        Me.btnOpenSourceSDK.Name = "btnOpenSourceSDK"
        Me.btnOpenSourceSDK.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenSourceSDK.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 17)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Sourcesdk_content &folder :"
        '
        'btnSearch1
        '
        Me.btnSearch1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch1.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.btnSearch1.Location = New System.Drawing.Point(464, 220)
        Me.btnSearch1.Name = "btnSearch1"
        Me.btnSearch1.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch1.TabIndex = 33
        Me.btnSearch1.Text = "..."
        '
        'btnOpenWad
        '
        Me.btnOpenWad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenWad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenWad.Image = CType(resources.GetObject("btnOpenWad.Image"), System.Drawing.Image)
        Me.btnOpenWad.Location = New System.Drawing.Point(436, 268)
        Me.btnOpenWad.Name = "btnOpenWad"
        Me.btnOpenWad.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenWad.TabIndex = 40
        '
        'lblLocationWad
        '
        Me.lblLocationWad.AutoSize = True
        Me.lblLocationWad.BackColor = System.Drawing.Color.Transparent
        Me.lblLocationWad.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.lblLocationWad.Location = New System.Drawing.Point(64, 272)
        Me.lblLocationWad.Name = "lblLocationWad"
        Me.lblLocationWad.Size = New System.Drawing.Size(128, 17)
        Me.lblLocationWad.TabIndex = 37
        Me.lblLocationWad.Text = "Location of &WAD file :"
        '
        'btnSearch2
        '
        Me.btnSearch2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch2.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.btnSearch2.Location = New System.Drawing.Point(464, 268)
        Me.btnSearch2.Name = "btnSearch2"
        Me.btnSearch2.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch2.TabIndex = 39
        Me.btnSearch2.Text = "..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.Label1.Location = New System.Drawing.Point(144, 298)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 17)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "&Game :"
        '
        'txtStatus
        '
        Me.txtStatus.AcceptsReturn = True
        Me.txtStatus.AutoSize = False
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.ForeColor = System.Drawing.Color.FromArgb(CType(251, Byte), CType(251, Byte), CType(251, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(12, 62)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(492, 136)
        Me.txtStatus.TabIndex = 43
        Me.txtStatus.Text = ""
        '
        'frmWadConversion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(518, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboGame)
        Me.Controls.Add(Me.btnOpenWad)
        Me.Controls.Add(Me.txtWad)
        Me.Controls.Add(Me.lblLocationWad)
        Me.Controls.Add(Me.btnSearch2)
        Me.Controls.Add(Me.UseSourceSDK)
        Me.Controls.Add(Me.btnOpenSourceSDK)
        Me.Controls.Add(Me.txtLVtex)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSearch1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.lblLocationVtex)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.pctLogo)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnMinimise)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWadConversion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VTEXGUI"
        Me.ResumeLayout(False)

    End Sub

End Class
