<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard6
#Region "Windows Form Designer generated code "
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso Not (components Is Nothing) Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWizard6))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtLTGA = New System.Windows.Forms.TextBox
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
        Me.btnSearch2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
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
        Me.txtLTGA.Location = New System.Drawing.Point(166, 252)
        Me.txtLTGA.Name = "txtLTGA"
        Me.txtLTGA.Size = New System.Drawing.Size(236, 21)
        Me.txtLTGA.TabIndex = 39
        Me.txtLTGA.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtLTGA, "Select the file you want to convert")
        '
        'btnMinimise
        '
        Me.btnMinimise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinimise.Location = New System.Drawing.Point(672, 4)
        Me.btnMinimise.Name = "btnMinimise"
        Me.btnMinimise.Size = New System.Drawing.Size(20, 16)
        Me.btnMinimise.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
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
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.ForeColor = System.Drawing.Color.FromArgb(CType(251, Byte), CType(251, Byte), CType(251, Byte))
        Me.btnNext.Location = New System.Drawing.Point(396, 334)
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
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(492, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 16)
        Me.Button2.TabIndex = 28
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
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
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(251, Byte), CType(251, Byte), CType(251, Byte))
        Me.Button4.Location = New System.Drawing.Point(284, 334)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(108, 32)
        Me.Button4.TabIndex = 37
        Me.Button4.Text = "<< &Previous"
        '
        'btnOpenTga
        '
        Me.btnOpenTga.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenTga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenTga.Image = CType(resources.GetObject("btnOpenTga.Image"), System.Drawing.Image)
        Me.btnOpenTga.Location = New System.Drawing.Point(406, 252)
        Me.btnOpenTga.Name = "btnOpenTga"
        Me.btnOpenTga.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenTga.TabIndex = 41
        '
        'btnSearch2
        '
        Me.btnSearch2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch2.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.btnSearch2.Location = New System.Drawing.Point(434, 252)
        Me.btnSearch2.Name = "btnSearch2"
        Me.btnSearch2.Size = New System.Drawing.Size(24, 20)
        Me.btnSearch2.TabIndex = 40
        Me.btnSearch2.Text = "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.Label2.Location = New System.Drawing.Point(56, 256)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 17)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Location of &TGAs :"
        '
        'chkDontCopySize
        '
        Me.chkDontCopySize.BackColor = System.Drawing.Color.FromArgb(CType(61, Byte), CType(69, Byte), CType(55, Byte))
        Me.chkDontCopySize.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDontCopySize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDontCopySize.ForeColor = System.Drawing.Color.FromArgb(CType(252, Byte), CType(252, Byte), CType(252, Byte))
        Me.chkDontCopySize.Location = New System.Drawing.Point(182, 278)
        Me.chkDontCopySize.Name = "chkDontCopySize"
        Me.chkDontCopySize.Size = New System.Drawing.Size(276, 16)
        Me.chkDontCopySize.TabIndex = 55
        Me.chkDontCopySize.Text = "Don't copy files if size is not a power of 2"
        Me.chkDontCopySize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDontCopySize.Visible = False
        '
        'frmWizard6
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(75, Byte), CType(87, Byte), CType(68, Byte))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(518, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkDontCopySize)
        Me.Controls.Add(Me.btnOpenTga)
        Me.Controls.Add(Me.btnSearch2)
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
        Me.Name = "frmWizard6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VTEXGUI"
        Me.ResumeLayout(False)

    End Sub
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
	Friend WithEvents btnSearch2 As System.Windows.Forms.Button
	Friend WithEvents txtLTGA As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents chkDontCopySize As System.Windows.Forms.CheckBox
#End Region

End Class
