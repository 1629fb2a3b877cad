' One step of a wizard where the user picks up to four folders of Tga files, each switched on by
' its own checkbox, typed in, chosen with a folder browser, or opened in Explorer. Pressing Next
' copies the checked folders and the don't-copy-size option into shared fields of _Module, notes
' this step in msPrevious, then closes this form and shows frmWizard9. Other buttons open
' frmWizard5 or frmVtexGui, or minimize the window. A mouse press anywhere on the form drags it
' like a title bar.
Option Strict Off
Option Explicit On
Public Class frmWizard7
    ''' <summary>
    ''' These are the Windows message for a left press in the non-client area and the hit-test code
    ''' for the caption.
    ''' </summary>
    Const WM_NCLBUTTONDOWN As Short = &HA1S
    Const HTCAPTION As Short = 2

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The four search buttons share one handler, wired here in code. It tells them apart by
        ' the sender's Name.
        AddHandler btnSearch2.Click, AddressOf btnSearch_Click
        AddHandler btnSearch4.Click, AddressOf btnSearch_Click
        AddHandler btnSearch3.Click, AddressOf btnSearch_Click
        AddHandler btnSearch.Click, AddressOf btnSearch_Click
    End Sub

    Private Declare Function ReleaseCapture Lib "user32" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

#Region "Messy routine that makes Nonstandard Form Draggable"
    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        SendMessage(Me.Handle.ToInt32(), WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
#End Region

#Region "Move Form"
    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long

#End Region

    ''' <summary>
    ''' ReleaseCapture drops the mouse capture the form took on the press. Windows then gets a
    ''' caption click, so moving the mouse drags the whole window.
    ''' </summary>
    Private Sub frmVtexGui_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ReleaseCapture()
        SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ''' <summary>
    ''' Each vbCrLf pair leaves a blank line between the instructions and the Next hint.
    ''' </summary>
    Private Sub frmWizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set form's text
        Me.txtWizardText.Text = "You can now select up to 4 different directories where your Tga files are located. All the Tga in those directories will be copied in the materialsrc folder. You can type the path of the folders in the textboxes below, or click on the '...' button to browse for them." & vbCrLf & vbCrLf & "Click on Next to continue"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The main window is created first, and then this step closes and it is shown in its
        ' place.
        Dim frmVtex As New frmVtexGui
        Me.Close()
        frmVtex.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' The next form is built up front and only shown after every choice has been saved to
        ' _Module.
        Dim frm8 As New frmWizard9

        ' The step name goes into shared module state, where the other forms can read it.
        _Module.msPrevious = "frmWizard7"
        'location of the tgas
        If chkDontCopySize.Checked = True Then
            _Module.mbDontCopySize = True
        Else
            _Module.mbDontCopySize = False
        End If

        ' An unchecked folder is saved as an empty string, so text left in a disabled box is
        ' dropped. For example, if only chkUse2 is checked, msTgaLocation, msTgaLocation3 and
        ' msTgaLocation4 all become "".
        If chkUse.Checked = True Then
            _Module.msTgaLocation = Me.txtLTGA.Text
        Else
            _Module.msTgaLocation = ""
        End If

        If chkUse2.Checked = True Then
            _Module.msTgaLocation2 = Me.txtLTGA2.Text
        Else
            _Module.msTgaLocation2 = ""
        End If

        If chkUse3.Checked = True Then
            _Module.msTgaLocation3 = Me.txtLTGA3.Text
        Else
            _Module.msTgaLocation3 = ""
        End If

        If chkUse4.Checked = True Then
            _Module.msTgaLocation4 = Me.txtLTGA4.Text
        Else
            _Module.msTgaLocation4 = ""
        End If

        Me.Close()
        frm8.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm5 As New frmWizard5
        Me.Close()
        frm5.Show()

    End Sub

    Private Sub radCopyOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _Module.mbCopyFolder = True
    End Sub

    Private Sub btnOpenTga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenTga.Click, btnOpenTga2.Click, btnOpenTga3.Click, btnOpenTga4.Click
        Try
            Dim strPath, strLetter As String
            Dim Index, j As Integer

            ' With Option Strict Off, sender.name is resolved at run time, and each button name
            ' maps to its own textbox.
            If sender.name = "btnOpenTga" Then
                strPath = Me.txtLTGA.Text
            ElseIf sender.name = "btnOpenTga2" Then
                strPath = Me.txtLTGA2.Text
            ElseIf sender.name = "btnOpenTga3" Then
                strPath = Me.txtLTGA3.Text
            ElseIf sender.name = "btnOpenTga4" Then
                strPath = Me.txtLTGA4.Text
            End If

            ' Finds the last backslash (or slash) so the path can be cut back one level. For example,
            ' "C:\tga\set1" has its last "\" at 7, so Left keeps 6 characters and gives "C:\tga".
            ' A path ending in "\", like "C:\tga\", gives "C:\tga".
            For j = 1 To Len(strPath)
                strLetter = Mid(strPath, j, 1)
                If strLetter = "\" Or strLetter = "/" Then
                    Index = j
                End If
            Next j
            ' An empty path skips the cut. A non-empty path with no slash leaves Index at 0, so
            ' Left gets -1 and throws, and the empty Catch ends the handler without opening
            ' Explorer.
            If strPath <> "" Then
                strPath = Strings.Left(strPath, Index - 1)
            End If

            ' Stray quotes are removed so the path can be wrapped in a single pair. A path with
            ' spaces then reaches explorer.exe as one argument.
            strPath = Replace(strPath, Chr(34), "")
            Shell("explorer.exe " & Chr(34) & strPath & Chr(34), AppWinStyle.MaximizedFocus)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Browses for one of the four folders, picked by the sender's Name as btnOpenTga_Click does.
    ''' Cancel or an empty choice keeps the folder that was there.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txtFolder As TextBox
        If sender.name = "btnSearch" Then
            txtFolder = Me.txtLTGA
        ElseIf sender.name = "btnSearch2" Then
            txtFolder = Me.txtLTGA2
        ElseIf sender.name = "btnSearch3" Then
            txtFolder = Me.txtLTGA3
        Else
            txtFolder = Me.txtLTGA4
        End If

        Dim Result As DialogResult = FolderBrowserDialog1.ShowDialog()
        If Result = DialogResult.OK And FolderBrowserDialog1.SelectedPath <> "" Then
            txtFolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Each change flips Enabled on the textbox and both of its buttons rather than setting it from
    ''' Checked. They therefore stay in step with the checkbox only if their starting Enabled state
    ''' matches its starting Checked state.
    ''' </summary>
    Private Sub chkUse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUse.CheckedChanged, chkUse2.CheckedChanged, chkUse3.CheckedChanged, chkUse4.CheckedChanged

        If sender.name = "chkUse" Then
            Me.txtLTGA.Enabled = Not txtLTGA.Enabled
            Me.btnOpenTga.Enabled = Not btnOpenTga.Enabled
            Me.btnSearch.Enabled = Not btnSearch.Enabled
        ElseIf sender.name = "chkUse2" Then
            Me.txtLTGA2.Enabled = Not txtLTGA2.Enabled
            Me.btnOpenTga2.Enabled = Not btnOpenTga2.Enabled
            Me.btnSearch2.Enabled = Not btnSearch2.Enabled
        ElseIf sender.name = "chkUse3" Then
            Me.txtLTGA3.Enabled = Not txtLTGA3.Enabled
            Me.btnOpenTga3.Enabled = Not btnOpenTga3.Enabled
            Me.btnSearch3.Enabled = Not btnSearch3.Enabled
        ElseIf sender.name = "chkUse4" Then
            Me.txtLTGA4.Enabled = Not txtLTGA4.Enabled
            Me.btnOpenTga4.Enabled = Not btnOpenTga4.Enabled
            Me.btnSearch4.Enabled = Not btnSearch4.Enabled
        End If
    End Sub

End Class
