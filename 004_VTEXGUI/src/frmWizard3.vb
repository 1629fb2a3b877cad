''' <summary>
''' A wizard step where the user picks how TGA files will be handled. The three radio buttons write
''' 1, 2 or 3 into the shared value miCopyTga, and Next routes on that value to frmWizard4,
''' frmWizard5 or frmWizard9. Each navigation button creates its target form, closes this one, then
''' shows the target. Pressing the mouse anywhere on the form starts a window drag, and Button3
''' minimizes the form.
''' </summary>
Public Class frmWizard3
    Inherits System.Windows.Forms.Form

    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
    
    Private Declare Function ReleaseCapture Lib "user32" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Const HTCAPTION As Short = 2
    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION tells Windows the button went down on a title bar,
    ''' so it runs its own window drag from any point on the form.
    ''' </summary>
    Const WM_NCLBUTTONDOWN As Short = &HA1S

    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        Dim Result As Long
        Result = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)

    End Sub
    Private Sub frmVtexGui_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        ' Mouse capture is released first so the drag that Windows starts can take over the mouse.
        ReleaseCapture()
        Dim l As Long = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fmMain As New VTEXGUI.frmVtexGui
        Me.Close()
        fmMain.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Routing: 1 goes to frmWizard4 and 2 to frmWizard5. Any other value, including 3 from
        ' radDontCopy, goes to frmWizard9.
        If miCopyTga = 1 Then
            Dim fmMain As New VTEXGUI.frmWizard4
            Me.Close()
            fmMain.Show()
        ElseIf miCopyTga = 2 Then
            Dim fmMain As New VTEXGUI.frmWizard5
            Me.Close()
            fmMain.Show()

        Else

            Dim fmMain As New VTEXGUI.frmWizard9
            ' msPrevious is set only on this path, recording this form as where frmWizard9 was
            ' reached from.
            msPrevious = "frmWizard3"
            Me.Close()
            fmMain.Show()


        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fmMain As New VTEXGUI.frmWizardGame
        Me.Close()
        fmMain.Show()
    End Sub

    ''' <summary>
    ''' One handler serves all three radios and fires on both checking and unchecking, so it reads
    ''' the current states rather than the sender. When neither of the first two is checked, the
    ''' value is 3.
    ''' </summary>
    Private Sub radCopy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCopyOne.CheckedChanged, radCopyMultiple.CheckedChanged, radDontCopy.CheckedChanged
        If radCopyOne.Checked Then
            miCopyTga = 1
        ElseIf radCopyMultiple.Checked = True Then
            miCopyTga = 2
        Else
            miCopyTga = 3
        End If

    End Sub


    Private Sub frmWizard3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWizardText.Text = "Now, your can choose if you want to copy one Tga file to the materialsrc folder so it can be compiled. You can also choose the second option if you want to copy all files from a directory. Finally, if your tga files are already in the materialsrc folder, you can choose not to copy any files. " & vbNewLine & vbNewLine & "Click on Next to continue"
    End Sub
End Class
