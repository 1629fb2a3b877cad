' Wizard step asking whether to copy all Tga files from one folder or from different directories,
' then routing to the matching next step. Load shows the instructions and defaults to the folder
' option. The radio handler keeps the mbCopyFolder flag in step with radCopyAll, and btnNext opens
' frmWizard6 when the flag is True or frmWizard7 otherwise. Other buttons go back to frmWizard3,
' return to frmVtexGui or minimize, and pressing the mouse on the form drags it.
Option Strict Off
Option Explicit On 

Public Class frmWizard5
    Inherits System.Windows.Forms.Form

    Const HTCAPTION As Short = 2
    Const WM_NCLBUTTONDOWN As Short = &HA1
    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
        Private Declare Function ReleaseCapture Lib "user32"() As Integer
        Private Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        Dim lngReturnValue As Long

        Call ReleaseCapture()
        lngReturnValue = SendMessage(Me.Handle.ToInt32(), WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Private Sub frmVtexGui_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim lngReturnValue As Long

        ' Releasing capture and then sending a left-button press on the caption hit area makes
        ' Windows run its own window-move loop, so the form can be dragged from anywhere in its
        ' client area.
        Call ReleaseCapture()
        lngReturnValue = SendMessage(Me.Handle.ToInt32(), WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub frmWizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWizardText.Text = "You can now choose to copy all the Tga in a folder so they can all be converted at the same time " _
            & "or choose to copy all the Tga from different directories." & vbNewLine + vbNewLine _
            & "Click on Next to continue"
        ' The flag is set directly because checking a radio button that is already checked raises
        ' no CheckedChanged, which would leave the flag unset.
        mbCopyFolder = True

        radCopyAll.Checked = True
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmVtex As New frmVtexGui
        ' Each navigation closes this form before showing the next one, so only one wizard step
        ' stays open.
        Me.Close()
        frmVtex.Show()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub btnNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click
        If mbCopyFolder Then
            Dim frmWizard6 As New frmWizard6
            Me.Close()
            frmWizard6.Show()
        ElseIf Not mbCopyFolder Then
            Dim frmWizard7 As New frmWizard7
            Me.Close()
            frmWizard7.Show()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmWizard3 As New frmWizard3
        Me.Close()
        frmWizard3.Show()
    End Sub

  
    Private Sub radCopyOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCopyAll.CheckedChanged
        ' Any state other than radCopyAll being checked means the different-directories option,
        ' which sends Next to frmWizard7.
        If radCopyAll.Checked = True Then
            mbCopyFolder = True
        Else
            mbCopyFolder = False
        End If
    End Sub
End Class
