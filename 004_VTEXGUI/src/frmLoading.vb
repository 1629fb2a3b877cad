''' <summary>
''' Shows a borderless loading screen that the user can drag, and uses timer ticks to load the
''' program's settings from the VtexGui key under HKEY_LOCAL_MACHINE\Software into module-level
''' variables. Each tick performs one stage: it reads a few values and widens pctLoading to match
''' one of several reference picture boxes. The last stage opens either the main form or the first
''' wizard form. Any registry failure stops the timer and falls back to the wizard.
''' </summary>
Public Class frmLoading

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer
''' <summary>
''' Sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat a client-area click as a press on
''' the title bar, which starts a normal window drag.
''' </summary>
Private Const WM_NCLBUTTONDOWN As Short = &HA1
Private Const HTCAPTION As Short = 2

    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        Dim lngReturnValue As Long
        lngReturnValue = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

''' <summary>
''' The entry point runs this form on a single-threaded apartment thread, as Windows Forms requires.
''' </summary>
<STAThread()> _
Public Shared Sub Main()

    Application.Run(New frmLoading)

End Sub

    Private Sub frmLoading_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' The form holds mouse capture after the click. Capture must be released before the
        ' caption message, or Windows will not begin the drag.
        ReleaseCapture()
        Dim lngReturnValue As Long
        lngReturnValue = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)

    End Sub

    ''' <summary>
    ''' Holds the stage number, from 0 to 6. Each tick runs the branch for the current stage and
    ''' then moves to the next one.
    ''' </summary>
    Dim iNbrTimes As Integer = 0
    Private key As Microsoft.Win32.RegistryKey
    Private newkey As Microsoft.Win32.RegistryKey

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Try

            ' The key is opened with write access on every tick. If that fails, for example
            ' because the user lacks rights to HKLM, control goes to Catch.
            key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            newkey = key.CreateSubKey("VtexGui")

            If iNbrTimes = 0 Then
                ' When UseSave is absent, GetValue returns Nothing. VB's = treats Nothing as equal
                ' to "", so the current in-memory values are stored as defaults before they are
                ' read back.
                If newkey.GetValue("UseSave") = "" Then

                    newkey.SetValue("CompileAll", mbCompileAll)
                    newkey.SetValue("DontCopy", mbDontCopy)
                    newkey.SetValue("FolderTexture", msFolderTexture)
                    newkey.SetValue("Game", msGame)
                    newkey.SetValue("LTGA", msLTGA)
                    newkey.SetValue("LVtex", msLVtex)
                    newkey.SetValue("NoPause", mbNoPause)
                    newkey.SetValue("Quiet", mbQuiet)
                    newkey.SetValue("ShaderName", msShaderName)
                    newkey.SetValue("SkipWizard", mbSkipWizard)

                End If

                ' pctLoading acts as a progress bar by taking the size of the next reference
                ' picture box.
                pctLoading.Size = pctLoading2.Size

                iNbrTimes = 1
                Exit Sub

            ElseIf iNbrTimes = 1 Then

                ' GetValue returns Object, and the value is converted implicitly to each
                ' variable's type.
                mbSkipWizard = newkey.GetValue("SkipWizard")
                msLVtex = newkey.GetValue("LVtex")
                msLTGA = newkey.GetValue("LTGA")

                pctLoading.Size = pctLoading3.Size

                iNbrTimes = 2
                Exit Sub

            ElseIf iNbrTimes = 2 Then

                msFolderTexture = newkey.GetValue("FolderTexture")
                msShaderName = newkey.GetValue("ShaderName")

                pctLoading.Size = pctLoading4.Size

                iNbrTimes = 3
                Exit Sub

            ElseIf iNbrTimes = 3 Then

                mbNoPause = newkey.GetValue("NoPause")
                mbCompileAll = newkey.GetValue("CompileAll")
                mbDontCopy = newkey.GetValue("DontCopy")

                pctLoading.Size = pctLoading5.Size

                iNbrTimes = 4
                Exit Sub

            ElseIf iNbrTimes = 4 Then

                msGame = newkey.GetValue("Game")
                mbQuiet = newkey.GetValue("Quiet")

                pctLoading.Size = pctLoading6.Size

                iNbrTimes = 5
                Exit Sub

            ElseIf iNbrTimes = 5 Then

                pctLoading.Size = pctLoading7.Size

                iNbrTimes = 6
                Exit Sub

            ElseIf iNbrTimes = 6 Then

                If mbSkipWizard = True Then

                    Dim frmVtexGui As New VTEXGUI.frmVtexGui

                    ' The timer is disabled before the form is hidden so that no further tick
                    ' opens a second form.
                    Timer1.Enabled = False
                    Me.Hide()
                    frmVtexGui.Show()

                Else

                    Dim frmWizard1 As New VTEXGUI.frmWizard1

                    Timer1.Enabled = False
                    Me.Hide()
                    frmWizard1.Show()

                End If

            End If

        Catch

            ' The fallback always opens the wizard, whatever value SkipWizard had.
            Timer1.Enabled = False
            MessageBox.Show("An error has occured while attempting to read the registry. VtexGUI will stay opened but it might not fully work.", "Registry Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Dim frmWizard1 As New VTEXGUI.frmWizard1
            Me.Hide()
            frmWizard1.Show()

        Finally

            ' This runs on every tick, including the Exit Sub paths. The next tick then reopens
            ' fresh keys.
            If newkey IsNot Nothing Then newkey.Close()
            If key IsNot Nothing Then key.Close()
            newkey = Nothing
            key = Nothing

        End Try

    End Sub

End Class
