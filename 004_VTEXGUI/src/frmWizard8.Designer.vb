<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard8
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
    Friend WithEvents chkNoPause As System.Windows.Forms.CheckBox
    Friend WithEvents chkQuiet As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWizard8))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkNoPause = New System.Windows.Forms.CheckBox
        Me.chkQuiet = New System.Windows.Forms.CheckBox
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
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'chkNoPause
        '
        Me.chkNoPause.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.chkNoPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNoPause.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chkNoPause.Location = New System.Drawing.Point(62, 272)
        Me.chkNoPause.Name = "chkNoPause"
        Me.chkNoPause.Size = New System.Drawing.Size(148, 16)
        Me.chkNoPause.TabIndex = 39
        Me.chkNoPause.Text = "No P&ause"
        Me.ToolTip1.SetToolTip(Me.chkNoPause, "Removes the ""Hit a key to continue"" message that appears when Vtex has finished w" & _
                "orking.")
        '
        'chkQuiet
        '
        Me.chkQuiet.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.chkQuiet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkQuiet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chkQuiet.Location = New System.Drawing.Point(62, 246)
        Me.chkQuiet.Name = "chkQuiet"
        Me.chkQuiet.Size = New System.Drawing.Size(148, 16)
        Me.chkQuiet.TabIndex = 38
        Me.chkQuiet.Text = "&Quiet"
        Me.ToolTip1.SetToolTip(Me.chkQuiet, "When added, this commands will cause Vtex to do its work without producing any ou" & _
                "tput to the console and will not pause when finished.")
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
        Me.btnNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.btnNext.Location = New System.Drawing.Point(396, 334)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(108, 32)
        Me.btnNext.TabIndex = 17
        Me.btnNext.Text = "&Finish >>"
        '
        'lblLocationVtex
        '
        Me.lblLocationVtex.AutoSize = True
        Me.lblLocationVtex.BackColor = System.Drawing.Color.Transparent
        Me.lblLocationVtex.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocationVtex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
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
        Me.txtWizardText.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.txtWizardText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWizardText.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtWizardText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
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
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(68, Byte), Integer))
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
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(422, 188)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 19)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Step: 5 / 6"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(284, 334)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(108, 32)
        Me.Button4.TabIndex = 37
        Me.Button4.Text = "<< &Previous"
        '
        'frmWizard8
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(518, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkNoPause)
        Me.Controls.Add(Me.chkQuiet)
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
        Me.Name = "frmWizard8"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VTEXGUI"
        Me.ResumeLayout(False)

    End Sub

End Class
