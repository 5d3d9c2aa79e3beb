''' <summary>
''' The conversion formats of the format list and their settings, kept in conv3gp.ini under a
''' section a format.
''' </summary>
Module FormatHelper
    Public Class ConversionFormat
        ' Codecs by ffmpeg's names
        Public VideoCodec As String
        Public AudioCodec As String
        ' One of the sizes that H.263 takes
        Public VideoSize As String
        ' kbit/s
        Public VideoBitrate As Integer
        Public AudioBitrate As Integer
    End Class

    Public ReadOnly Formats As New Dictionary(Of String, ConversionFormat) From {
        {"Automatic rendering", New ConversionFormat With {.VideoCodec = "h263", .AudioCodec = "aac", .VideoSize = "176x144", .VideoBitrate = 192, .AudioBitrate = 32}},
        {"3gpp video, mp4 audio", New ConversionFormat With {.VideoCodec = "mpeg4", .AudioCodec = "aac", .VideoSize = "176x144", .VideoBitrate = 384, .AudioBitrate = 64}}}

    Public Sub RetrieveConversions()
        For Each name As String In Formats.Keys
            Dim setting As String = NativeMethods.ReadSetting(name, "videosize")
            If setting <> String.Empty Then
                Formats(name).VideoSize = setting
            End If
            setting = NativeMethods.ReadSetting(name, "videobitrate")
            If setting <> String.Empty Then
                Formats(name).VideoBitrate = CInt(Val(setting))
            End If
            setting = NativeMethods.ReadSetting(name, "audiobitrate")
            If setting <> String.Empty Then
                Formats(name).AudioBitrate = CInt(Val(setting))
            End If
        Next
    End Sub

    Public Sub SaveConversions()
        For Each name As String In Formats.Keys
            NativeMethods.WriteSetting(name, "videosize", Formats(name).VideoSize)
            NativeMethods.WriteSetting(name, "videobitrate", Formats(name).VideoBitrate.ToString())
            NativeMethods.WriteSetting(name, "audiobitrate", Formats(name).AudioBitrate.ToString())
        Next
    End Sub

    ''' <summary>
    ''' The format's settings as text, a line for the video and one for the audio; empty for an unknown name.
    ''' </summary>
    Public Function GetOptionsFromSelect(formatName As String) As String
        Dim format As ConversionFormat = Nothing
        GetOptionsFromSelect = String.Empty
        If Formats.TryGetValue(formatName, format) Then
            GetOptionsFromSelect = "Video: " & UCase(format.VideoCodec) & " " & format.VideoSize & ", " & format.VideoBitrate & " kbit/s" & vbCrLf &
                "Audio: " & UCase(format.AudioCodec) & ", " & format.AudioBitrate & " kbit/s"
        End If
    End Function

    Public Sub ApplyCodec(coder As AxVideoCoderXLib.AxVideoCoderX, formatName As String)
        Dim format As ConversionFormat = Formats(formatName)
        coder.setCodec(format.VideoCodec, format.VideoSize, format.VideoBitrate, format.AudioCodec, format.AudioBitrate)
    End Sub
End Module
