Partial Class frmWizard7
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnMinimise As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblLocationVtex As System.Windows.Forms.Label
    Friend WithEvents txtWizardText As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnOpenTga As System.Windows.Forms.Button
    Friend WithEvents txtLTGA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLTGA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLTGA4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLTGA3 As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenTga2 As System.Windows.Forms.Button
    Friend WithEvents btnSearch2 As System.Windows.Forms.Button
    Friend WithEvents btnOpenTga4 As System.Windows.Forms.Button
    Friend WithEvents btnSearch4 As System.Windows.Forms.Button
    Friend WithEvents btnOpenTga3 As System.Windows.Forms.Button
    Friend WithEvents btnSearch3 As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
    Friend WithEvents chkUse2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUse3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUse4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDontCopySize As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWizard7))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtLTGA = New System.Windows.Forms.TextBox
        Me.txtLTGA2 = New System.Windows.Forms.TextBox
        Me.txtLTGA4 = New System.Windows.Forms.TextBox
        Me.txtLTGA3 = New System.Windows.Forms.TextBox
        Me.btnMinimise = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.pctLogo = New System.Windows.Forms.PictureBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.lblLocationVtex = New System.Windows.Forms.Label
        Me.txtWizardText = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.btnOpenTga = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOpenTga2 = New System.Windows.Forms.Button
        Me.btnSearch2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOpenTga4 = New System.Windows.Forms.Button
        Me.btnSearch4 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnOpenTga3 = New System.Windows.Forms.Button
        Me.btnSearch3 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkUse = New System.Windows.Forms.CheckBox
        Me.chkUse2 = New System.Windows.Forms.CheckBox
        Me.chkUse3 = New System.Windows.Forms.CheckBox
        Me.chkUse4 = New System.Windows.Forms.CheckBox
        Me.chkDontCopySize = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select a folder"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'txtLTGA
        '
        Me.txtLTGA.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.txtLTGA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLTGA.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtLTGA.Location = New System.Drawing.Point(150, 236)
        Me.txtLTGA.Name = "txtLTGA"
        Me.txtLTGA.Size = New System.Drawing.Size(236, 21)
        Me.txtLTGA.TabIndex = 39
        Me.txtLTGA.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtLTGA, "Select the file you want to convert")
        '
        'txtLTGA2
        '
        Me.txtLTGA2.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.txtLTGA2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLTGA2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtLTGA2.Location = New System.Drawing.Point(150, 262)
        Me.txtLTGA2.Name = "txtLTGA2"
        Me.txtLTGA2.Size = New System.Drawing.Size(236, 21)
        Me.txtLTGA2.TabIndex = 43
        Me.txtLTGA2.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtLTGA2, "Select the file you want to convert")
        '
        'txtLTGA4
        '
        Me.txtLTGA4.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.txtLTGA4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLTGA4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtLTGA4.Location = New System.Drawing.Point(150, 314)
        Me.txtLTGA4.Name = "txtLTGA4"
        Me.txtLTGA4.Size = New System.Drawing.Size(236, 21)
        Me.txtLTGA4.TabIndex = 51
        Me.txtLTGA4.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtLTGA4, "Select the file you want to convert")
        '
        'txtLTGA3
        '
        Me.txtLTGA3.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.txtLTGA3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLTGA3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtLTGA3.Location = New System.Drawing.Point(150, 288)
        Me.txtLTGA3.Name = "txtLTGA3"
        Me.txtLTGA3.Size = New System.Drawing.Size(236, 21)
        Me.txtLTGA3.TabIndex = 47
        Me.txtLTGA3.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtLTGA3, "Select the file you want to convert")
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
        Me.pctLogo.Image = CType(resources.GetObject("pctLogo.Image"), System.Drawing.Image)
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
        Me.btnNext.Location = New System.Drawing.Point(396, 380)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(108, 32)
        Me.btnNext.TabIndex = 17
        Me.btnNext.Text = "&Next >>"
        '
        'lblLocationVtex
        '
        Me.lblLocationVtex.AutoSize = True
        Me.lblLocationVtex.BackColor = System.Drawing.Color.Transparent
        Me.lblLocationVtex.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocationVtex.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.lblLocationVtex.Location = New System.Drawing.Point(174, 34)
        Me.lblLocationVtex.Name = "lblLocationVtex"
        Me.lblLocationVtex.Size = New System.Drawing.Size(190, 27)
        Me.lblLocationVtex.TabIndex = 25
        Me.lblLocationVtex.Text = "VTEXGUI Wizard"
        '
        'txtWizardText
        '
        Me.txtWizardText.AcceptsReturn = True
        Me.txtWizardText.AutoSize = False
        Me.txtWizardText.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.txtWizardText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWizardText.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtWizardText.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.txtWizardText.Location = New System.Drawing.Point(174, 62)
        Me.txtWizardText.Multiline = True
        Me.txtWizardText.Name = "txtWizardText"
        Me.txtWizardText.ReadOnly = True
        Me.txtWizardText.Size = New System.Drawing.Size(330, 122)
        Me.txtWizardText.TabIndex = 26
        Me.txtWizardText.TabStop = False
        Me.txtWizardText.Text = ""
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.Label1.Location = New System.Drawing.Point(422, 188)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 19)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Step: 4 / 6"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(251, Byte), CType(251, Byte), CType(251, Byte))
        Me.Button4.Location = New System.Drawing.Point(284, 380)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(108, 32)
        Me.Button4.TabIndex = 37
        Me.Button4.Text = "<< &Previous"
        '
        'btnOpenTga
        '
        Me.btnOpenTga.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenTga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenTga.Image = CType(resources.GetObject("btnOpenTga.Image"), System.Drawing.Image)
        Me.btnOpenTga.Location = New System.Drawing.Point(390, 236)
        Me.btnOpenTga.Name = "btnOpenTga"
        Me.btnOpenTga.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenTga.TabIndex = 41
        '
        'btnSearch
        '
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(418, 236)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch.TabIndex = 40
        Me.btnSearch.Text = "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 17)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Location of TGAs &1 :"
        '
        'btnOpenTga2
        '
        Me.btnOpenTga2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenTga2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenTga2.Image = CType(resources.GetObject("btnOpenTga2.Image"), System.Drawing.Image)
        Me.btnOpenTga2.Location = New System.Drawing.Point(390, 262)
        Me.btnOpenTga2.Name = "btnOpenTga2"
        Me.btnOpenTga2.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenTga2.TabIndex = 45
        '
        'btnSearch2
        '
        Me.btnSearch2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch2.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.btnSearch2.Location = New System.Drawing.Point(418, 262)
        Me.btnSearch2.Name = "btnSearch2"
        Me.btnSearch2.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch2.TabIndex = 44
        Me.btnSearch2.Text = "..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 266)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 17)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Location of TGAs &2 :"
        '
        'btnOpenTga4
        '
        Me.btnOpenTga4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenTga4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenTga4.Image = CType(resources.GetObject("btnOpenTga4.Image"), System.Drawing.Image)
        Me.btnOpenTga4.Location = New System.Drawing.Point(390, 314)
        Me.btnOpenTga4.Name = "btnOpenTga4"
        Me.btnOpenTga4.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenTga4.TabIndex = 53
        '
        'btnSearch4
        '
        Me.btnSearch4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch4.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.btnSearch4.Location = New System.Drawing.Point(418, 314)
        Me.btnSearch4.Name = "btnSearch4"
        Me.btnSearch4.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch4.TabIndex = 52
        Me.btnSearch4.Text = "..."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.Label4.Location = New System.Drawing.Point(28, 318)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 17)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Location of TGAs &4 :"
        '
        'btnOpenTga3
        '
        Me.btnOpenTga3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenTga3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenTga3.Image = CType(resources.GetObject("btnOpenTga3.Image"), System.Drawing.Image)
        Me.btnOpenTga3.Location = New System.Drawing.Point(390, 288)
        Me.btnOpenTga3.Name = "btnOpenTga3"
        Me.btnOpenTga3.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenTga3.TabIndex = 49
        '
        'btnSearch3
        '
        Me.btnSearch3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch3.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.btnSearch3.Location = New System.Drawing.Point(418, 288)
        Me.btnSearch3.Name = "btnSearch3"
        Me.btnSearch3.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch3.TabIndex = 48
        Me.btnSearch3.Text = "..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 292)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 17)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Location of TGAs &3 :"
        '
        'chkUse
        '
        Me.chkUse.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.chkUse.Checked = True
        Me.chkUse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkUse.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.chkUse.Location = New System.Drawing.Point(450, 238)
        Me.chkUse.Name = "chkUse"
        Me.chkUse.Size = New System.Drawing.Size(43, 16)
        Me.chkUse.TabIndex = 54
        Me.chkUse.Text = "Use"
        '
        'chkUse2
        '
        Me.chkUse2.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.chkUse2.Checked = True
        Me.chkUse2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkUse2.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.chkUse2.Location = New System.Drawing.Point(450, 264)
        Me.chkUse2.Name = "chkUse2"
        Me.chkUse2.Size = New System.Drawing.Size(43, 16)
        Me.chkUse2.TabIndex = 55
        Me.chkUse2.Text = "Use"
        '
        'chkUse3
        '
        Me.chkUse3.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.chkUse3.Checked = True
        Me.chkUse3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkUse3.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.chkUse3.Location = New System.Drawing.Point(450, 290)
        Me.chkUse3.Name = "chkUse3"
        Me.chkUse3.Size = New System.Drawing.Size(43, 16)
        Me.chkUse3.TabIndex = 56
        Me.chkUse3.Text = "Use"
        '
        'chkUse4
        '
        Me.chkUse4.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.chkUse4.Checked = True
        Me.chkUse4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkUse4.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.chkUse4.Location = New System.Drawing.Point(450, 316)
        Me.chkUse4.Name = "chkUse4"
        Me.chkUse4.Size = New System.Drawing.Size(43, 16)
        Me.chkUse4.TabIndex = 57
        Me.chkUse4.Text = "Use"
        '
        'chkDontCopySize
        '
        Me.chkDontCopySize.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.chkDontCopySize.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDontCopySize.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkDontCopySize.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.chkDontCopySize.Location = New System.Drawing.Point(166, 340)
        Me.chkDontCopySize.Name = "chkDontCopySize"
        Me.chkDontCopySize.Size = New System.Drawing.Size(276, 16)
        Me.chkDontCopySize.TabIndex = 58
        Me.chkDontCopySize.Text = "Don't copy files if size is not a power of 2"
        Me.chkDontCopySize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDontCopySize.Visible = False
        '
        'frmWizard7
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(518, 426)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkDontCopySize)
        Me.Controls.Add(Me.chkUse4)
        Me.Controls.Add(Me.chkUse3)
        Me.Controls.Add(Me.chkUse2)
        Me.Controls.Add(Me.chkUse)
        Me.Controls.Add(Me.btnOpenTga4)
        Me.Controls.Add(Me.btnSearch4)
        Me.Controls.Add(Me.txtLTGA4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnOpenTga3)
        Me.Controls.Add(Me.btnSearch3)
        Me.Controls.Add(Me.txtLTGA3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnOpenTga2)
        Me.Controls.Add(Me.btnSearch2)
        Me.Controls.Add(Me.txtLTGA2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOpenTga)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtLTGA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtWizardText)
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
        Me.Name = "frmWizard7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VTEXGUI"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
