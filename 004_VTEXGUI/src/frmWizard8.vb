' One step of a wizard: it lets the user drag the window by pressing anywhere on the form, stores
' the Quiet and No Pause choices, and moves to other forms. The mouse handlers release capture and
' post a title-bar click so Windows runs its own move loop. Each navigation button creates the
' target form, closes this one, then shows the new one. Only Next copies the checkbox states into
' mbQuietWiz and mbNoPauseWiz before leaving.
Option Strict Off
Option Explicit On
Public Class frmWizard8
    Inherits System.Windows.Forms.Form
    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
    Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Const HTCAPTION As Short = 2
    ''' <summary>
    ''' With HTCAPTION as wParam, this message makes Windows treat the press as a click on the
    ''' caption, which starts a window drag.
    ''' </summary>
    Const WM_NCLBUTTONDOWN As Short = &HA1S


    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        Dim lTmp As Long
        Call ReleaseCapture()
        lTmp = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub frmVtexGui_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim lTmp As Long
        ' Capture must be released first, or the form would keep the mouse and the system move
        ' loop could not take over.
        Call ReleaseCapture()
        lTmp = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub frmWizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWizardText.Text = "Check the Quiet option if you do not want to receive any feedbacks on what Vtex is doing. Check the No Pause checkbox if you do not want the 'Press any key to continue' message at the end of the compile." & vbCrLf & vbCrLf & "Click on Next to continue"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The next form is built before Me.Close, so it exists when Show is called.
        Dim vtex As New frmVtexGui
        Me.Close()
        vtex.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim vtex As New frmWizardFinal
        ' These flags are written before closing, so the final wizard form can read the choices
        ' after this form is gone.
        mbQuietWiz = chkQuiet.Checked
        mbNoPauseWiz = chkNoPause.Checked
        Me.Close()
        vtex.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim vtex As New frmWizard9
        Me.Close()
        vtex.Show()
    End Sub

    Private Sub radCopyOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mbCopyFolder = True
    End Sub
End Class
