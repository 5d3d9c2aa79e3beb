Imports Free3GPConverter

''' <summary>The settings file that NativeMethods keeps in place of the Windows profile functions.</summary>
Public Class SettingsFileTests
    Inherits ProgramTest

    Public Sub New()
        MyBase.New(String.Empty)
    End Sub

    <Fact>
    Public Sub MissingFileSectionOrKeyReadsEmpty()
        ' A read with no settings file present is expected to return an empty string, not throw.
        Assert.Equal(String.Empty, NativeMethods.ReadSetting("recentpath", "path"))
        File.WriteAllLines(AppPaths.INIFILE, {"[recentpath]", "format=mp4"})
        Assert.Equal(String.Empty, NativeMethods.ReadSetting("recentpath", "path"))
        ' Keys are looked up per section, so format is not found under any other section.
        Assert.Equal(String.Empty, NativeMethods.ReadSetting("other", "format"))
    End Sub

    <Fact>
    Public Sub WriteChangesOneKeyAndKeepsTheRest()
        ' The comment line, blank line and misspelled fortmat key must all come back untouched.
        File.WriteAllLines(AppPaths.INIFILE, {"; kept", "[recentpath]", "path=/old", "", "[defaultcodec]", "fortmat=true"})

        NativeMethods.WriteSetting("recentpath", "path", "/new")
        NativeMethods.WriteSetting("recentpath", "format", "mp4")
        ' Section and key match without regard to case; the key line is rewritten with the new
        ' spelling, Format=3gp.
        NativeMethods.WriteSetting("RecentPath", "Format", "3gp")
        ' An unknown section is appended at the end, and a value may itself contain "=".
        NativeMethods.WriteSetting("added", "key", "a=b")

        Assert.Equal({"; kept", "[recentpath]", "path=/new", "Format=3gp", "", "[defaultcodec]", "fortmat=true", "[added]", "key=a=b"}, File.ReadAllLines(AppPaths.INIFILE))
        ' Reading back a=b shows a line is split only at its first "=".
        Assert.Equal("a=b", NativeMethods.ReadSetting("added", "key"))
    End Sub
End Class

''' <summary>The rules of MainForm that name the files.</summary>
Public Class FileNameTests
    Inherits ProgramTest

    Private ReadOnly form As New MainForm()

    <Fact>
    Public Sub PathsSplitAtTheLastBackslashOrSlash()
        Assert.Equal("C:\v\", Run(form, "getFilePath", "C:\v\clip.avi"))
        Assert.Equal("clip.avi", Run(form, "getFileFromPath", "/v/clip.avi"))
        ' With no separator, the result is empty rather than the whole name.
        Assert.Equal(String.Empty, Run(form, "getFileFromPath", "clip.avi"))
    End Sub

    <Fact>
    Public Sub DurationsShowHoursMinutesAndSeconds()
        ' 3725 seconds is 1 hour, 2 minutes and 5 seconds, each shown as two digits.
        Assert.Equal("01:02:05", Run(form, "getDisplayTime", 3725))
    End Sub

    <Fact>
    Public Sub SourceFolderNamesAreNumberedRatherThanOverwritten()
        form.checkFilePath.Checked = True
        form.comboFormat.Text = "Automatic rendering"
        ' The test name ties the " (1)" suffix to not overwriting an existing name in the source
        ' folder.
        Assert.Equal(Media.Item("clip (1).3gp"), Run(form, "replaceExtension", Media.Item("clip.avi")))
        form.comboFormat.Text = "3gpp video, mp4 audio"
        Assert.Equal(Media.Item("clip.mp4"), Run(form, "replaceExtension", Media.Item("clip.avi")))
    End Sub
End Class
