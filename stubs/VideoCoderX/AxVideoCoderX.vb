' Stand-in for the ActiveX video coder AxVideoCoderXLib.AxVideoCoderX, which can't be had here
' (no COM, no Windows DLLs). It holds only the members that the program calls and does their work
' by handing on to ffmpeg and ffprobe.

''' <summary>
''' The data of the convertRunning event: how far the conversion is, from 0 to 100.
''' </summary>
Public Class _DVideoCoderXEvents_convertRunningEvent
    Public progression As Integer

    Public Sub New(progression As Integer)
        Me.progression = progression
    End Sub
End Class

Public Class AxVideoCoderX
    Inherits Control
    Implements ISupportInitialize

    Public Event convertRunning(sender As Object, e As _DVideoCoderXEvents_convertRunningEvent)
    Public Event finsihTranscode(sender As Object, e As EventArgs)

    ''' <summary>The stand-in keeps no state of its own.</summary>
    Public Property OcxState As AxHost.State
    ''' <summary>True: the output has no video.</summary>
    Public Property disableVideo As Boolean
    Public Property OutputFileName As String

    Dim inputFileName As String
    ' Seconds; below 0 until the input's information is read.
    Dim duration As Double = -1
    Dim context As IntPtr
    Dim preview As Boolean
    Dim videoCodec As String
    Dim videoSize As String
    Dim videoBitrate As Integer
    Dim audioCodec As String
    Dim audioBitrate As Integer
    Dim converter As Process
    ' Where the events are raised: the window's thread. Nothing once unInit has run.
    Dim eventContext As Threading.SynchronizationContext
    Dim cancelled As Boolean
    Dim startTime As DateTime
    Dim fps As String = "0"
    Dim position As Double

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    ''' <summary>Nothing to ready: ffmpeg and ffprobe are started for each task.</summary>
    Public Sub init()
    End Sub

    ''' <summary>Ends a conversion still running; no event follows.</summary>
    Public Sub unInit()
        eventContext = Nothing
        cancelConvert()
    End Sub

    ''' <summary>The window where the pictures are shown.</summary>
    Public Sub setContextHWND(handle As Integer)
        context = New IntPtr(handle)
    End Sub

    Public Sub setInputFileName(path As String)
        inputFileName = path
        duration = -1
    End Sub

    ''' <summary>Reads the input's length; raises an error for a file that ffprobe can't read.</summary>
    Public Sub RetrieveFileInformation()
        Dim tool As Process = startTool("ffprobe", "-v error -show_entries format=duration -of csv=p=0 " & quote(inputFileName))
        Dim answer As String = tool.StandardOutput.ReadToEnd().Trim()
        tool.WaitForExit()
        If tool.ExitCode <> 0 OrElse Not Double.TryParse(answer, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, duration) Then
            duration = -1
            Throw New IO.InvalidDataException("Not a supported media file: " & inputFileName)
        End If
    End Sub

    ''' <summary>The input's length in whole seconds.</summary>
    Public Function GetDuration() As Long
        If duration < 0 Then
            RetrieveFileInformation()
        End If
        GetDuration = CLng(Math.Floor(duration))
    End Function

    Public Sub previewVideoAt(seconds As Double)
        showPicture(grabPicture(seconds))
    End Sub

    Public Sub clearVideo()
        showPicture(Nothing)
    End Sub

    ''' <summary>Whether pictures are shown during a conversion.</summary>
    Public Sub setPreview(value As Boolean)
        preview = value
    End Sub

    ''' <summary>The codecs (ffmpeg's names), the video size and the bitrates in kbit/s of the next conversion.</summary>
    Public Sub setCodec(videoCodec As String, videoSize As String, videoBitrate As Integer, audioCodec As String, audioBitrate As Integer)
        Me.videoCodec = videoCodec
        Me.videoSize = videoSize
        Me.videoBitrate = videoBitrate
        Me.audioCodec = audioCodec
        Me.audioBitrate = audioBitrate
    End Sub

    ''' <summary>
    ''' Converts the input to OutputFileName in the background. convertRunning is raised as it goes
    ''' and finsihTranscode once at the end, both on the thread that called convertFile.
    ''' </summary>
    Public Sub convertFile()
        If duration < 0 Then
            RetrieveFileInformation()
        End If
        eventContext = Threading.SynchronizationContext.Current
        cancelled = False
        fps = "0"
        position = 0
        startTime = DateTime.Now
        Dim arguments As String = "-v error -n -nostats -progress pipe:1 -i " & quote(inputFileName)
        If disableVideo Then
            arguments &= " -vn"
        Else
            arguments &= " -c:v " & videoCodec & " -s " & videoSize & " -b:v " & videoBitrate & "k"
        End If
        arguments &= " -c:a " & audioCodec & " -b:a " & audioBitrate & "k " & quote(OutputFileName)
        converter = startTool("ffmpeg", arguments)
        Dim reader As New Threading.Thread(AddressOf readProgress)
        reader.IsBackground = True
        reader.Start(converter)
    End Sub

    Public Sub cancelConvert()
        cancelled = True
        Try
            converter.Kill()
        Catch
            ' No conversion is running.
        End Try
    End Sub

    Public Function getFpsConversion() As String
        getFpsConversion = fps
    End Function

    ''' <summary>Seconds since convertFile.</summary>
    Public Function getTimeElapsed() As Integer
        getTimeElapsed = CInt(Math.Floor((DateTime.Now - startTime).TotalSeconds))
    End Function

    ''' <summary>Seconds of the input converted so far.</summary>
    Public Function getConvertPositionTime() As Integer
        getConvertPositionTime = CInt(Math.Floor(position))
    End Function

    ' Reads ffmpeg's key=value progress lines until it ends.
    Private Sub readProgress(tool As Object)
        Dim process As Process = CType(tool, Process)
        Dim line As String = process.StandardOutput.ReadLine()
        Do Until line Is Nothing
            Dim field() As String = line.Split("="c)
            If field(0) = "fps" Then
                fps = field(1)
            ElseIf field(0) = "out_time_us" AndAlso IsNumeric(field(1)) Then
                position = CDbl(field(1)) / 1000000
            ElseIf field(0) = "progress" Then
                Dim picture As Image = Nothing
                If preview AndAlso Not disableVideo Then
                    picture = grabPicture(position)
                End If
                Dim progression As Integer = 100
                If field(1) <> "end" Then
                    progression = CInt(Math.Min(100, Math.Floor(position * 100 / Math.Max(duration, 0.001))))
                End If
                raise(Sub()
                          If picture IsNot Nothing Then showPicture(picture)
                          RaiseEvent convertRunning(Me, New _DVideoCoderXEvents_convertRunningEvent(progression))
                      End Sub)
            End If
            line = process.StandardOutput.ReadLine()
        Loop
        process.WaitForExit()
        If cancelled AndAlso IO.File.Exists(toolPath(OutputFileName)) Then
            IO.File.Delete(toolPath(OutputFileName))
        End If
        raise(Sub() RaiseEvent finsihTranscode(Me, EventArgs.Empty))
    End Sub

    Private Sub raise(action As Action)
        Dim target As Threading.SynchronizationContext = eventContext
        If target IsNot Nothing Then
            target.Post(Sub(state) action(), Nothing)
        End If
    End Sub

    ' One picture of the input at that time, or Nothing where it has none.
    Private Function grabPicture(seconds As Double) As Image
        Dim tool As Process = startTool("ffmpeg", "-v error -ss " & seconds.ToString("0.######", Globalization.CultureInfo.InvariantCulture) & " -i " & quote(inputFileName) & " -frames:v 1 -f image2pipe -c:v bmp pipe:1")
        Dim picture As New IO.MemoryStream()
        tool.StandardOutput.BaseStream.CopyTo(picture)
        tool.WaitForExit()
        If picture.Length = 0 Then
            Return Nothing
        End If
        Return New Bitmap(picture)
    End Function

    Private Sub showPicture(picture As Image)
        Dim target As Control = Control.FromHandle(context)
        If target IsNot Nothing Then
            target.BackgroundImageLayout = ImageLayout.Zoom
            target.BackgroundImage = picture
        End If
    End Sub

    Private Shared Function startTool(name As String, arguments As String) As Process
        Dim start As New ProcessStartInfo(name, arguments)
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Return Process.Start(start)
    End Function

    ' The program writes Windows paths; the tools take the paths of this system.
    Private Shared Function toolPath(path As String) As String
        toolPath = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Private Shared Function quote(path As String) As String
        quote = """" & toolPath(path) & """"
    End Function
End Class
