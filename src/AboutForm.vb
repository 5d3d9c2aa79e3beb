''' <summary>
''' Shows the program's version, read from the assembly information, when the About dialog loads.
''' </summary>
Public Class AboutForm
    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub
End Class
