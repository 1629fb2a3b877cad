' Lets the user choose a TGA file path by typing it, picking it from a file dialog, or opening its
' containing folder in Explorer. The form can be dragged from anywhere by handing the mouse press
' to Windows as a title-bar click. Next saves the path and this step's name into the shared
' msTgaLocation and msPrevious before showing frmWizard9. Back returns to frmWizard3, and another
' button closes the wizard and shows frmVtexGui.
Option Explicit On
Partial Public Class frmWizard4
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer
    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Const HTCAPTION As Short = &H2S, WM_NCLBUTTONDOWN As Short = &HA1S
    Private Overloads Sub Form_MouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Single, ByVal Y As Single)
        ReleaseCapture()
        SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub frmVtexGui_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Capture is released first so Windows can take the mouse. WM_NCLBUTTONDOWN with HTCAPTION
        ' then makes the press act like a click on the title bar, which starts a window drag.
        ReleaseCapture()
        SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub frmWizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWizardText.Text = "You will now determine the folder where the Tga files are. You can type the path of the file in the textbox below, or click on the '...' button to browse for it." & vbNewLine & vbNewLine & "Click on Next to continue"
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Form1 As New frmVtexGui
        Me.Close()
        Form1.Show()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim Form6 As New frmWizard9()
        ' The step name and typed path are stored in shared state before this form closes, because
        ' its textbox is gone afterwards.
        msPrevious = "frmWizard4"
        msTgaLocation = txtLTGA.Text
        Me.Close()
        Form6.Show()
    End Sub

    Private Sub btnOpenTga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenTga.Click

        Dim sChar As String
        Dim f As Integer
        Dim iPosCount As Integer
        Try
            Dim sCurrentDir As String
            sCurrentDir = txtLTGA.Text()
            ' Finds the last backslash (or slash), e.g. "C:\tex\a.tga" has it at 7, which leaves "C:\tex" to
            ' open.
            For f = 1 To Len(sCurrentDir)
                sChar = Mid(sCurrentDir, f, 1)
                If sChar = "\" Or sChar = "/" Then
                    iPosCount = f
                End If
            Next f
            ' A path with no slash leaves iPosCount at 0, so Left gets length -1 and raises an
            ' error. The empty Catch absorbs that error and no window opens.
            If Not sCurrentDir = "" Then
                sCurrentDir = Strings.Left(sCurrentDir, iPosCount - 1)
            End If
            ' Quotes are removed from the path before it is wrapped in quotes, so Explorer gets it
            ' as a single argument.
            Shell("explorer.exe """ & Replace(sCurrentDir, """", "") & """", AppWinStyle.MaximizedFocus)
        Catch
        End Try

    End Sub

    Private Sub btnSearch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch2.Click

        Dim sCurrentTxt As String = Me.txtLTGA.Text
        ' Clearing FileName keeps a name from an earlier dialog from counting as a new choice.
        OpenFileDialog1.FileName = ""
        Dim Result As DialogResult = OpenFileDialog1.ShowDialog()
        ' On Cancel or an empty name, the previous text is put back, so the textbox is left as it
        ' was.
        If Not Result = DialogResult.OK Or OpenFileDialog1.FileName = "" Then
            Me.txtLTGA.Text = sCurrentTxt
        Else
            Me.txtLTGA.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Form3 As New frmWizard3()
        Me.Close()
        Form3.Show()
    End Sub

End Class
