''' <summary>
''' Changes the settings of the format that is selected in the main window. OK keeps the change;
''' Cancel changes nothing.
''' </summary>
Public Class PreferenceForm
    Private Function selectedFormat() As FormatHelper.ConversionFormat
        selectedFormat = FormatHelper.Formats(My.Forms.MainForm.comboFormat.Text)
    End Function

    ' The dialog is shown again and again: it shows the format's settings each time.
    Private Sub PreferenceForm_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Me.Text = My.Forms.MainForm.comboFormat.Text
            comboSize.Text = selectedFormat().VideoSize
            numericVideoBitrate.Value = selectedFormat().VideoBitrate
            numericAudioBitrate.Value = selectedFormat().AudioBitrate
        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        selectedFormat().VideoSize = comboSize.Text
        selectedFormat().VideoBitrate = CInt(numericVideoBitrate.Value)
        selectedFormat().AudioBitrate = CInt(numericAudioBitrate.Value)
    End Sub
End Class
