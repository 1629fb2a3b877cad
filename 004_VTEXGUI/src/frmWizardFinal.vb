Imports System.Runtime.InteropServices
Public Class frmWizardFinal
    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat a press anywhere on the form as
    ''' a press on its title bar, so the form can be dragged.
    ''' </summary>
    Const HTCAPTION As Short = 2
    Const WM_NCLBUTTONDOWN As Short = &HA1
    Private Declare Function ReleaseCapture Lib "user32" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    ''' <summary>
    ''' Runs the same drag sequence as the MouseDown handler below.
    ''' </summary>
    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        Dim r As Long = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ''' <summary>
    ''' ReleaseCapture must come first, because the form holds mouse capture after the press and the
    ''' move loop would not start while it does. Any mouse button starts a drag.
    ''' </summary>
    Private Sub frmVtexGui_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ReleaseCapture()
        Dim r As Long = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub frmWizard1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWizardText.Text = "All the necessary informations to compile the textures have been colected." & vbCrLf & vbCrLf & "Press the Compile button to start the textures conversion."

    End Sub

    ''' <summary>
    ''' Creates a fresh main window and closes this wizard page.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim newFrm As New frmVtexGui
        Me.Close()
        newFrm.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The first press builds the destination path from the wizard settings, copies TGA files as
    ''' miCopyTga selects, and runs vtex on them. Only a successful run changes the caption, so the
    ''' same button then acts as Finish.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If btnNext.Text = "Finish" Then
            Dim newFrm As New frmVtexGui
            Me.Close()
            newFrm.Show()
            Exit Sub
        End If

        Dim sFolder, sVtexLoc, sTgaDest, sVtexSrc, sShader, sTempDir, sTgaSource, sTgaNameWPath, sVtexFlags As String
        Dim i, iWhereIsSlash As Integer
        Dim sOne As String
        Dim cOne As Char
        Dim bResult As Boolean
        ' Each flag is appended with a leading space, so the whole string can be placed straight
        ' after the exe path on the command line.
        sVtexFlags = ""
        If mbQuietWiz = True Then
            sVtexFlags = sVtexFlags & " -quiet"
        End If

        If mbNoPauseWiz = True Then
            sVtexFlags = sVtexFlags & " -nopause"
        End If

        sTgaSource = msWizGame
        sFolder = msFolderWiz
        ' Every character that is not an ASCII letter, digit, '-' or '_' is replaced in place by a
        ' space, and the Replace afterwards removes all spaces. For example, "my wall.tex" becomes
        ' "mywalltex\". The Mid statement keeps the string length, so the loop index stays valid.
        For i = 1 To Len(sFolder)
            cOne = CChar(Mid(sFolder, i, 1))

            If (Asc(cOne) < Asc("0") Or Asc(cOne) > Asc("9")) And _
            (Asc(cOne) < Asc("A") Or Asc(cOne) > Asc("Z")) And _
            (Asc(cOne) < Asc("a") Or Asc(cOne) > Asc("z")) And _
            (Asc(cOne) <> Asc("-")) And (Asc(cOne) <> Asc("_")) Then
                Mid(sFolder, i, 1) = " "
            End If
            If Asc(cOne) = Asc(" ") Then sFolder.Remove(i - 1, 1)
        Next
        sFolder = sFolder.Replace(" ", "")
        sFolder = sFolder & "\"

        ' Guarantees a trailing backslash so the path pieces below can be joined directly.
        If Not (Strings.Right(msWizSourceSDKPath, 1) = "\") Then
            sTempDir = msWizSourceSDKPath & "\"
        Else
            sTempDir = msWizSourceSDKPath
        End If

        ' This drops the last 18 characters of the SDK path, counting the backslash added above,
        ' and puts the vtex path in their place. A path shorter than 18 characters leaves only the
        ' relative vtex path, which the Shell below reports as invalid.
        sVtexLoc = Strings.Left(sTempDir, Math.Max(0, Len(sTempDir) - 18)) & "sourcesdk\bin\vtex.exe"
        ' sTgaSource still holds the game name here and is reused later for the file name. For
        ' example, SDK "C:\sdk\", game "mod" and folder "walls\" give
        ' "C:\sdk\mod\materialsrc\walls\", which always ends in a backslash.
        sTgaDest = sTempDir & sTgaSource & "\materialsrc\" & sFolder
        sTgaNameWPath = msTgaLocation
        sShader = "LightmappedGeneric"
        ' This keeps the position of the last backslash (or slash). When there is none, it stays 0 and the
        ' whole string is used as the file name. For example, "C:\tex\wall.tga" gives "wall.tga".
        For i = 1 To Len(sTgaNameWPath)
            sOne = Mid(sTgaNameWPath, i, 1)
            If sOne = "\" Or sOne = "/" Then iWhereIsSlash = i
        Next

        sTgaSource = Strings.Right(sTgaNameWPath, Len(sTgaNameWPath) - iWhereIsSlash)

        ' All the work runs on the UI thread, so each DoEvents lets the status box repaint before
        ' the next blocking step.
        txtStatus.Text = "sub_folder : " & sFolder & vbNewLine & _
        "vtex_folder : " & sTempDir & vbNewLine & _
        "vtex_exe : " & sVtexLoc & vbNewLine & _
        "tga_sortto : " & sTgaDest & vbNewLine & _
        "shader_name : " & sShader & vbNewLine
        Application.DoEvents()

        ' miCopyTga selects the mode: 1 copies one file, 2 copies every TGA from one or more
        ' folders, and 3 copies nothing. For any other value sVtexSrc stays Nothing, and vtex gets
        ' no source argument.
        If miCopyTga = 1 Then
            txtStatus.Text = txtStatus.Text & "Copying TGA file " & sTgaSource
            Application.DoEvents()
            sTgaNameWPath = sTgaDest & sTgaSource
            ' Passing False lets CopyFile overwrite a file of the same name in the destination.
            bResult = APIFileCopy(msTgaLocation, sTgaNameWPath, sTgaDest, False)
            If bResult = True Then
                txtStatus.Text = txtStatus.Text & vbNewLine & "The file " & sTgaSource & " has been copied succesfully"
                Application.DoEvents()
            Else
                txtStatus.Text = txtStatus.Text & vbNewLine & "There has been an error when attempting to copy the file" & sTgaSource
                Application.DoEvents()
            End If
            ' The quotes keep a path with spaces as one vtex argument.
            sVtexSrc = """" & sTgaDest & sTgaSource & """"
        ElseIf miCopyTga = 2 Then

            txtStatus.Text = txtStatus.Text & "Copying TGA files " & sTgaSource
            Application.DoEvents()
            ' This branch copies only from msTgaLocation and does not descend into subfolders. A
            ' file is taken when the last three characters of its name compare equal to "tga", and
            ' File.Copy overwrites existing targets.
            If mbCopyFolder = True Then
                Dim DirExists As Boolean
                DirExists = FolderExists(sTgaDest)
                If DirExists = False Then
                    txtStatus.Text = txtStatus.Text & vbNewLine & "The folder " & sTgaDest & " doesn't exist, VTEXGUI will create it"
                    MkDir(sTgaDest)
                End If
                Dim oDirs() As String = System.IO.Directory.GetDirectories(msTgaLocation)
                Dim sTargetLoc As String = sTgaDest
                Dim oFiles() As String = System.IO.Directory.GetFiles(msTgaLocation)
                Dim sDEFile As String
                Dim oFSO As IO.FileInfo
                Dim ext2 As String

                For Each sDEFile In oFiles
                    oFSO = New IO.FileInfo(sDEFile)
                    ext2 = Strings.Right(oFSO.Name, 3)
                    If ext2 = "tga" Then
                        ext2 = Strings.Left(oFSO.Name, Len(oFSO.Name) - 4)
                        System.IO.File.Copy(sDEFile, sTargetLoc & oFSO.Name, True)
                    End If
                Next
                txtStatus.Text = txtStatus.Text & vbNewLine & "The files have been copied succesfully"
                Application.DoEvents()
            Else
                Try


                    Dim fsoobj As Object
                    fsoobj = CreateObject("Scripting.FileSystemObject")
                    Dim i2 As Integer
                    ' The four location fields are visited in order, and empty ones are skipped.
                    ' Every folder copies into the same destination with overwrite on, so a later
                    ' folder's file replaces an earlier one of the same name. The first exception
                    ' stops the remaining folders and produces one error line.
                    For i2 = 0 To 3
                        Dim sTargetLoc As String
                        If i2 = 0 Then
                            sTargetLoc = msTgaLocation
                        ElseIf i2 = 1 Then
                            sTargetLoc = msTgaLocation2
                        ElseIf i2 = 2 Then
                            sTargetLoc = msTgaLocation3
                        ElseIf i2 = 3 Then
                            sTargetLoc = msTgaLocation4
                        End If
                        If Not sTargetLoc = "" Then

                            Dim DirExists As Boolean
                            DirExists = FolderExists(sTgaDest)
                            If DirExists = False Then
                                txtStatus.Text = txtStatus.Text & vbNewLine & "The folder " & sTgaDest & " doesn't exist, VTEXGUI will create it"
                                MkDir(sTgaDest)
                            End If
                            Dim oDirs() As String = System.IO.Directory.GetDirectories(sTargetLoc)
                            Dim sTargetLoc2 As String = sTgaDest
                            Dim oFiles() As String = System.IO.Directory.GetFiles(sTargetLoc)
                            Dim sDEFile As String
                            Dim oFSO As IO.FileInfo
                            Dim ext As String
                            For Each sDEFile In oFiles
                                oFSO = New IO.FileInfo(sDEFile)
                                ext = Strings.Right(oFSO.Name, 3)
                                If ext = "tga" Then
                                    ext = Strings.Left(oFSO.Name, Len(oFSO.Name) - 4)
                                    System.IO.File.Copy(sDEFile, sTargetLoc2 & oFSO.Name, True)
                                End If
                            Next
                        End If
                    Next
                    txtStatus.Text = txtStatus.Text & vbNewLine & "The files have been copied succesfully"
                    Application.DoEvents()

                Catch
                    txtStatus.Text = txtStatus.Text & vbNewLine & "There has been an error when attempting to copy the files"
                    Application.DoEvents()
                End Try
            End If
            ' The wildcard makes vtex convert every TGA in the destination, including any that
            ' were there before this copy.
            sVtexSrc = """" & sTgaDest & "*.tga" & """"
        ElseIf miCopyTga = 3 Then

            ' Nothing is copied, and vtex converts whatever TGA files already sit in the
            ' destination folder.
            sVtexSrc = """" & sTgaDest & "*.tga" & """"
        End If

        Try
            txtStatus.Text = txtStatus.Text & vbNewLine & vbNewLine & "Executing VTEX..."
            txtStatus.Text = txtStatus.Text & vbNewLine & sVtexLoc & sVtexFlags & " -mkdir -shader " & sShader & " " & sVtexSrc
            Application.DoEvents()
            ' With Wait set, Shell blocks this thread until vtex exits or 8000 ms pass. "-mkdir"
            ' asks vtex to create its output folders.
            Shell(sVtexLoc & sVtexFlags & " -mkdir -shader " & sShader & " " & sVtexSrc, AppWinStyle.NormalFocus, True, 8000)
        Catch ex As Exception
            MessageBox.Show("The file vtex.exe or the path to the vtex.exe file might be invalid", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtStatus.Text = txtStatus.Text & vbNewLine & "There has been an error when attempting to use vtex"
            Application.DoEvents()
            Exit Sub
        End Try
        txtStatus.Text = txtStatus.Text & vbNewLine & "Operation successful!"
        ' The next press of this button leaves the wizard for the main window.
        btnNext.Text = "Finish"
    End Sub

    ''' <summary>
    ''' Returns to the previous wizard step by opening a new frmWizard3.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim newFrm As New frmWizard3
        Me.Close()
        newFrm.Show()
    End Sub

    ''' <summary>
    ''' The ANSI CopyFile returns nonzero on success and 0 on failure. A nonzero bFailIfExists makes
    ''' it refuse to replace an existing file.
    ''' </summary>
    Private Declare Function CopyFile _
        Lib "kernel32" Alias "CopyFileA" _
        (ByVal lpExistingFileName As String, _
          ByVal lpNewFileName As String, _
          ByVal bFailIfExists As Integer) As Integer

    ''' <summary>
    ''' Makes sure tga_sortto2 exists, creating it if needed, then copies src to dest through
    ''' CopyFile. CInt(False) is 0, so by default an existing target is overwrite-allowed.
    ''' CInt(True) is -1, which is nonzero and makes the copy fail when dest exists. The result is
    ''' True only when CopyFile returned a positive value.
    ''' </summary>
    Public Function APIFileCopy(ByVal src As String, _
                                ByVal dest As String, ByVal tga_sortto2 As String, _
          Optional ByVal FailIfDestExists _
          As Boolean = False) As Boolean

        Dim nReturn As Integer
        Dim DirExists As Boolean
        DirExists = FolderExists(tga_sortto2)
        If DirExists = False Then
            txtStatus.Text = txtStatus.Text & vbNewLine & "The folder " & tga_sortto2 & " doesn't exist, VTEXGUI will create it"
            MkDir(tga_sortto2)
        End If
        'copy the file and see what it returns
        nReturn = CopyFile(src, dest, CInt(FailIfDestExists))

        'true if success, otherwise false
        APIFileCopy = nReturn > 0

    End Function

End Class
