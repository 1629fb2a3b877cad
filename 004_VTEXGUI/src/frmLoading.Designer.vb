Partial Class frmLoading
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnMinimise As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pctLoading As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pctLoading2 As System.Windows.Forms.PictureBox
    Friend WithEvents pctLoading3 As System.Windows.Forms.PictureBox
    Friend WithEvents pctLoading4 As System.Windows.Forms.PictureBox
    Friend WithEvents pctLoading5 As System.Windows.Forms.PictureBox
    Friend WithEvents pctLoading6 As System.Windows.Forms.PictureBox
    Friend WithEvents pctLoading7 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLoading))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnMinimise = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.pctLoading = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pctLoading2 = New System.Windows.Forms.PictureBox
        Me.pctLoading3 = New System.Windows.Forms.PictureBox
        Me.pctLoading4 = New System.Windows.Forms.PictureBox
        Me.pctLoading5 = New System.Windows.Forms.PictureBox
        Me.pctLoading6 = New System.Windows.Forms.PictureBox
        Me.pctLoading7 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'btnMinimise
        '
        Me.btnMinimise.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMinimise.Location = New System.Drawing.Point(672, 4)
        Me.btnMinimise.Name = "btnMinimise"
        Me.btnMinimise.Size = New System.Drawing.Size(20, 16)
        Me.btnMinimise.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(696, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 16)
        Me.Button1.TabIndex = 14
        '
        'pctLoading
        '
        Me.pctLoading.Image = CType(resources.GetObject("pctLoading.Image"), System.Drawing.Image)
        Me.pctLoading.Location = New System.Drawing.Point(21, 60)
        Me.pctLoading.Name = "pctLoading"
        Me.pctLoading.Size = New System.Drawing.Size(1, 41)
        Me.pctLoading.TabIndex = 15
        Me.pctLoading.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'pctLoading2
        '
        Me.pctLoading2.Image = CType(resources.GetObject("pctLoading2.Image"), System.Drawing.Image)
        Me.pctLoading2.Location = New System.Drawing.Point(72, 78)
        Me.pctLoading2.Name = "pctLoading2"
        Me.pctLoading2.Size = New System.Drawing.Size(24, 41)
        Me.pctLoading2.TabIndex = 16
        Me.pctLoading2.TabStop = False
        Me.pctLoading2.Visible = False
        '
        'pctLoading3
        '
        Me.pctLoading3.Image = CType(resources.GetObject("pctLoading3.Image"), System.Drawing.Image)
        Me.pctLoading3.Location = New System.Drawing.Point(107, 79)
        Me.pctLoading3.Name = "pctLoading3"
        Me.pctLoading3.Size = New System.Drawing.Size(53, 41)
        Me.pctLoading3.TabIndex = 17
        Me.pctLoading3.TabStop = False
        Me.pctLoading3.Visible = False
        '
        'pctLoading4
        '
        Me.pctLoading4.Image = CType(resources.GetObject("pctLoading4.Image"), System.Drawing.Image)
        Me.pctLoading4.Location = New System.Drawing.Point(181, 78)
        Me.pctLoading4.Name = "pctLoading4"
        Me.pctLoading4.Size = New System.Drawing.Size(70, 41)
        Me.pctLoading4.TabIndex = 18
        Me.pctLoading4.TabStop = False
        Me.pctLoading4.Visible = False
        '
        'pctLoading5
        '
        Me.pctLoading5.Image = CType(resources.GetObject("pctLoading5.Image"), System.Drawing.Image)
        Me.pctLoading5.Location = New System.Drawing.Point(163, 15)
        Me.pctLoading5.Name = "pctLoading5"
        Me.pctLoading5.Size = New System.Drawing.Size(161, 41)
        Me.pctLoading5.TabIndex = 19
        Me.pctLoading5.TabStop = False
        Me.pctLoading5.Visible = False
        '
        'pctLoading6
        '
        Me.pctLoading6.Image = CType(resources.GetObject("pctLoading6.Image"), System.Drawing.Image)
        Me.pctLoading6.Location = New System.Drawing.Point(83, 54)
        Me.pctLoading6.Name = "pctLoading6"
        Me.pctLoading6.Size = New System.Drawing.Size(255, 41)
        Me.pctLoading6.TabIndex = 20
        Me.pctLoading6.TabStop = False
        Me.pctLoading6.Visible = False
        '
        'pctLoading7
        '
        Me.pctLoading7.Image = CType(resources.GetObject("pctLoading7.Image"), System.Drawing.Image)
        Me.pctLoading7.Location = New System.Drawing.Point(25, 72)
        Me.pctLoading7.Name = "pctLoading7"
        Me.pctLoading7.Size = New System.Drawing.Size(333, 41)
        Me.pctLoading7.TabIndex = 21
        Me.pctLoading7.TabStop = False
        Me.pctLoading7.Visible = False
        '
        'frmLoading
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(375, 127)
        Me.ControlBox = False
        Me.Controls.Add(Me.pctLoading7)
        Me.Controls.Add(Me.pctLoading6)
        Me.Controls.Add(Me.pctLoading5)
        Me.Controls.Add(Me.pctLoading4)
        Me.Controls.Add(Me.pctLoading3)
        Me.Controls.Add(Me.pctLoading2)
        Me.Controls.Add(Me.pctLoading)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnMinimise)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoading"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VTEXGUI"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
