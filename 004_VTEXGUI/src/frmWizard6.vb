' One step of a wizard that asks for the folder holding the .tga file. The user can type a path or
' pick one with a folder browser, and can open Explorer on the path's parent. Next copies the path
' and the size-copy checkbox into variables declared outside this class, records this form as the
' previous step, and moves on to frmWizard9. The back button returns to frmWizard5 and Button2
' returns to frmVtexGui. Pressing the mouse on the form body drags the form like a title bar.
Option Strict Off
Option Explicit On
Public Class frmWizard6
	Inherits System.Windows.Forms.Form
	Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
	
	Const HTCAPTION As Short = 2
	Const WM_NCLBUTTONDOWN As Short = &HA1S
	Private Declare Function ReleaseCapture Lib "user32"  () As Integer
	Private Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		' btnSearch2_Click has no Handles clause, so its Click wiring happens only here, after
		' InitializeComponent has created the button.
		AddHandler btnSearch2.Click, AddressOf btnSearch2_Click
	End Sub

	Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        Dim ret As Integer
        ReleaseCapture()
		ret = SendMessage((Me.Handle.ToInt32), WM_NCLBUTTONDOWN, HTCAPTION, 0)
		
	End Sub
	Private Sub frmVtexGui_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Const HTCAPTION As Short = 2
        Dim res2 As Integer
        ' Releasing the mouse capture first lets the WM_NCLBUTTONDOWN with HTCAPTION that follows
        ' make Windows treat the press as a click on the caption, so the window moves with the
        ' mouse.
        ReleaseCapture()
		res2 = SendMessage((Me.Handle.ToInt32), WM_NCLBUTTONDOWN, HTCAPTION, 0)
		
	End Sub
	
	Private Sub frmWizard1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		txtWizardText.Text = "This step will determine the location of your .tga file you wish to use. You can type the path of the folder in the textbox below, or click on the '...' button to browse for it." & vbCrLf & vbCrLf & "Click on Next to continue"
		
		
	End Sub
	
	
	
	
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New frmVtexGui
        Me.Close()
        f.Show()
	End Sub
	
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
	End Sub
	
	Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
		msTgaLocation = txtLTGA.Text
		
		' This is set before switching forms so that the next step can tell which form sent it
		' there.
		msPrevious = "frmWizard6"
		If chkDontCopySize.Checked = True Then
			mbDontCopySize = True
		Else
			mbDontCopySize = False
		End If
		
        Dim f As New frmWizard9
        Me.Close()
        f.Show()
	End Sub
	
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim f As New frmWizard5
        Me.Close()
        f.Show()
	End Sub
	
	''' <summary>
	''' Browses for the folder of .tga files; Cancel or an empty choice keeps the typed path.
	''' </summary>
	Private Sub btnSearch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim sCurrentTxt As String = txtLTGA.Text
		Dim Result As DialogResult = FolderBrowserDialog1.ShowDialog()
		If Not Result = DialogResult.OK Or FolderBrowserDialog1.SelectedPath = "" Then
			txtLTGA.Text = sCurrentTxt
		Else
			txtLTGA.Text = FolderBrowserDialog1.SelectedPath
		End If
	End Sub
	
	Private Sub radCopyOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		mbCopyFolder = True
		
	End Sub
	
	''' <summary>
	''' Opens Explorer on the parent of the typed path by cutting at the last backslash (or slash):
	''' "C:\tex\a.tga" has its last "\" at 7, giving "C:\tex". With no backslash, i stays 0, Left
	''' gets -1 and throws; the empty Catch turns that into doing nothing.
	''' </summary>
	Private Sub btnOpenTga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenTga.Click
		Dim tmp As String
        Dim i As Integer
        Dim j As Integer
		
		Dim var As String
		Try 
			var = txtLTGA.Text
			' The loop keeps overwriting i, so afterwards it holds the position of the last
			' separator, not the first.
			For j = 1 To Len(var)
				tmp = Mid(var, j, 1)
				If tmp = "\" Or tmp = "/" Then i = j
			Next j
			If var <> "" Then var = Microsoft.VisualBasic.Left(var, i - 1)
			' Embedded quotes are stripped so the path can be wrapped in a single pair of quotes
			' and still reach explorer.exe as one argument when it contains spaces.
			Shell("explorer.exe " & Chr(34) & Replace(var, Chr(34), "") & Chr(34), AppWinStyle.MaximizedFocus)
		Catch 
		End Try
	End Sub
	
End Class
