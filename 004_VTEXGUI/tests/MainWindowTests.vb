Imports System.IO
Imports System.Windows.Forms
Imports VTEXGUI
Imports Xunit

''' <summary>
''' xUnit builds a new instance of this class for each test, so every test gets its own SDK folder
''' and main window, and Dispose deletes them again.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Holds &lt;root&gt;\sourcesdk_content, whose sibling &lt;root&gt;\sourcesdk\bin holds the two
    ''' tools copied from the test output folder.
    ''' </summary>
    Private ReadOnly content As String = SdkContent()
    Private ReadOnly form As New frmVtexGui()

    ''' <summary>
    ''' Load runs first, so anything it reads is then overwritten with fixed inputs that every test
    ''' starts from.
    ''' </summary>
    Public Sub New()
        Click(form, "frmVtexGui_Load")
        form.txtLVtex.Text = content
        form.cboGame.SelectedItem = "Half-Life 2"
        form.txtShaderName.Text = ""
        form.chkQuiet.Checked = False
        form.chkNoPause.Checked = False
        form.chkCompileAll.Checked = False
        form.chkDontCopy.Checked = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        DeleteTempFolders()
    End Sub

    <Fact>
    Public Sub MakeCopiesTheTgaIntoMaterialsrcAndRunsVtex()
        form.txtLTGA.Text = Tga(TempFolder(), "wall.tga")
        form.txtFolderTexture.Text = "Walls"
        form.chkNoPause.Checked = True

        Click(form, "btnMakeText_Click")

        ' Built with backslashes and a trailing separator because the status text spells the sort
        ' folder that way, e.g. <content>\hl2\materialsrc\Walls\.
        Dim sortTo As String = content & "\hl2\materialsrc\Walls\"
        Assert.True(File.Exists(Path.Combine(content, "hl2", "materialsrc", "Walls", "wall.tga")))
        Assert.Contains("tga_name : wall.tga", form.txtStatus.Text)
        Assert.Contains("The folder " & sortTo & " doesn't exist, VTEXGUI will create it", form.txtStatus.Text)
        Assert.Contains("The file wall.tga has been copied succesfully", form.txtStatus.Text)
        ' txtShaderName is empty here, yet the command line carries -shader LightmappedGeneric;
        ' chkNoPause adds -nopause.
        Assert.Contains(" -nopause -mkdir -shader LightmappedGeneric """ & sortTo & "wall.tga""", form.txtStatus.Text)
        Assert.EndsWith("Operation successful!", form.txtStatus.Text)
    End Sub

    <Fact>
    Public Sub CompileAllPassesTheWildcardAndDontCopySkipsTheCopy()
        form.txtLTGA.Text = Tga(TempFolder(), "wall.tga")
        form.txtFolderTexture.Text = "Walls"
        form.chkCompileAll.Checked = True
        form.chkDontCopy.Checked = True

        Click(form, "btnMakeText_Click")

        ' With chkDontCopy the sort folder is never created, and vtex is given the *.tga wildcard
        ' of that folder instead of one file.
        Assert.False(Directory.Exists(Path.Combine(content, "hl2", "materialsrc", "Walls")))
        Assert.DoesNotContain("Copying TGA file", form.txtStatus.Text)
        Assert.Contains("""" & content & "\hl2\materialsrc\Walls\*.tga""", form.txtStatus.Text)
    End Sub

    <Theory>
    <InlineData("Half-Life 2", "hl2")>
    <InlineData("Half-Life 2: Deathmatch", "hl2mp")>
    <InlineData("Counter-Strike: Source", "cstrike")>
    Public Sub TheFolderNameKeepsLettersDigitsHyphenAndUnderscoreUnderTheGamesFolder(ByVal game As String, ByVal folder As String)
        form.cboGame.SelectedItem = game
        ' The space and the "!" are removed while the hyphen, underscore and digit stay, giving
        ' "MyTex-_1"; the game picks the folder, e.g. Counter-Strike: Source gives cstrike.
        form.txtFolderTexture.Text = "My Tex!-_1"
        form.chkDontCopy.Checked = True

        Click(form, "btnMakeText_Click")

        Assert.Equal("MyTex-_1", form.txtFolderTexture.Text)
        Assert.Contains("tga_sortto : " & content & "\" & folder & "\materialsrc\MyTex-_1\", form.txtStatus.Text)
    End Sub

    <Fact>
    Public Sub VtexIsFoundBesideTheContentFolderWithOrWithoutItsTrailingBackslash()
        ' The expected path is the parent of the content folder followed by
        ' "/sourcesdk\bin\vtex.exe", with a forward slash in front of sourcesdk.
        Dim vtex As String = "vtex_exe : " & Path.GetDirectoryName(content) & "/sourcesdk\bin\vtex.exe"
        form.chkDontCopy.Checked = True

        Click(form, "btnMakeText_Click")
        Assert.Contains(vtex, form.txtStatus.Text)

        ' The content path now ends in a separator; the same vtex path must still come out, so the
        ' trailing backslash must not change which parent is used.
        form.txtLVtex.Text = content & "\"
        Click(form, "btnMakeText_Click")
        Assert.Contains(vtex, form.txtStatus.Text)
        Assert.EndsWith("Operation successful!", form.txtStatus.Text)
    End Sub

    <Fact>
    Public Sub SaveSettingsWritesThemAndTheNextStartLoadsThem()
        form.txtLTGA.Text = "/art/wall.tga"
        form.txtFolderTexture.Text = "Saved"
        form.txtShaderName.Text = "VertexLitGeneric"
        form.chkQuiet.Checked = True
        form.chkCompileAll.Checked = True
        form.cboGame.SelectedItem = "Counter-Strike: Source"

        Click(form, "btnSave_Click")
        Assert.EndsWith("Settings have been saved!", form.txtStatus.Text)

        ' Saved values reach a new window only after the splash's Timer1_Tick runs, six times
        ' here, and then its Load handler.
        Dim splash As New frmLoading()
        For tick As Integer = 1 To 6
            Click(splash, "Timer1_Tick")
        Next
        Using restarted As New frmVtexGui()
            Click(restarted, "frmVtexGui_Load")
            Assert.Equal(content, restarted.txtLVtex.Text)
            Assert.Equal("/art/wall.tga", restarted.txtLTGA.Text)
            Assert.Equal("Saved", restarted.txtFolderTexture.Text)
            Assert.Equal("VertexLitGeneric", restarted.txtShaderName.Text)
            Assert.True(restarted.chkQuiet.Checked)
            Assert.True(restarted.chkCompileAll.Checked)
            ' chkNoPause was never checked, so it must come back unchecked rather than taking a
            ' value from another setting.
            Assert.False(restarted.chkNoPause.Checked)
            Assert.Equal("Counter-Strike: Source", restarted.cboGame.SelectedItem)
        End Using
        splash.Dispose()
    End Sub

    <Fact>
    Public Sub TheSortFolderButtonKeepsHyphenAndUnderscoreAsMakeDoes()
        form.txtFolderTexture.Text = "Spaced_1-a!"

        ' "Spaced_1-a!" loses only the "!", the same rule btnMakeText_Click applies.
        Click(form, "btnOpenFolderSort_Click_1")

        Assert.Equal("Spaced_1-a", form.txtFolderTexture.Text)
    End Sub

End Class
