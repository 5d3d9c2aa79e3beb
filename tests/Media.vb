''' <summary>
''' The media the tests work on, made once with ffmpeg in a folder of their own.
''' </summary>
Module Media
    ''' <summary>
    ''' Lazy makes the media only once per test run, on the first call to Folder, and all tests
    ''' share the result.
    ''' </summary>
    Private ReadOnly folderPath As New Lazy(Of String)(AddressOf make)

    Public Function Folder() As String
        Return folderPath.Value
    End Function

    Public Function Item(name As String) As String
        Return Path.Combine(Folder(), name)
    End Function

    Private Function make() As String
        ' A folder name built from a fresh Guid keeps separate runs apart.
        Dim target As String = Path.Combine(Path.GetTempPath(), "converter-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(target)
        ' Generates a test-pattern video and a sine tone, each {0} seconds long. -shortest stops
        ' at the shorter stream, so the file's length matches.
        Dim source As String = "-f lavfi -i testsrc=duration={0}:size=320x240:rate=25 -f lavfi -i sine=duration={0} -c:v mpeg4 -c:a aac -shortest "
        tool("ffmpeg", String.Format(source, 8) & Path.Combine(target, "clip.avi"))
        tool("ffmpeg", String.Format(source, 3) & Path.Combine(target, "short.avi"))
        tool("ffmpeg", String.Format(source, 60) & Path.Combine(target, "long.avi"))
        ' clip.3gp is the 8-second clip already in H.263 at 176x144, the program's own output
        ' format.
        tool("ffmpeg", "-i " & Path.Combine(target, "clip.avi") & " -c:v h263 -s 176x144 -c:a aac " & Path.Combine(target, "clip.3gp"))
        File.WriteAllText(Path.Combine(target, "notes.txt"), "not a video")
        Return target
    End Function

    ''' <summary>ffprobe's figure for one stream or format entry of the file, such as "format=duration".</summary>
    Public Function Probe(file As String, entry As String) As String
        ' Only video streams are selected, so stream entries describe the picture, while format
        ' entries are unaffected.
        Return tool("ffprobe", "-select_streams v -show_entries " & entry & " -of csv=p=0 """ & file & """").Trim()
    End Function

    Private Function tool(name As String, arguments As String) As String
        ' Every call gets -v error, which leaves only the requested figures on standard output.
        Dim process As Process = Process.Start(New ProcessStartInfo(name, "-v error " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading all output before WaitForExit keeps the tool from blocking on a full pipe.
        Dim output As String = process.StandardOutput.ReadToEnd()
        process.WaitForExit()
        Return output
    End Function
End Module
