' Holds program-wide settings as public module fields with defaults, so any code in the project
' can read and change them without passing values around. Also declares entry points into
' VIC32.DLL that load TGA images. Each loader fills a caller-supplied structure by reference and
' returns an Integer status.
Option Explicit On
Module _Module
    Public msWizSourceSDKPath As String = ""
    Public msWizGame As String = ""
    Public miCopyTga As Integer = 1
    Public mbCopyFolder As Boolean = True
    Public mbQuietWiz As Boolean = False
    Public mbNoPauseWiz As Boolean = False
    Public msPrevious As String = "frmWizard3"
    Public msTgaLocation As String = ""
    Public msTgaLocation2 As String = ""
    Public msTgaLocation3 As String = ""
    Public msTgaLocation4 As String = ""

    Public mbSkipWizard As Boolean = False

    Public msLVtex As String = "C:\Program Files\Valve\Steam\SteamApps\your@email.com\sourcesdk_content\"
    Public msLTGA As String = ""
    Public msFolderTexture As String = "TextureTest"
    Public msShaderName As String = "LightmappedGeneric"
    Public mbDontCopy As Boolean = False
    Public mbCompileAll As Boolean = False
    Public mbQuiet As Boolean = False
    Public mbNoPause As Boolean = False
    Public msGame As String = "hl2"
    Public msFolderWiz As String = "TestTexture"
    Public mbDontCopySize As Boolean = False
    Public frmVtexGuicboGame As String
    Public frmVtexGuitxtLVtex As String

    ''' <summary>
    ''' True when the folder exists; the copy steps create it when it does not.
    ''' </summary>
    Public Function FolderExists(ByVal sFolder As String) As Boolean
        ' Returns False, without throwing, for an empty or Nothing path or when the caller lacks
        ' permission.
        Return System.IO.Directory.Exists(sFolder)
    End Function

    ''' <summary>
    ''' The fields keep their declared order, so this order fixes the four-byte layout passed to the
    ''' native palette loader.
    ''' </summary>
    Public Structure RGBQUAD
        Dim rgbBlue As Byte
        Dim rgbGreen As Byte
        Dim rgbRed As Byte
        Dim rgbReserved As Byte
    End Structure
        ''' <summary>
        ''' Passed ByRef, so the native call receives its address and can fill it; reordering the
        ''' eleven Integer fields would shift every later one.
        ''' </summary>
        Public Structure imgdes
            Dim ibuff As Integer 'handle on The picture img
            Dim stx As Integer
            Dim sty As Integer
            Dim endx As Integer
            Dim endy As Integer
            Dim buffwidth As Integer
            Dim palette As Integer
            Dim colors As Integer
            Dim imgtype As Integer
            Dim bmh As Integer
            Dim hBitmap As Integer
        End Structure
    ''' <summary>
    ''' A Declare without Ansi or Unicode sends the file name as an ANSI string.
    ''' </summary>
    Declare Function loadtga Lib "VIC32.DLL" (ByVal filename As String, ByRef resimg As imgdes) As Integer
    Declare Function loadtgapalette Lib "VIC32.DLL" (ByVal filename As String, ByRef paltab As RGBQUAD) As Integer
    Declare Function loadtgawithalpha Lib "VIC32.DLL" (ByVal filename As String, ByRef resimg As imgdes, ByRef alphaimage As imgdes) As Integer
End Module
