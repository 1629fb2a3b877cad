''' <summary>
''' A wizard step that collects one folder path in txtLVtex: typed in, picked with the folder
''' browser, or built from the sourcesdk environment variable. Pressing anywhere on the form starts
''' a window drag by posing as a title-bar click. Next stores the path in msWizSourceSDKPath and
''' opens frmWizardGame. Button4 goes back to frmWizard1, and Button2 opens frmVtexGui. Each of
''' these closes this form after creating the next one.
''' </summary>
Public Class frmWizard2
#Region "Functions & Declarations"
    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
    '
    'Use both of these to drag a form by it's border
    '
    Private Declare Function ReleaseCapture Lib "user32" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    Private Sub Form_MouseMove _
                (ByVal Button As Integer, ByVal Shift As Integer, _
                 ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        Dim lngReturn As Long
        lngReturn = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, _
            HTCAPTION, 0)

    End Sub

    Private Const HTCAPTION As Short = 2
    Private Const WM_NCLBUTTONDOWN As Short = &HA1S

    ''' <summary>
    ''' Releasing mouse capture and then sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat
    ''' the press as a click on the title bar, so dragging anywhere on the form moves the window.
    ''' </summary>
    Private Sub frmVtexGui_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ReleaseCapture()
        Dim lngReturn As Long
        lngReturn = SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' btnSearch1_Click has no Handles clause, so this AddHandler is what connects the button
        ' to the folder browser.
        AddHandler btnSearch1.Click, AddressOf btnSearch1_Click
    End Sub

    Private Sub frmWizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtWizardText.Text = "This step will determine the location of the sourcesdk_content folder. You can type it in yourself, click on the '...' button to browse for it, " & _
                                "or click the Use %sourcesdk% path button to have the wizard find it for you." & ControlChars.NewLine & ControlChars.NewLine & _
                                "Click Next when you are finished."
    End Sub

    ''' <summary>
    ''' Only btnNext copies the path out, so leaving through this route discards it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New frmVtexGui
        Me.Close()
        frm.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub UseSourceSDK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseSourceSDK.Click
        Dim VarPath As String
        VarPath = Environment.GetEnvironmentVariable("sourcesdk")
        ' An undefined variable returns Nothing, which VB compares equal to an empty string, so
        ' both cases warn and leave the text box unchanged.
        If VarPath = "" Then
            MessageBox.Show("Unable to retreive the sourcesdk path. The environment variable is not defined. You must execute the Source SDK at least one time.", "Environment variable error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The suffix is appended with no separator, so a value of C:\SDK\sourcesdk becomes
        ' C:\SDK\sourcesdk_content.
        Me.txtLVtex.Text = VarPath & "_content"
    End Sub

    Private Sub btnOpenSourceSDK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenSourceSDK.Click
        Try
            ' Quotes typed in the box are stripped before the path is wrapped in one pair, so a
            ' path with spaces reaches explorer as a single argument; launch errors are swallowed.
            Shell("explorer.exe " & Chr(34) & Replace(Me.txtLVtex.Text, Chr(34), "") & Chr(34), AppWinStyle.MaximizedFocus)
        Catch
        End Try
    End Sub

    Private Sub btnSearch1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sCurrentTxt As String = Me.txtLVtex.Text
        Dim Result As DialogResult = FolderBrowserDialog1.ShowDialog()
        ' Cancel or an empty choice keeps the path the user had typed.
        If Not Result = DialogResult.OK Or FolderBrowserDialog1.SelectedPath = "" Then
            Me.txtLVtex.Text = sCurrentTxt
        Else
            Me.txtLVtex.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim frm As New frmWizardGame
        ' The text is stored as it stands, even if empty, before this form closes, so the next
        ' step sees exactly what the box held.
        msWizSourceSDKPath = Me.txtLVtex.Text
        Me.Close()
        frm.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New frmWizard1
        Me.Close()
        frm.Show()
    End Sub

End Class
