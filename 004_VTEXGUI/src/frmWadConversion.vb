' Windows form that converts a chosen WAD file through the Source SDK command-line tools and
' reports progress in txtStatus. The user picks a game, the WAD file and the sourcesdk_content
' folder. btnNext_Click derives the SDK root from that folder and runs xwad.exe, waiting until it
' exits. It then copies the resulting .tga files into the content tree and runs vtex.exe on them.
' The other handlers fill the path boxes, open them in Explorer, let the borderless form be
' dragged and switch back to frmVtexGui.
Partial Public Class frmWadConversion

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler btnSearch1.Click, AddressOf btnSearch1_Click
    End Sub

    ''' <summary>
    ''' Win32 copy, used only by APIFileCopy; the ANSI alias means paths are passed as ANSI strings.
    ''' </summary>
    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Integer) As Integer
    Const HTCAPTION As Short = 2
    Const WM_NCLBUTTONDOWN As Short = &HA1s
    Private Declare Function ReleaseCapture Lib "user32" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        Dim intReturnVal As Long = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    ''' <summary>
    ''' Releasing mouse capture and sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat the
    ''' press as a click on the title bar, so dragging anywhere on the form moves the window.
    ''' </summary>
    Private Sub frmVtexGui_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ReleaseCapture()
        Dim intReturnVal As Long = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A new frmVtexGui instance is created before this form closes and is then shown in its
        ' place.
        Dim frmVtexGui As New frmVtexGui
        Me.Close()
        frmVtexGui.Show()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub UseSourceSDK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseSourceSDK.Click
        Dim strSourceSDK As String
        ' An undefined variable gives Nothing, which VB compares equal to "", so both cases show
        ' the warning. For example, "C:\Steam\sourcesdk" becomes "C:\Steam\sourcesdk_content" in
        ' the path box.
        strSourceSDK = System.Environment.GetEnvironmentVariable("sourcesdk")
        If strSourceSDK = "" Then
            MessageBox.Show("Unable to retreive the sourcesdk path. The environment variable is not defined. You must execute the Source SDK at least one time.", "Environment variable error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            txtLVtex.Text = strSourceSDK & "_content"
        End If
    End Sub
    Private Sub btnOpenSourceSDK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenSourceSDK.Click
        Try
            ' The path is quoted so Explorer accepts folders with spaces; any failure to launch is
            ' silently ignored.
            Shell("explorer.exe " & Chr(34) & txtLVtex.Text & Chr(34), AppWinStyle.MaximizedFocus)
        Catch

        End Try
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim strGameCode, strBackSlash, strGame, strWadPath, strFilename, strFileNameCode, strBaseDirCode, strXWAD, strVtex As String
        Dim strBaseDir As String
        Dim intSlash, intChar As Integer
        If Trim(txtWad.Text) = "" Then
            MessageBox.Show("You must set the path to the Wad file.", "http://www.halflife2.net")
            Exit Sub
        End If
        If Trim(txtLVtex.Text) = "" Then
            MessageBox.Show("You must set the path to the sourcesdk_content folder.", "http://www.halflife2.net")
            Exit Sub
        End If
        Select Case cboGame.SelectedItem
            Case "Half-Life 2"
                strGame = "half-life 2\hl2"
                strGameCode = "hl2"
            Case "Half-Life 2: Deathmatch"
                strGame = "half-life 2 deathmatch\hl2mp"
                strGameCode = "hl2mp"
            Case "Counter-Strike: Source"
                strGame = "counter-strike source\cstrike"
                strGameCode = "cstrike"
        End Select

        Dim strBuildDirectory As String

        ' A trailing backslash is forced so the fixed-length cut below always removes the same
        ' suffix.
        If Microsoft.VisualBasic.Right(txtLVtex.Text, 1) <> "\" Then
            strFilename = txtLVtex.Text & "\"
        Else
            strFilename = txtLVtex.Text
        End If

        ' The 18 characters are "sourcesdk_content\". For "C:\Steam\sourcesdk_content\" the
        ' remaining root "C:\Steam\" is where the game folder and sourcesdk\bin are found. Shorter
        ' input is rejected because Left would get a negative length.
        If Len(strFilename) < 18 Then
            MessageBox.Show("You must set the path to the sourcesdk_content folder.", "http://www.halflife2.net")
            Exit Sub
        End If
        strBaseDir = Microsoft.VisualBasic.Left(strFilename, Len(strFilename) - 18) & strGame
        strBaseDirCode = Chr(34) & Microsoft.VisualBasic.Left(strFilename, Len(strFilename) - 18) & strGame & Chr(34)
        strXWAD = Chr(34) & Microsoft.VisualBasic.Left(strFilename, Len(strFilename) - 18) & "sourcesdk\bin\xwad.exe" & Chr(34)
        strVtex = Microsoft.VisualBasic.Left(strFilename, Len(strFilename) - 18) & "sourcesdk\bin\vtex.exe"
        strWadPath = txtWad.Text

        strFileNameCode = Chr(34) & strWadPath & Chr(34)
        ' This scan keeps the position of the last separator, or 0 if there is none.
        For intChar = 1 To Len(strWadPath) 'Loop for searching for the last \ (or /, which Windows takes too)
            strBackSlash = Mid$(strWadPath, intChar, 1)
            If strBackSlash = "\" Or strBackSlash = "/" Then
                intSlash = intChar
            End If
        Next
        ' For "C:\wads\city.wad", intSlash is 8 and this gives "city.wad". With no separator, the
        ' whole path is kept.
        strBuildDirectory = Microsoft.VisualBasic.Right(strWadPath, Len(strWadPath) - intSlash) 'I'll need this later
        Try
            txtStatus.Text = txtStatus.Text & "Executing xwad..."
            txtStatus.Text = txtStatus.Text & vbCrLf & strXWAD & " -BaseDir " & strBaseDirCode & " -WadFile " & strFileNameCode
            ' DoEvents lets the status box repaint before the blocking Shell call.
            Application.DoEvents()
            ' With Wait True and no timeout, Shell returns only after xwad has finished, so the copy
            ' below sees all of its output.
            Shell(strXWAD & " -BaseDir " & strBaseDirCode & " -WadFile " & strFileNameCode & " -quiet", AppWinStyle.NormalFocus, True, -1)
            Application.DoEvents()
            txtStatus.Text = txtStatus.Text & vbCrLf & "Copying TGA files "
            Application.DoEvents()

            Dim filename, copyfilename, tgaversion, tga_sortto, tga_sortto2 As String
            Dim strSubDirectories() As String
            Dim strFiles() As String
            Dim File As System.IO.FileInfo
            Dim boolDir As Boolean
            ' The last four characters (".wad") are dropped. "city.wad" with hl2 gives
            ' "<content>\hl2\materialsrc\city\" as the destination. tga_sortto2 is the matching
            ' "materialsrc\city\" folder under the game directory, where the .tga files are read
            ' from.
            tga_sortto = strFilename & strGameCode & "\materialsrc\" & Microsoft.VisualBasic.Left(strBuildDirectory, Len(strBuildDirectory) - 4) & "\"
            tga_sortto2 = strBaseDir & "\materialsrc\" & Microsoft.VisualBasic.Left(strBuildDirectory, Len(strBuildDirectory) - 4) & "\"

            ' The destination is created before copying, since File.Copy needs an existing target
            ' folder.
            boolDir = FolderExists(tga_sortto)
            If boolDir = False Then
                txtStatus.Text = txtStatus.Text & vbCrLf & "The folder " & tga_sortto & " doesn't exist, VTEXGUI will create it"
                MkDir(tga_sortto)
            End If

            strSubDirectories = System.IO.Directory.GetDirectories(tga_sortto2)
            copyfilename = tga_sortto
            ' Only files directly in the source folder are copied; the check below matches names
            ' ending in "tga", and existing copies are overwritten.
            strFiles = System.IO.Directory.GetFiles(tga_sortto2)
            For Each filename In strFiles
                File = New System.IO.FileInfo(filename)
                tgaversion = Microsoft.VisualBasic.Right(File.Name, 3)
                If tgaversion = "tga" Then
                    tgaversion = Microsoft.VisualBasic.Left(File.Name, Len(File.Name) - 4)
                    tgaversion = Microsoft.VisualBasic.Right(tgaversion, 1)
                    System.IO.File.Copy(filename, copyfilename & (File.Name), True)
                End If
            Next
            txtStatus.Text = txtStatus.Text & vbCrLf & "The files have been copied succesfully"
            Application.DoEvents()

            txtStatus.Text = txtStatus.Text & vbCrLf & vbCrLf & "Executing vtex..."
            txtStatus.Text = txtStatus.Text & vbCrLf & Chr(34) & strVtex & Chr(34) & " -nopause -mkdir " & Chr(34) & tga_sortto & "*.tga" & Chr(34)
            Application.DoEvents()
            ' Unlike the xwad call, this wait is limited to 8000 ms. After that the method goes on
            ' and reports success even if vtex is still running.
            Shell(Chr(34) & strVtex & Chr(34) & " -nopause -mkdir " & Chr(34) & tga_sortto & "*.tga" & Chr(34), AppWinStyle.NormalFocus, True, 8000)
            Application.DoEvents()

        Catch ex As Exception
            ' Any exception in the block above, including failed copies or folder access, ends up
            ' here with the same xwad-oriented message, and the method stops before the success
            ' text.
            MessageBox.Show(ex.Message & vbCrLf & "The file xwad.exe or the path to the xwad.exe file might be invalid.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtStatus.Text = txtStatus.Text & vbCrLf & "There has been an error when attempting to use xwad"
            txtStatus.Focus()
            txtStatus.Text = txtStatus.Text & vbCrLf
            txtStatus.ScrollToCaret()
            Application.DoEvents()
            Exit Sub
        End Try

        txtStatus.Text = txtStatus.Text & vbCrLf & "Operation successful!"
        ' Focusing the box and calling ScrollToCaret brings the newest status lines into view.
        txtStatus.Focus()
        txtStatus.Text = txtStatus.Text & vbCrLf
        txtStatus.ScrollToCaret()
        Application.DoEvents()

    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenWad.Click
        Try
            Shell("explorer.exe " & Chr(34) & txtWad.Text & Chr(34), AppWinStyle.MaximizedFocus)
        Catch

        End Try
    End Sub
    Private Sub btnSearch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch2.Click
        Dim strLastSavefrom As String
        strLastSavefrom = txtWad.Text
        OpenFileDialog1.FileName = ""
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        ' On cancel or an empty choice, the earlier path is written back, so the text box never
        ' ends up blank from the dialog.
        If result <> DialogResult.OK Or OpenFileDialog1.FileName = "" Then
            txtWad.Text = strLastSavefrom
            Exit Sub
        End If
        txtWad.Text = OpenFileDialog1.FileName
    End Sub
    ''' <summary>
    ''' Browses for the sourcesdk_content folder; on cancel or an empty choice the previous path is kept.
    ''' </summary>
    Private Sub btnSearch1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strLastSavefrom As String
        strLastSavefrom = txtLVtex.Text
        Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()
        If result <> DialogResult.OK Or FolderBrowserDialog1.SelectedPath = "" Then
            txtLVtex.Text = strLastSavefrom
            Exit Sub
        End If
        txtLVtex.Text = FolderBrowserDialog1.SelectedPath
    End Sub
    Private Sub frmWadConversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These strings must match the Case labels in btnNext_Click exactly, or no game folder is
        ' chosen.
        cboGame.Items.add("Half-Life 2")
        cboGame.Items.add("Half-Life 2: Deathmatch")
        cboGame.Items.add("Counter-Strike: Source")
        ' The game and content path are preset from frmVtexGuicboGame and frmVtexGuitxtLVtex.
        cboGame.SelectedItem = frmVtexGuicboGame
        txtLVtex.Text = frmVtexGuitxtLVtex
    End Sub
    ''' <summary>
    ''' Creates tga_sortto2 if it is missing, logging that to txtStatus, then copies src to dest
    ''' with the Win32 call. When FailIfDestExists is True, an existing dest is not overwritten.
    ''' </summary>
    Public Function APIFileCopy(ByVal src As String, ByVal dest As String, ByVal tga_sortto2 As String, Optional ByVal FailIfDestExists As Boolean = False) As Boolean
        Dim boolDir As Boolean
        boolDir = FolderExists(tga_sortto2)
        If boolDir = False Then
            txtStatus.Text = txtStatus.Text & vbCrLf & "The folder " & tga_sortto2 & " doesn't exist, VTEXGUI will create it"
            MkDir(tga_sortto2)
        End If
        Dim res As Long = CopyFile(src, dest, FailIfDestExists)
        ' CopyFile returns nonzero on success, so any positive result maps to True.
        Return (res > 0)
    End Function
End Class
