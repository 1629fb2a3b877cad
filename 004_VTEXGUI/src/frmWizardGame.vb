''' <summary>
''' Wizard step that chooses which Source game a texture is meant for and shows where its source
''' files and game output go. Loading the form selects Half-Life 2, and each selection change
''' rebuilds both path boxes from the msWizSourceSDKPath variable. Next turns the chosen game into
''' its short folder name in the msWizGame variable before opening frmWizard3, while Button4 goes
''' back to frmWizard2 and Button2 returns to frmVtexGui. A mouse press anywhere on the form drags
''' the window.
''' </summary>
Public Class frmWizardGame

    '------Variables Start------

    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long

    '--> [Form Dragging Code]
    Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Const HTCAPTION As Short = 2
    Private Const WM_NCLBUTTONDOWN As Short = &HA1S
    Private Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        Dim lRet As Long
        lRet = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ''' <summary>
    ''' Releasing mouse capture and then sending a non-client button-down on the caption makes
    ''' Windows run its normal window-move loop, so the borderless client area can drag the form.
    ''' </summary>
    Private Sub frmVtexGui_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ReleaseCapture()
        Dim lRet As Long
        lRet = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    '------Variables End-------

#Region "Buttons and other variables"
    Private Sub frmWizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWizardText.Text = "This step will determine the game that this texture will be used in. The .vtf and .vmt files will be placed in the appropriate directory." + ControlChars.NewLine + ControlChars.NewLine + "Click on Next to continue"
        ' Setting the selected item raises SelectedIndexChanged, so the path boxes are already
        ' filled when the form opens.
        cboGame.SelectedItem = "Half-Life 2"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmMain As New frmVtexGui

        Me.Close()
        frmMain.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The next form is created before this one closes.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim frmNextStep As New frmWizard3

        ' A selection other than the three listed games leaves msWizGame at its earlier value.
        Select Case (cboGame.SelectedItem)
            Case "Half-Life 2"
                msWizGame = "hl2"
            Case "Half-Life 2: Deathmatch"
                msWizGame = "hl2mp"
            Case "Counter-Strike: Source"
                msWizGame = "cstrike"
        End Select

        Me.Close()
        frmNextStep.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmPreviousStep As New frmWizard2
        Me.Close()
        frmPreviousStep.Show()
    End Sub

    Private Sub cboGame_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGame.SelectedIndexChanged
        Dim GameTexturesBase As String
        Dim GamePathBase As String
        Dim GameTextures As String
        Dim GamePath As String
        Dim GameBase As String

        ' With no matching item, GameBase stays Nothing, compares equal to an empty string, and
        ' falls through to the Counter-Strike path below.
        Select Case (cboGame.SelectedItem)
            Case "Half-Life 2"
                GameBase = "hl2"
            Case "Half-Life 2: Deathmatch"
                GameBase = "hl2mp"
            Case "Counter-Strike: Source"
                GameBase = "cstrike"
        End Select

        ' Ensures exactly one trailing backslash, e.g. "C:\Steam\sourcesdk" becomes
        ' "C:\Steam\sourcesdk\".
        If Strings.Right(msWizSourceSDKPath, 1) <> "\" Then
            GamePathBase = msWizSourceSDKPath + "\"
        Else
            GamePathBase = msWizSourceSDKPath
        End If


        ' Drops the last folder of the normalised SDK path, leaving the parent folder without a
        ' trailing backslash. A path with no parent folder gives an empty string.
        GameTextures = Strings.Left(GamePathBase, Math.Max(0, InStrRev(Strings.Left(GamePathBase, Len(GamePathBase) - 1), "\") - 1))

        GameTexturesBase = GamePathBase + GameBase + "\"

        If GameBase = "hl2" Then
            ' Continuing the example, the parent "C:\Steam" gives "C:\Steam\half-life 2\hl2\".
            GamePath = GameTextures + "\half-life 2\hl2\"
        ElseIf GameBase = "hl2mp" Then
            GamePath = GameTextures + "\half-life 2 deathmatch\hl2mp\"
        Else
            GamePath = GameTextures + "\counter-strike source\cstrike\"
        End If

        txtSourceFiles.Text = GameTexturesBase
        txtGamePath.Text = GamePath

        ' Places the caret at the end, so the tail of a long path stays visible.
        txtSourceFiles.SelectionStart = Len(txtSourceFiles.Text)
        txtGamePath.SelectionStart = Len(txtGamePath.Text)

    End Sub

#End Region

End Class
