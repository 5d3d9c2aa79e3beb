''' <summary>
''' Asks for the language at the first start and stores the chosen one under
''' [defaultvideoconvert] fortmat, where loadSettings reads it.
''' </summary>
Public Class LanguageForm
    Private Sub LanguageForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The language files of the formats folder, by the names that the Language menu shows.
        ListLanguages.Items.Clear()
        For Each file As String In IO.Directory.GetFiles(Application.StartupPath & "\formats\", "*.ini")
            ListLanguages.Items.Add(IO.Path.GetFileNameWithoutExtension(file))
        Next
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If ListLanguages.SelectedIndex >= 0 Then
            NativeMethods.WriteSetting("defaultvideoconvert", "fortmat", ListLanguages.Text)
            Me.Close()
        End If
    End Sub
End Class
