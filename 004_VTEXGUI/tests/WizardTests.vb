Imports System.IO
Imports Microsoft.Win32
Imports VTEXGUI
Imports Xunit

''' <summary>
''' The wizard steps share their choices through module-level variables, which the constructor sets
''' before frmWizardFinal is created; because the values are shared, each test sets the ones it
''' needs.
''' </summary>
Public Class WizardTests
    Implements IDisposable

    Private ReadOnly content As String = SdkContent()
    Private ReadOnly final As frmWizardFinal

    Public Sub New()
        msWizSourceSDKPath = content
        msWizGame = "hl2"
        ' The space is dropped from this name, so the compiled sources land in WizTex, as Dest
        ' expects.
        msFolderWiz = "Wiz Tex"
        mbQuietWiz = True
        mbNoPauseWiz = False
        final = New frmWizardFinal()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Steps opened by the tests stay in Application.OpenForms, so all are closed here before
        ' the next test looks forms up by type.
        CloseAll()
        final.Dispose()
        DeleteTempFolders()
    End Sub

    Private ReadOnly Property Dest As String
        Get
            Return Path.Combine(content, "hl2", "materialsrc", "WizTex")
        End Get
    End Property

    <Fact>
    Public Sub StartWritesTheDefaultsOnFirstRunReadsThemAndOpensTheWizard()
        ' Removes HKLM\Software\VtexGui to simulate a first start; False means no error if the key
        ' is absent, and the test needs write access to HKLM.
        Registry.LocalMachine.OpenSubKey("Software", True).DeleteSubKeyTree("VtexGui", False)
        ' Taken before the splash runs, so the test can check that the default written to the
        ' registry equals this value.
        Dim folder As String = msFolderTexture
        mbSkipWizard = False
        Using splash As New frmLoading()
            For tick As Integer = 1 To 7
                Click(splash, "Timer1_Tick")
            Next
        End Using

        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\VtexGui")
        ' A first start writes ten values and leaves UseSave out.
        Assert.Equal(10, key.ValueCount)
        Assert.Null(key.GetValue("UseSave"))
        Assert.Equal(folder, key.GetValue("FolderTexture"))
        Assert.Equal(folder, msFolderTexture)
        Assert.NotNull(OpenForm(Of frmWizard1)())
    End Sub

    <Fact>
    Public Sub StartWithASettingItCannotReadSaysSoOnceAndOpensTheWizard()
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software", True).CreateSubKey("VtexGui")
        key.SetValue("UseSave", "1")
        ' "maybe" is a SkipWizard value that cannot be read as a setting.
        key.SetValue("SkipWizard", "maybe")
        Using splash As New frmLoading()
            Click(splash, "Timer1_Tick")
            ' The second tick hits the unreadable value, shows a single "Registry Error" box and
            ' disables the timer, so the error is not repeated on later ticks.
            Assert.Equal("Registry Error;", Answer(Sub() Click(splash, "Timer1_Tick")))
            Assert.False(splash.Timer1.Enabled)
        End Using
        Assert.NotNull(OpenForm(Of frmWizard1)())
    End Sub

    <Fact>
    Public Sub TheWelcomeStepSavesTheSkipChoiceAndNextOpensTheSdkStep()
        Dim welcome As New frmWizard1()
        welcome.chkSkip.Checked = True

        ' btnNext is passed as the sender, and the expected result is the Next path, which saves
        ' the skip choice as "1" and opens frmWizard2.
        Click(welcome, "btnSkip_Click", welcome.btnNext)

        Assert.Equal("1", Registry.LocalMachine.OpenSubKey("Software\VtexGui").GetValue("SkipWizard"))
        Assert.True(mbSkipWizard)
        Assert.NotNull(OpenForm(Of frmWizard2)())
    End Sub

    <Fact>
    Public Sub TheGameStepShowsTheGameFolderBesideAShortContentFolder()
        ' From "D:\content\" the game step goes up one level and appends "half-life 2\" and
        ' msWizGame, giving "D:\half-life 2\hl2\".
        msWizSourceSDKPath = "D:\content\"
        Using game As New frmWizardGame()
            Click(game, "frmWizard1_Load")

            Assert.Equal("D:\half-life 2\hl2\", game.txtGamePath.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NoCopyGoesStraightToTheFolderNameAndBackComesToTheCopyStep()
        Dim copyStep As New frmWizard3()
        copyStep.radDontCopy.Checked = True

        Click(copyStep, "btnNext_Click")
        ' miCopyTga records the copy mode: 1 is one file, 2 is a folder or folders, and 3, set
        ' here, is no copy.
        Assert.Equal(3, miCopyTga)
        Dim nameStep As frmWizard9 = OpenForm(Of frmWizard9)()
        ' Button4 on the folder-name step goes back, and with no copy it returns to the copy step
        ' rather than a file or folder picker.
        Click(nameStep, "Button4_Click")

        Assert.NotNull(OpenForm(Of frmWizard3)())
    End Sub

    <Fact>
    Public Sub TheWizardFromWelcomeToCompileKeepsTheFolderModeAfterPreviousFromTheFolderName()
        Dim art As String = TempFolder()
        Tga(art, "wall.tga")
        Dim welcome As New frmWizard1()
        welcome.Show()
        welcome.chkSkip.Checked = False
        Click(welcome, "btnSkip_Click", welcome.btnNext)
        Dim sdk As frmWizard2 = OpenForm(Of frmWizard2)()
        sdk.txtLVtex.Text = content
        Click(sdk, "btnNext_Click")
        Dim game As frmWizardGame = OpenForm(Of frmWizardGame)()
        game.cboGame.SelectedItem = "Half-Life 2"
        Click(game, "btnNext_Click")
        Dim copyStep As frmWizard3 = OpenForm(Of frmWizard3)()
        copyStep.radCopyMultiple.Checked = True
        Click(copyStep, "btnNext_Click")
        Click(OpenForm(Of frmWizard5)(), "btnNext_Click")
        OpenForm(Of frmWizard6)().txtLTGA.Text = art
        Click(OpenForm(Of frmWizard6)(), "btnNext_Click")

        ' Going back from the folder name and forward again must keep the multiple-copy mode, so
        ' the run still ends with miCopyTga at 2 and copies the folder.
        Click(OpenForm(Of frmWizard9)(), "Button4_Click")
        OpenForm(Of frmWizard6)().txtLTGA.Text = art
        Click(OpenForm(Of frmWizard6)(), "btnNext_Click")
        OpenForm(Of frmWizard9)().txtFolderName.Text = "Wiz Tex"
        Click(OpenForm(Of frmWizard9)(), "btnNext_Click")
        Click(OpenForm(Of frmWizard8)(), "btnNext_Click")
        Dim compile As frmWizardFinal = OpenForm(Of frmWizardFinal)()
        Click(compile, "btnNext_Click")

        Assert.Equal(2, miCopyTga)
        Assert.True(File.Exists(Path.Combine(Dest, "wall.tga")))
        Assert.Contains("""" & content & "\hl2\materialsrc\WizTex\*.tga""", compile.txtStatus.Text)
        Assert.EndsWith("Operation successful!", compile.txtStatus.Text)
    End Sub

    <Fact>
    Public Sub CompilingOneFileCopiesItRunsVtexAndOffersFinish()
        ' Mode 1 treats msTgaLocation as the path of a single file.
        miCopyTga = 1
        msTgaLocation = Tga(TempFolder(), "wall.tga")

        Click(final, "btnNext_Click")

        Assert.True(File.Exists(Path.Combine(Dest, "wall.tga")))
        Assert.Contains("The file wall.tga has been copied succesfully", final.txtStatus.Text)
        ' mbQuietWiz True adds -quiet and mbNoPauseWiz False leaves out -nopause.
        Assert.Contains(" -quiet -mkdir -shader LightmappedGeneric """ & content & "\hl2\materialsrc\WizTex\wall.tga""", final.txtStatus.Text)
        Assert.Equal("Finish", final.btnNext.Text)

        ' After a successful compile the button reads Finish, and a second click opens the main
        ' window.
        Click(final, "btnNext_Click")
        Assert.NotNull(OpenForm(Of frmVtexGui)())
    End Sub

    <Fact>
    Public Sub CompilingAFolderCopiesItsTgaFilesOnly()
        Dim art As String = TempFolder()
        Tga(art, "wall.tga")
        Tga(art, "floor.tga")
        File.WriteAllText(Path.Combine(art, "notes.txt"), "")
        miCopyTga = 2
        ' With mbCopyFolder True, msTgaLocation is one folder, and only its .tga files are copied,
        ' so notes.txt is left behind.
        mbCopyFolder = True
        msTgaLocation = art

        Click(final, "btnNext_Click")

        Assert.Equal({"floor.tga", "wall.tga"}, Directory.GetFiles(Dest).Select(AddressOf Path.GetFileName).OrderBy(Function(f) f))
        Assert.Contains("""" & content & "\hl2\materialsrc\WizTex\*.tga""", final.txtStatus.Text)
        Assert.EndsWith("Operation successful!", final.txtStatus.Text)
    End Sub

    <Fact>
    Public Sub CompilingTheSameFolderAgainOverwritesTheCopies()
        Dim art As String = TempFolder()
        Tga(art, "wall.tga")
        miCopyTga = 2
        mbCopyFolder = True
        msTgaLocation = art
        Click(final, "btnNext_Click")
        File.WriteAllText(Path.Combine(art, "wall.tga"), "repainted")

        ' A second final step for the same folder copies onto the files the first run left, so the
        ' copy must overwrite rather than fail on an existing file.
        Using again As New frmWizardFinal()
            Click(again, "btnNext_Click")

            Assert.Equal("repainted", File.ReadAllText(Path.Combine(Dest, "wall.tga")))
            Assert.EndsWith("Operation successful!", again.txtStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CompilingSeveralFoldersCopiesFromEachFolderInUse()
        Dim first As String = TempFolder(), second As String = TempFolder()
        Tga(first, "wall.tga")
        Tga(second, "sky.tga")
        miCopyTga = 2
        ' With mbCopyFolder False the four msTgaLocation values each name a folder, and empty ones
        ' are passed over.
        mbCopyFolder = False
        msTgaLocation = first
        msTgaLocation2 = ""
        msTgaLocation3 = second
        msTgaLocation4 = ""

        Click(final, "btnNext_Click")

        Assert.Equal({"sky.tga", "wall.tga"}, Directory.GetFiles(Dest).Select(AddressOf Path.GetFileName).OrderBy(Function(f) f))
        Assert.Contains("The files have been copied succesfully", final.txtStatus.Text)
    End Sub

    <Fact>
    Public Sub CompilingWithoutCopyRunsVtexOnWhatIsAlreadyThere()
        miCopyTga = 3

        Click(final, "btnNext_Click")

        ' Mode 3 never creates the destination folder and runs vtex on the *.tga wildcard of
        ' whatever is already there.
        Assert.False(Directory.Exists(Dest))
        Assert.DoesNotContain("Copying", final.txtStatus.Text)
        Assert.Contains("""" & content & "\hl2\materialsrc\WizTex\*.tga""", final.txtStatus.Text)
        Assert.Equal("Finish", final.btnNext.Text)
    End Sub

End Class
