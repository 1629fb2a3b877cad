' First page of the wizard, shown as a form dragged by its body rather than a title bar. On load
' it fills the intro text and sets the checkbox from the module-level flag mbSkipWizard. Skip and
' Next save the checkbox to the SkipWizard value under HKLM\Software\VtexGui as "1" or "0" and
' update the flag. They then close this form and open either the main window or the second wizard
' page.
Imports System.Drawing.Bitmap
Imports Microsoft.Win32
Imports System.Drawing.Image
Imports System.Windows.Forms
Imports System.Drawing.Color
Public Class frmWizard1

    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat a click anywhere on the form as
    ''' a click on the caption, so the user can drag the window.
    ''' </summary>
    Private Const HTCAPTION As Short = 2
    Private Const WM_NCLBUTTONDOWN As Short = &HA1S
    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
    Private Declare Function ReleaseCapture Lib "user32" () As Int32
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Int32, ByVal wMsg As Int32, ByVal wParam As Int32, ByRef lParam As Integer) As Int32

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        Dim lngReturnValue As Long
        ' Must use lngReturnValue because Windows expects
        ' a return variable from this self-generated
        ' window message.
        ReleaseCapture()
        lngReturnValue = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Private Sub frmVtexGui_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim lngReturnValue As Long
        ' Mouse capture is released first so that Windows can start its own window move loop.
        ReleaseCapture()
        lngReturnValue = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Private Sub frmWizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtWizardText.Text = "Welcome to the VtexGui wizard. This wizard is designed to help you make your .vmt and .vtf files." & vbCrLf & vbCrLf & "Click on the checkbox below if you do not want to see this wizard again next time you open VTEXGUI. Click on the Skip button to go directly to the main window." & vbCrLf & vbCrLf & "Click on Next to continue"
        chkSkip.Checked = mbSkipWizard

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Both buttons share this handler, and the sender's Name picks the next form.
    ''' </summary>
    Private Sub btnSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkip.Click, btnNext.Click
        Dim objWizard As New frmWizard2
        Dim objForm As New frmVtexGui
        Dim objSkip As Microsoft.Win32.RegistryKey
        Dim objSkipPath As Microsoft.Win32.RegistryKey
        Dim strSkip As String

        ' The flag is updated before the registry write, so this session keeps the choice even if
        ' the write fails.
        If chkSkip.Checked = True Then
            strSkip = "1"
            mbSkipWizard = True
        Else
            strSkip = "0"
            mbSkipWizard = False
        End If

        ' Writing under LocalMachine needs write access, so access and security errors are ignored
        ' and the wizard goes on without saving.
        Try
            objSkip = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            objSkipPath = objSkip.CreateSubKey("VtexGui")
            objSkipPath.SetValue("SkipWizard", strSkip)
            objSkipPath.Close()
        Catch ex As UnauthorizedAccessException
        Catch ex As System.Security.SecurityException
        Finally
            ' The VtexGui key is closed inside the Try; Finally closes the Software key on every
            ' path.
            If objSkip IsNot Nothing Then objSkip.Close()
        End Try

        Me.Close()

        Select Case sender.name
            Case "btnSkip"
                objForm.Show()

            Case Else
                objWizard.Show()
        End Select

    End Sub
    ''' <summary>
    ''' This button opens the main window without saving the checkbox state.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim objForm As New frmVtexGui
        Me.Close()
        objForm.Show()
    End Sub

End Class
