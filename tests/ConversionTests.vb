Imports Free3GPConverter

''' <summary>Convert, Abort, the output format, its preferences and the preview box.</summary>
Public Class ConversionTests
    Inherits ProgramTest

    ''' <summary>
    ''' Each test instance gets its own uniquely named destination folder inside the media folder,
    ''' so converted files from different tests never collide.
    ''' </summary>
    Private ReadOnly output As String = Path.Combine(Media.Folder(), Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Creates the destination folder before starting, because conversions write into it, then adds
    ''' the named media files to the list.
    ''' </summary>
    Private Function StartWith(ParamArray files() As String) As MainForm
        Directory.CreateDirectory(output)
        Dim form As MainForm = Start()
        form.TextBox1.Text = output
        Add(form, files)
        Return form
    End Function

    ''' <summary>
    ''' Clicking Convert must lock the file list at once. The window is then pumped until Convert is
    ''' enabled again, which marks the end of the whole run, or the wait fails after WaitUntil's
    ''' 60-second limit.
    ''' </summary>
    Private Shared Sub Convert(form As MainForm)
        form.ToolStripButton2.PerformClick()
        Assert.False(form.ListView1.Enabled)
        WaitUntil(Function() form.ToolStripButton2.Enabled)
    End Sub

    <Fact>
    Public Sub ConvertsEachCheckedFileInTurnWithoutOverwriting()
        ' The third file is unchecked, and its name is written ahead of time into the destination.
        ' The checked clip.avi would naturally produce clip.3gp, so it must go to clip (1).3gp
        ' instead of overwriting that file.
        Dim form As MainForm = StartWith("clip.avi", "short.avi", "clip.3gp")
        form.ListView1.Items(2).Checked = False
        File.WriteAllText(Path.Combine(output, "clip.3gp"), "kept")
        Dim figures As String = Nothing
        ' Records the Label5 and Label4 texts each time Label4 changes to a non-empty text, so
        ' after the run figures holds the last pair shown.
        AddHandler form.Label4.TextChanged, Sub() If form.Label4.Text <> String.Empty Then figures = form.Label5.Text & "|" & form.Label4.Text

        Convert(form)

        Assert.Contains(", fps: ", figures)
        ' The last file converted, short.avi, lasts 3 seconds, so the final figure reads 00:00:03.
        Assert.EndsWith("00:00:03", figures)

        Assert.Equal("kept", File.ReadAllText(Path.Combine(output, "clip.3gp")))
        ' The first three characters of ffprobe's duration, such as 8.0 from 8.000000, show that
        ' the whole 8-second clip was converted.
        Assert.Equal("8.0", Media.Probe(Path.Combine(output, "clip (1).3gp"), "format=duration").Substring(0, 3))
        Assert.Equal("h263,176,144", Media.Probe(Path.Combine(output, "short.3gp"), "stream=codec_name,width,height"))
        ' Only the kept file and the two new outputs are present, so the unchecked clip.3gp
        ' produced nothing.
        Assert.Equal(3, Directory.GetFiles(output).Length)
        ' The progress bars are held in a private array field. The second bar, for short.avi, must
        ' reach 100.
        Assert.Equal(100, CType(Field(form, "ProgressBar"), ProgressBar())(1).Value)
        ' Converted files are unchecked afterwards, and Abort is disabled again.
        Assert.False(form.ListView1.Items.Cast(Of ListViewItem)().Any(Function(item) item.Checked))
        Assert.False(form.ToolStripButton3.Enabled)
    End Sub

    <Fact>
    Public Sub OtherFormatMakesMp4FilesBesideTheSource()
        Dim form As MainForm = StartWith("short.avi")
        ' Index 1 is the mpeg4 format. Its options text in TextBox2 shows the codec in capitals,
        ' as GetOptionsFromSelect writes it.
        form.comboFormat.SelectedIndex = 1
        Assert.Contains("MPEG4", form.TextBox2.Text)
        ' With this box checked, the output is written next to its source in the shared media
        ' folder, not in the test's own destination.
        form.checkFilePath.Checked = True

        Convert(form)

        Dim converted As String = Media.Item("short.mp4")
        Assert.Equal("mpeg4", Media.Probe(converted, "stream=codec_name"))
        ' Deleted so the shared media folder keeps only the files made by Media.
        File.Delete(converted)
    End Sub

    <Fact>
    Public Sub AbortStopsTheConversionAndUnlocksTheWindow()
        Dim form As MainForm = StartWith("long.avi", "short.avi")
        ' Abort is clicked right after Convert, while the 60-second long.avi is still converting.
        form.ToolStripButton2.PerformClick()
        form.ToolStripButton3.PerformClick()
        WaitUntil(Function() form.ToolStripButton2.Enabled)

        Assert.True(form.ListView1.Enabled)
        ' The cancelled conversion leaves no output, and the second file stays checked because it
        ' was never converted.
        Assert.Empty(Directory.GetFiles(output))
        Assert.True(form.ListView1.Items(1).Checked)
    End Sub

    <Fact>
    Public Sub AFileGoneSinceItWasAddedIsReportedAndUnlocksTheWindow()
        ' The copy exists when it is added to the list but is deleted before the conversion
        ' starts.
        File.Copy(Media.Item("short.avi"), Media.Item("gone.avi"), True)
        Dim form As MainForm = StartWith("gone.avi")
        File.Delete(Media.Item("gone.avi"))
        AnswerMessage("OK")

        form.ToolStripButton2.PerformClick()

        ' The error message must name the vanished path, and the window must not stay locked.
        Assert.Contains(Media.Item("gone.avi"), shownMessage)
        Assert.True(form.ListView1.Enabled)
        Assert.True(form.ToolStripButton2.Enabled)
    End Sub

    ''' <summary>
    ''' Queues the answer before Button2 opens the preferences dialog, because the dialog blocks
    ''' until the timer-driven answer sets the size and clicks the button.
    ''' </summary>
    Private Shared Sub ChooseSize(form As MainForm, size As String, button As String)
        Answer(Sub(dialog)
                   CType(dialog, PreferenceForm).comboSize.Text = size
                   Click(dialog, button)
               End Sub)
        form.Button2.PerformClick()
    End Sub

    <Fact>
    Public Sub PreferencesChangeTheSelectedFormatOnlyOnOK()
        Dim form As MainForm = StartWith("short.avi")
        ' Cancel must leave the selected format at its default size of 176x144.
        ChooseSize(form, "128x96", "Cancel")
        Assert.Contains("176x144", form.TextBox2.Text)

        ChooseSize(form, "352x288", "OK")
        Assert.Contains("352x288", form.TextBox2.Text)

        Convert(form)
        ' The size accepted with OK reaches the converter, because ApplyCodec reads the same
        ' shared Formats entry.
        Assert.Equal("352,288", Media.Probe(Path.Combine(output, "short.3gp"), "stream=width,height"))
        ' Formats is a shared module dictionary that outlives this test, so the default size is
        ' put back for the tests that follow.
        FormatHelper.Formats("Automatic rendering").VideoSize = "176x144"
    End Sub

    <Fact>
    Public Sub PreviewBoxTurnsTheCodersPreviewOnAndOff()
        Dim form As MainForm = Start()
        form.CheckBox2.Checked = False
        ' preview is the coder's private flag, set through setPreview. Field reads it by
        ' reflection.
        Assert.False(CBool(Field(form.VideoCoderX, "preview")))
        form.CheckBox2.Checked = True
        Assert.True(CBool(Field(form.VideoCoderX, "preview")))
    End Sub
End Class
