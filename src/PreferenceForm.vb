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
            Dim format As FormatHelper.ConversionFormat = selectedFormat()
            Me.Text = My.Forms.MainForm.comboFormat.Text
            comboSize.Text = format.VideoSize
            numericVideoBitrate.Value = format.VideoBitrate
            numericAudioBitrate.Value = format.AudioBitrate
        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim format As FormatHelper.ConversionFormat = selectedFormat()
        format.VideoSize = comboSize.Text
        format.VideoBitrate = CInt(numericVideoBitrate.Value)
        format.AudioBitrate = CInt(numericAudioBitrate.Value)
    End Sub
End Class
