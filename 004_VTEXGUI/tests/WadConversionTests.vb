Imports System.IO
Imports VTEXGUI
Imports Xunit

''' <summary>
''' The wad form is opened the way the main window opens it, against the temp SDK content folder and
''' Half-Life 2.
''' </summary>
Public Class WadConversionTests
    Implements IDisposable

    Private ReadOnly content As String = SdkContent()
    Private ReadOnly form As frmWadConversion

    Public Sub New()
        ' The main window hands its game and content folder on when it opens this form.
        frmVtexGuicboGame = "Half-Life 2"
        ' Both shared values are set before New and the Load handler run, since the form takes its
        ' game and folder from them.
        frmVtexGuitxtLVtex = content
        form = New frmWadConversion()
        Click(form, "frmWadConversion_Load")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        DeleteTempFolders()
    End Sub

    <Fact>
    Public Sub ConvertExtractsTheWadCopiesItsTexturesAndRunsVtex()
        Dim wad As String = Path.Combine(TempFolder(), "city.wad")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "city.wad"), wad)
        form.txtWad.Text = wad

        Click(form, "btnNext_Click")

        Dim city As String = Path.Combine(content, "hl2", "materialsrc", "city")
        ' Ordinal order puts "BRICK.tga" before "{FENCE.tga" because "B" is 66 and "{" is 123; the
        ' folder is named after the wad, city.
        Assert.Equal({"BRICK.tga", "{FENCE.tga"}, Directory.GetFiles(city).Select(AddressOf Path.GetFileName).OrderBy(Function(f) f, StringComparer.Ordinal))
        Assert.Contains(" -nopause -mkdir """ & content & "\hl2\materialsrc\city\*.tga""", form.txtStatus.Text)
        Assert.Contains("Operation successful!", form.txtStatus.Text)
    End Sub

    <Fact>
    Public Sub ConvertWithoutAWadOrAContentFolderSaysSoAndRunsNothing()
        ' Each click opens exactly one modal box, with the same caption whether the wad is
        ' missing, the folder is blank space or no SDK is found at D:\sdk; the status stays empty,
        ' so nothing runs.
        Assert.Equal("http://www.halflife2.net;", Answer(Sub() Click(form, "btnNext_Click")))
        form.txtWad.Text = "/maps/city.wad"
        form.txtLVtex.Text = " "
        Assert.Equal("http://www.halflife2.net;", Answer(Sub() Click(form, "btnNext_Click")))
        form.txtLVtex.Text = "D:\sdk"
        Assert.Equal("http://www.halflife2.net;", Answer(Sub() Click(form, "btnNext_Click")))
        Assert.Equal("", form.txtStatus.Text)
    End Sub

End Class
