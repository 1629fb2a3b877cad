Public Class frmVtexGui
    Inherits System.Windows.Forms.Form
    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Integer) As Integer
    ''' <summary>
    ''' Sending a non-client left click on the caption makes Windows start a normal window drag.
    ''' This is how the borderless form is moved.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Int16 = &HA1
    Private Const HTCAPTION As Int16 = 2
    Private Declare Function ReleaseCapture Lib "user32" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler btnSearch1.Click, AddressOf btnSearch1_Click_1
    End Sub

    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub btnMakeText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeText.Click
        Dim sArgs As String
        Dim sFolderTexture As String
        Dim sTga, sContinue As Boolean
        Dim txtFolderTexture2, sLVtex, sVtex_exe, sVtex_exe_loc, sTga_sortto, sTga_sortto2, sShaderName, sTga_location, sTGA_Name, strMessage As String 'Dimo everything.
        Dim iLoopSort, slash_loc, sTga_short As Integer
        Dim schar As Char
        sArgs = ""
        sVtex_exe_loc = ""
        sVtex_exe = "hl2"
        sFolderTexture = ""
        ' sFolderTexture collects the command-line switches, each with a leading space, so they
        ' can be joined directly after the quoted exe path.
        If chkQuiet.Checked = True Then ' If the followint variables are checked, they will be added to the Command-line.
            sFolderTexture = sFolderTexture & " -quiet"
        End If
        If chkNoPause.Checked = True Then
            sFolderTexture = sFolderTexture & " -nopause"
        End If
        ' If no game is selected, the "hl2" set above is kept.
        Select Case cboGame.SelectedItem
            Case "Half-Life 2"
                sVtex_exe = "hl2"
            Case "Half-Life 2: Deathmatch"
                sVtex_exe = "hl2mp"
            Case "Counter-Strike: Source"
                sVtex_exe = "cstrike"
        End Select
        txtFolderTexture2 = txtFolderTexture.Text ' Doing some checks, if this happens, remove it, etc.
        For iLoopSort = 1 To Len(txtFolderTexture2)
            schar = Mid(txtFolderTexture2, iLoopSort, 1) ' What the fuck do we split up the texture name into a character? Oh yeah! So fuckin we can check if it's NUMERIC, ALPHABETICAL, HYPHEN, SPACE, etc. If we have "~@@" in our texture name, VTEXGUI Will just be like WTF IS THIS???.
            ' Only these characters are kept: digits 48-57, A-Z 65-90, a-z 97-122, hyphen 45 and
            ' underscore 95. Any other character is blanked here and stripped after the loop, so
            ' "My Tex!" becomes "MyTex".
            If (Asc(schar) < 48 Or Asc(schar) > 57) And (Asc(schar) <= 64 Or Asc(schar) >= 91) And (Asc(schar) <= 96 Or Asc(schar) >= 123) And Asc(schar) <> 45 And Asc(schar) <> 95 Then ' Yup filter out all characters like ~,@,/ ETC And Also ALLOW Those Sweet Sweet Numerics.
                ' The Mid assignment keeps the string length the same, so the loop index stays
                ' aligned with the characters still to be checked.
                Mid(txtFolderTexture2, iLoopSort, 1) = " " ' Replace Character with a blank
            End If
            If Asc(schar) = 32 Then ' If it a space, MIRCit NOW to a non-space.
                txtFolderTexture2.Remove(iLoopSort - 1, 1)
            End If
        Next iLoopSort
        txtFolderTexture2 = txtFolderTexture2.Replace(" ", "") ' Remove the blank.
        txtFolderTexture.Text = txtFolderTexture2
        ' The trailing slash is needed because the file name or "*.tga" is joined straight onto
        ' sTga_sortto.
        txtFolderTexture2 = txtFolderTexture2 & "\"
        If Microsoft.VisualBasic.Right(txtLVtex.Text, 1) <> "\" Then ' If the path does not have a \ at the end
            sLVtex = txtLVtex.Text & "\" ' Add one.
        Else
            sLVtex = txtLVtex.Text ' Else, use the users path, cause, it will most likely be the right one.
        End If
        ' Left drops the last 18 characters, which is exactly "sourcesdk_content\" once the slash
        ' above is added. So the path must end in sourcesdk_content. For example,
        ' "C:\SDK\sourcesdk_content\" becomes "C:\SDK\" plus "sourcesdk\bin\vtex.exe". The
        ' UseSourceSDK button builds a path of this shape.
        sVtex_exe_loc = Microsoft.VisualBasic.Left(sLVtex, Math.Max(0, Len(sLVtex) - 18)) & "sourcesdk\bin\vtex.exe" ' Removing the "_content" characters from txtLVtex. So we can find the path of our vtex.exe
        ' For example, "C:\SDK\sourcesdk_content\" + "hl2" + "\materialsrc\" + "TextureTest\"
        ' gives "C:\SDK\sourcesdk_content\hl2\materialsrc\TextureTest\".
        sTga_sortto = sLVtex & sVtex_exe & "\materialsrc\" & txtFolderTexture2 ' Create Sort Path. The TGA will be then copied to this path. If you dont want to use VTEXGUI temporary copy function.
        sTga_location = txtLTGA.Text ' Location of the TGA file to convert.
        If txtShaderName.Text <> "" Then

            sShaderName = txtShaderName.Text
        Else
            sShaderName = "LightmappedGeneric" ' If the shader name textbox is empty use LightMappedGeneric as the Shader.
        End If
        ' A slash counts like a backslash, as it does on Windows and in paths from Mono's dialogs.
        ' If there is no backslash, slash_loc stays 0 and the whole text is used as the name. For
        ' "C:\art\wall.tga" the last slash is at 7, so the name is the last 8 characters,
        ' "wall.tga".
        For iLoopSort = 1 To Len(sTga_location) ' For every chacacter in the path, cause we want to remove the last piece of text that includes the first slash.
            Dim temp As String
            temp = Mid(sTga_location, iLoopSort, 1)
            If temp = "\" Or temp = "/" Then
                slash_loc = iLoopSort ' We get the location of the last \ in sTga_location.
            End If
        Next iLoopSort
        sTGA_Name = Microsoft.VisualBasic.Right(sTga_location, Len(sTga_location) - slash_loc) ' sTGA_Name is the name of the TGA. By saying Right(sTGA_location) And substracting the total space it will takte up also ( Len(sTGA_Location)) from slash_loc it makes it so we get rid of the first part of the filename and we keep the latter part.
        txtStatus.Text = "sub_folder : " & txtFolderTexture2 & vbCrLf & "vtex_folder : " & sLVtex & vbCrLf & "vtex_exe : " & sVtex_exe_loc & vbCrLf & "tga_sortto : " & sTga_sortto & vbCrLf & "tga_location : " & sTga_location & vbCrLf & "shader_name : " & sShaderName & vbCrLf & "tga_name : " & sTGA_Name & vbCrLf & vbCrLf ' And yeah. pop it in a textbox.
        ' DoEvents lets the status box repaint before the blocking copy and vtex calls.
        Application.DoEvents()
        If chkDontCopy.Checked = False Then ' Right, This is temporary. So I am going to avoid using interaction.shell then. And what should i use instead eh?. Fck dat API action. Aim 4 head Du Duu duu duu.
            txtStatus.Text = txtStatus.Text & "Copying TGA file " & sTGA_Name
            Application.DoEvents() ' We do humonus amount of calculations just to copy a file? Not allry.. Copy, enter API, Copy to another location, return, DONE !
            Dim sAPI_Copy As String
            sAPI_Copy = sTga_sortto & sTGA_Name
            ' FailIfDestExists is False, so an existing file of the same name in the sort folder
            ' is overwritten.
            sTga = APIFileCopy(sTga_location, sAPI_Copy, sTga_sortto, False) ' sTga Tells use is teh operation was succesful. If the destination folder does not exist it will create it.
            If sTga = True Then
                txtStatus.Text = txtStatus.Text & vbNewLine & "The file " & sTGA_Name & " has been copied succesfully"
                Application.DoEvents()
            Else
                txtStatus.Text = txtStatus.Text & vbNewLine & "There has been an error when attempting to copy the file" & sTGA_Name
                Application.DoEvents()
            End If
        End If
        ' With the wildcard, vtex compiles every .tga already in the sort folder, not only the one
        ' picked. With Don't copy checked, nothing new is added to it first.
        If chkCompileAll.Checked = True Then ' If the Compile all option was checked, we want to add a * to the texture name. (e.g. *.Tga, meaning all files that has a tga extension in this file) To get the full effect, we must use it along with dontcopy. So that it the TGA files are not copied to the Materialsrc folder (ALL OF THEM)
            strMessage = """" & sTga_sortto & "*.tga" & """"
        Else
            strMessage = """" & sTga_sortto & sTGA_Name & """"
        End If
        Try
            txtStatus.Text = txtStatus.Text & vbNewLine & vbNewLine & "Executing VTEX..."
            txtStatus.Text = txtStatus.Text & vbNewLine & sVtex_exe_loc & sFolderTexture & " -mkdir -shader " & sShaderName & " " & strMessage
            Application.DoEvents() ' Right, Let's executing Vtex Baby. Oh my, this should take what, 5 minutes?.
            ' Shell waits at most 8000 ms and then returns even if vtex is still running. The
            ' success line below is written either way. The shader name is not quoted, so it must
            ' not contain spaces.
            Shell("""" & sVtex_exe_loc & """" & sFolderTexture & " -mkdir -shader " & sShaderName & " " & strMessage, AppWinStyle.NormalFocus, True, 8000) ' Waited Till paused. You tell me when you pause VTEX, instand of just shell it.
        Catch msg As Exception
            MessageBox.Show("The file vtex.exe or the path to the vtex.exe file might be invalid", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtStatus.Text = txtStatus.Text & vbNewLine & "There has been an error when attempting to use vtex"
            Application.DoEvents()
            Exit Sub

        End Try
        txtStatus.Text = txtStatus.Text & vbNewLine & "Operation successful!"

    End Sub

    Function APIFileCopy(ByVal src As String, _
            ByVal dest As String, _
            ByVal tga_sortto2 As String, _
            Optional ByVal FailIfDestExists As Boolean = False) As Boolean

        Dim lReturn As Long
        Dim FolderExists2 As Boolean
        FolderExists2 = FolderExists(tga_sortto2)
        If FolderExists2 = False Then
            txtStatus.Text = txtStatus.Text & vbNewLine & "The folder " & tga_sortto2 & " doesn't exist, VTEXGUI will create it"
            MkDir(tga_sortto2)
        End If
        ' CopyFile returns nonzero on success. CInt(True) is -1, which the API treats as
        ' fail-if-exists.
        lReturn = CopyFile(src, dest, CInt(FailIfDestExists))
        APIFileCopy = lReturn > 0

    End Function

    Private Sub btnSearch3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FolderBrowserDialog1.ShowDialog()
        txtFolderTexture.Text = FolderBrowserDialog1.SelectedPath
    End Sub
    Private Sub txtStatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub
    ''' <summary>
    ''' The items must be added before LoadSettings, because it selects by item text and an unknown
    ''' text selects nothing.
    ''' </summary>
    Private Sub frmVtexGui_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboGame.Items.Add("Half-Life 2")
        cboGame.Items.Add("Half-Life 2: Deathmatch")
        cboGame.Items.Add("Counter-Strike: Source")
        LoadSettings()
    End Sub
    Private Sub chkDontCopy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        txtFolderTexture.Enabled = Not txtFolderTexture.Enabled
        txtLTGA.Enabled = Not txtLTGA.Enabled
        txtLVtex.SelectionStart = 0
        txtLVtex.SelectionLength = Len(txtLVtex.Text)

    End Sub
    ''' <summary>
    ''' This writes to HKEY_LOCAL_MACHINE\Software\VtexGui, which needs write access to that hive.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim mainform As New frmWizard2
        Dim reference As New frmVtexGui
        Dim key As Microsoft.Win32.RegistryKey
        Dim key2 As Microsoft.Win32.RegistryKey
        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
        key2 = key.CreateSubKey("VtexGui")
        key2.SetValue("LVtex", txtLVtex.Text)
        key2.SetValue("LTGA", txtLTGA.Text)
        key2.SetValue("FolderTexture", txtFolderTexture.Text)
        key2.SetValue("ShaderName", txtShaderName.Text)
        key2.SetValue("DontCopy", chkDontCopy.Checked)
        key2.SetValue("Quiet", chkQuiet.Checked)
        key2.SetValue("NoPause", chkNoPause.Checked)
        key2.SetValue("CompileAll", chkCompileAll.Checked)
        ' The game is stored as the short folder id, which LoadSettings maps back to the list
        ' text. If no game is selected, no Game value is written.
        Select Case cboGame.SelectedItem
            Case "Half-Life 2"
                key2.SetValue("Game", "hl2")
            Case "Half-Life 2: Deathmatch"
                key2.SetValue("Game", "hl2mp")
            Case "Counter-Strike: Source"
                key2.SetValue("Game", "cstrike")
        End Select
        key2.SetValue("UseSave", "1")

        txtStatus.Text = txtStatus.Text & vbNewLine & "Settings have been saved!"
    End Sub
    Private Sub LoadSettings()
        txtLVtex.Text = _Module.msLVtex
        txtLTGA.Text = _Module.msLTGA
        txtFolderTexture.Text = _Module.msFolderTexture
        chkDontCopy.Checked = _Module.mbDontCopy
        txtShaderName.Text = _Module.msShaderName
        chkQuiet.Checked = _Module.mbQuiet
        chkNoPause.Checked = _Module.mbNoPause
        chkCompileAll.Checked = _Module.mbCompileAll
        Select Case _Module.msGame
            Case "hl2"
                cboGame.SelectedItem = "Half-Life 2"
            Case "hl2mp"
                cboGame.SelectedItem = "Half-Life 2: Deathmatch"
            Case "cstrike"
                cboGame.SelectedItem = "Counter-Strike: Source"
        End Select
    End Sub
    ''' <summary>
    ''' End stops the whole program at once, including any other open forms, without raising their
    ''' closing events.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End ' hehe, due to incompadaility between a normal window and the API format
    End Sub
    Private Sub btnMinimise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimise.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub frmVtexGui_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' The mouse capture the form holds after the click is released first, so the system can
        ' take over the drag.
        ReleaseCapture()
        SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Private Sub UseSourceSDK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseSourceSDK.Click
        Dim sSourceSDK As String
        ' GetEnvironmentVariable returns Nothing when the variable is unset, and Nothing compares
        ' equal to "" below.
        sSourceSDK = Environment.GetEnvironmentVariable("sourcesdk") ' Just the idea give me the creeps, the language should know, not the user.. How the hell did it know your user file was in C:\DOCUMENTS AND SETTINGS\USER? How? HOW? HARD FACTS..
        If sSourceSDK = "" Then
            MessageBox.Show("Unable to retreive the sourcesdk path. The environment variable is not defined. You must execute the Source SDK at least one time.", "Environment variable error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' No slash is added here. btnMakeText_Click adds it, so the result meets the
            ' 18-character rule.
            txtLVtex.Text = sSourceSDK & "_content"
        End If
    End Sub
    Private Sub btnSearch2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch2.Click
        Dim sTemp As String
        Dim result As DialogResult
        sTemp = txtLTGA.Text
        ' The file name is cleared so the dialog does not start with the previous path.
        OpenFileDialog1.FileName = ""
        result = OpenFileDialog1.ShowDialog()
        ' DialogResult.OK is 1. Cancel or an empty choice puts the previous path back.
        If result <> 1 Or OpenFileDialog1.FileName = "" Then
            txtLTGA.Text = sTemp
        Else
            txtLTGA.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Browses for the sourcesdk_content folder; Cancel or an empty choice keeps the previous path.
    ''' </summary>
    Private Sub btnSearch1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sTemp As String
        Dim result As DialogResult
        sTemp = txtLVtex.Text
        result = FolderBrowserDialog1.ShowDialog()
        If result <> 1 Or FolderBrowserDialog1.SelectedPath = "" Then
            txtLVtex.Text = sTemp
        Else
            txtLVtex.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnOpenSourceSDK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenSourceSDK.Click
        ' Any error from starting Explorer is ignored.
        Try
            Shell("explorer.exe " & """" & txtLVtex.Text & """", AppWinStyle.MaximizedFocus, False)
        Catch
        End Try
    End Sub

    Private Sub btnOpenTga_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenTga.Click

        Dim temp, path_txt As String
        Dim i, loc As Integer
        Try
            path_txt = txtLTGA.Text
            For i = 1 To Len(path_txt)
                temp = Mid(path_txt, i, 1)
                If temp = "\" Or temp = "/" Then
                    loc = i
                End If
            Next i
            If path_txt <> "" Then
                ' loc - 1 drops the slash as well as the file name. With no slash, loc is 0 and
                ' Left raises an error. The empty Catch takes it, so nothing opens.
                path_txt = Microsoft.VisualBasic.Left(path_txt, loc - 1)
            End If
            Shell("explorer.exe " & """" & path_txt & """", AppWinStyle.MaximizedFocus, False)
        Catch
        End Try
    End Sub

    Private Sub btnOpenFolderSort_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFolderSort.Click
        Try
            Dim sVtex_exe, sLVtex, sTga_sortto, sTga_sortto2, txtFolderTexture2 As String
            Dim schar As Char
            Dim iLoopSort As Integer
            txtFolderTexture2 = txtFolderTexture.Text ' Doing some checks, if this happens, remove it, etc.
            For iLoopSort = 1 To Len(txtFolderTexture2)
                schar = Mid(txtFolderTexture2, iLoopSort, 1) ' What the fuck do we split up the texture name into a character? Oh yeah! So fuckin we can check if it's NUMERIC, ALPHABETICAL, HYPHEN, SPACE, etc. If we have "~@@" in our texture name, VTEXGUI Will just be like WTF IS THIS???.
                If (Asc(schar) < 48 Or Asc(schar) > 57) And (Asc(schar) <= 64 Or Asc(schar) >= 91) And (Asc(schar) <= 96 Or Asc(schar) >= 123) And Asc(schar) <> 45 And Asc(schar) <> 95 Then ' Yup filter out all characters like ~,@,/ ETC And Also ALLOW Those Sweet Sweet Numerics.
                    Mid(txtFolderTexture2, iLoopSort, 1) = " " ' Replace Character with a blank
                End If
                If Asc(schar) = 32 Then ' If it a space, MIRCit NOW to a non-space.
                    txtFolderTexture2.Remove(iLoopSort - 1, 1)
                End If
            Next iLoopSort
            txtFolderTexture2 = txtFolderTexture2.Replace(" ", "") ' Remove the blank.
            ' The filtered name is written back to the textbox, so opening the folder also changes
            ' the saved folder name.
            txtFolderTexture.Text = txtFolderTexture2
            ' If no game is selected, sVtex_exe stays Nothing. It joins as an empty string, so the
            ' path has no game folder in it.
            Select Case cboGame.SelectedItem
                Case "Half-Life 2"
                    sVtex_exe = "hl2"
                Case "Half-Life 2: Deathmatch"
                    sVtex_exe = "hl2mp"
                Case "Counter-Strike: Source"
                    sVtex_exe = "cstrike"
            End Select
            If Microsoft.VisualBasic.Right(txtLVtex.Text, 1) <> "\" Then
                sLVtex = txtLVtex.Text & "\"
            Else
                sLVtex = txtLVtex.Text
            End If
            sTga_sortto = sLVtex & sVtex_exe & "\materialsrc\" & txtFolderTexture2
            Shell("explorer.exe " & """" & sTga_sortto & """", AppWinStyle.MaximizedFocus, False)
        Catch
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sSkipWizard As String
        Dim key, key2 As Microsoft.Win32.RegistryKey
        sSkipWizard = "0"
        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
        key2 = key.CreateSubKey("VtexGui")
        key2.SetValue("SkipWizard", sSkipWizard)
        key2.Close()
    End Sub

    ''' <summary>
    ''' Only Wizard and Wad have hover images. The hidden On and Off picture boxes are used only as
    ''' image stores.
    ''' </summary>
    Private Sub pctMenuWizard_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctMenuWizard.MouseMove, pctMenuBatch.MouseMove, pctMenu3DPreview.MouseMove, pctMenuHelp.MouseMove, pctMenuWad.MouseMove
        Select Case sender.name
            Case "pctMenuWizard"
                pctMenuWizard.Image = pctMenuWizardOn.Image
                pctMenuWizard.Cursor = Cursors.Hand
            Case "pctMenuBatch"
            Case "pctMenu3DPreview"
            Case "pctMenuWad"
                pctMenuWad.Image = pctMenuWadOn.Image
                pctMenuWad.Cursor = Cursors.Hand
            Case "pctMenuHelp"

        End Select
    End Sub
    Private Sub pctMenu3DPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctMenuWizard.MouseLeave, pctMenuBatch.MouseLeave, pctMenu3DPreview.MouseLeave, pctMenuHelp.MouseLeave, pctMenuWad.MouseLeave
        Select Case sender.name
            Case "pctMenuWizard"
                pctMenuWizard.Image = pctMenuWizardOff.Image
            Case "pctMenuBatch"
            Case "pctMenu3DPreview"
            Case "pctMenuWad"
                pctMenuWad.Image = pctMenuWadOff.Image
            Case "pctMenuHelp"
        End Select
    End Sub

    Private Sub pctMenuWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctMenuWizard.Click
        Dim InteractiveGUI As New frmWizard1
        InteractiveGUI.Show()
        Me.Close()
    End Sub

    Private Sub pctMenuWad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctMenuWad.Click
        Dim WadVtex As New frmWadConversion
        ' The game and path are copied into module fields before the new form is shown and this
        ' one closes.
        _Module.frmVtexGuicboGame = CStr(cboGame.SelectedItem)
        _Module.frmVtexGuitxtLVtex = txtLVtex.Text
        WadVtex.Show()
        Me.Close()
    End Sub

End Class
