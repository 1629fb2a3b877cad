Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Runs the forms' private handlers the way their events would, builds a throw-away SDK folder
''' with the vtex and xwad stand-ins where the program looks for them, and answers message boxes.
''' </summary>
Module FormDriver

    Public Sub Click(ByVal form As Form, ByVal handler As String, Optional ByVal sender As Object = Nothing)
        form.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, New Object() {If(sender, form), EventArgs.Empty})
    End Sub

    ''' <summary>Runs the action, closing each modal window it opens; returns their captions.</summary>
    Public Function Answer(ByVal action As Action) As String
        Dim captions As String = ""
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.Modal Then
                                           captions &= open.Text & ";"
                                           open.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return captions
    End Function

    Private ReadOnly made As New List(Of String)

    Public Function TempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "vtexgui-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        made.Add(folder)
        Return folder
    End Function

    ''' <summary>Deletes the folders TempFolder made; each test class calls it when a test ends.</summary>
    Public Sub DeleteTempFolders()
        For Each folder As String In made
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Next
        made.Clear()
    End Sub

    ''' <summary>Makes &lt;root&gt;/sourcesdk/bin with the stand-ins and returns &lt;root&gt;/sourcesdk_content.</summary>
    Public Function SdkContent() As String
        Dim root As String = TempFolder()
        Dim bin As String = Path.Combine(root, "sourcesdk", "bin")
        Directory.CreateDirectory(bin)
        For Each tool As String In New String() {"vtex.exe", "xwad.exe"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, tool), Path.Combine(bin, tool))
        Next
        Dim content As String = Path.Combine(root, "sourcesdk_content")
        Directory.CreateDirectory(content)
        Return content
    End Function

    Public Function Tga(ByVal folder As String, ByVal name As String) As String
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, name)
        IO.File.WriteAllBytes(file, New Byte() {0, 0, 2, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1, 0, 1, 0, 24, 32, 1, 2, 3})
        Return file
    End Function

    Public Function OpenForm(Of T As Form)() As T
        For Each open As Form In Application.OpenForms
            If TypeOf open Is T Then Return DirectCast(open, T)
        Next
        Return Nothing
    End Function

    Public Sub CloseAll()
        For Each open As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            open.Close()
        Next
    End Sub

End Module
