' Shows one wizard step that asks for the name of the folder the textures will go in, and moves
' between wizard forms. Next saves the typed name in the shared msFolderWiz and opens frmWizard8.
' Back uses the shared msPrevious string to pick which earlier step to reopen. Each move closes
' this form and shows a new instance of the target form, so no state on the form itself carries
' over.
Option Strict Off
Option Explicit On 
Public Class frmWizard9
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With WM_NCLBUTTONDOWN, this hit-test value makes Windows treat a click as if it were on the
    ''' title bar.
    ''' </summary>
    Const HTCAPTION As Short = 2
    Const WM_NCLBUTTONDOWN As Short = &HA1

    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
    Private Declare Function ReleaseCapture Lib "user32"  () As Integer
    Private Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        Dim lngReturnValue As Long
        ReleaseCapture()
        lngReturnValue = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ''' <summary>
    ''' Lets the user drag the form from anywhere in its client area: releasing capture first lets
    ''' Windows take over the move started by the faked title-bar click.
    ''' </summary>
    Private Sub frmVtexGui_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim lngReturnValue As Long
        ReleaseCapture()
        lngReturnValue = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub frmWizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWizardText.Text = "Write the name of the folder that the textures will be put in. e.g. TestTexture. It's not a path, it's only a folder's name." & vbCrLf & vbCrLf & _
        "Click on Next to continue"
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Wizard8 As New frmVtexGui

        Me.Close()
        Wizard8.Show()


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim frmWiz8 As New frmWizard8
        ' Saved before closing so the value outlives this form; the text is used as typed, and an
        ' empty name is accepted.
        msFolderWiz = txtFolderName.Text
        Me.Close()
        frmWiz8.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' If msPrevious matches none of the four names, this form just closes and no other step is
        ' shown.
        Me.Close()
        If msPrevious = "frmWizard6" Then

            Dim frmWiz6 As New frmWizard6
            frmWiz6.Show()

        ElseIf msPrevious = "frmWizard7" Then

            Dim frmWiz7 As New frmWizard7
            frmWiz7.Show()

        ElseIf msPrevious = "frmWizard4" Then

            Dim frmWiz4 As New frmWizard4
            frmWiz4.Show()

        ElseIf msPrevious = "frmWizard3" Then

            Dim frmWiz3 As New frmWizard3
            frmWiz3.Show()

        End If

    End Sub
    Private Sub radCopyOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mbCopyFolder = True
    End Sub
End Class
