Imports Free3GPConverter

''' <summary>Start, languages, the Information menu and Exit.</summary>
Public Class FirstStartTests
    Inherits ProgramTest

    ''' <summary>
    ''' An empty language makes the base constructor skip writing any setting, so the program starts
    ''' as it would on its very first run.
    ''' </summary>
    Public Sub New()
        MyBase.New(String.Empty)
    End Sub

    <Fact>
    Public Sub FirstStartAsksForTheLanguageUntilOneIsChosen()
        Dim shown As Integer = 0
        Dim names As String() = Nothing
        ' The first answer closes the language dialog without a choice, so the dialog must be
        ' shown again. The second answer records the listed languages, picks French and clicks OK.
        Answer(Sub(dialog)
                   shown += 1
                   dialog.Close()
               End Sub,
               Sub(dialog)
                   shown += 1
                   Dim languages As ListBox = CType(dialog, LanguageForm).ListLanguages
                   names = languages.Items.Cast(Of String)().ToArray()
                   languages.SelectedItem = "French"
                   Click(dialog, "OK")
               End Sub)
        Dim form As MainForm = Start()

        ' Two showings prove that the dialog returns until a language is chosen.
        Assert.Equal(2, shown)
        Assert.Equal({"English", "French"}, names)
        ' The texts are already in French right after the choice, with no restart.
        Assert.Equal("Ajouter des fichiers", form.OPenToolStripMenuItem.Text)
        Assert.Equal("Durée", form.ListView1.Columns(1).Text)
        Assert.Equal("French", NativeMethods.ReadSetting("defaultvideoconvert", "fortmat"))
        ' The first start's call is made once: its flag is set.
        Assert.Equal("true", NativeMethods.ReadSetting("defaultcodec", "fortmat"))
    End Sub
End Class

Public Class ProgramTests
    Inherits ProgramTest

    <Fact>
    Public Sub LanguageMenuChangesEveryTextAndIsRemembered()
        Dim form As MainForm = Start()
        ' The filter keeps only the menu entries that carry an image, which are the languages.
        Dim languages As List(Of ToolStripMenuItem) = form.LanguageToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(item) item.Image IsNot Nothing).ToList()
        Assert.Equal({"English", "French"}, languages.Select(Function(item) item.Text))

        languages(1).PerformClick()

        Assert.Equal("Fichier", form.FileToolStripMenuItem.Text)
        Assert.Equal("Convertir", form.ToolStripButton2.Text)
        Assert.Equal("Destination:", form.Label1.Text)
        Assert.Equal("Aperçu pendant la conversion", form.CheckBox2.Text)
        ' Closing and starting again shows that the choice is read back from the settings file.
        Close(form)
        Assert.Equal("Fichier", Start().FileToolStripMenuItem.Text)
    End Sub

    <Fact>
    Public Sub ExitSavesTheSettingsThatTheNextStartRestores()
        Dim form As MainForm = Start()
        form.TextBox1.Text = Media.Folder()
        form.checkFilePath.Checked = True
        form.comboFormat.SelectedIndex = 1
        ' The size is changed directly in the shared Formats dictionary. It is reset after Exit,
        ' so only the value restored from the settings file can bring 128x96 back.
        FormatHelper.Formats("3gpp video, mp4 audio").VideoSize = "128x96"

        form.QuitToolStripMenuItem.PerformClick()

        Assert.True(form.IsDisposed)
        ' Exit writes the settings file, which now contains a recentpath section.
        Assert.Contains("[recentpath]", Settings())
        FormatHelper.Formats("3gpp video, mp4 audio").VideoSize = "176x144"
        form = Start()
        Assert.Equal(Media.Folder(), form.TextBox1.Text)
        Assert.True(form.checkFilePath.Checked)
        ' The restored source-folder box keeps the destination box disabled.
        Assert.False(form.TextBox1.Enabled)
        Assert.Equal("3gpp video, mp4 audio", form.comboFormat.Text)
        Assert.Contains("128x96", form.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub SourceFolderBoxDisablesTheDestination()
        Dim form As MainForm = Start()
        form.checkFilePath.Checked = True
        ' TextBox1 and ButtonPath switch together: both are disabled while the box is checked and
        ' both are enabled when it is cleared.
        Assert.False(form.TextBox1.Enabled OrElse form.ButtonPath.Enabled)
        form.checkFilePath.Checked = False
        Assert.True(form.TextBox1.Enabled AndAlso form.ButtonPath.Enabled)
    End Sub

    <Fact>
    Public Sub HelpUsToTranslateShowsTheAddress()
        ' Queued first, because the menu item shows its text in a blocking message box.
        AnswerMessage("OK")
        Start().HelpUsToTranslateToolStripMenuItem.PerformClick()
        Assert.Equal("http://www.translate-help.example", shownMessage)
    End Sub

    <Fact>
    Public Sub HomepageDoesNotStopTheProgramWhereNothingOpensIt()
        Start().HomepageToolStripMenuItem.PerformClick()
        ' A missing file gives a result from 0 to 32 rather than an exception, and the Homepage
        ' click above must likewise return without ending the test.
        Assert.InRange(NativeMethods.ShellOpen(Path.Combine(Media.Folder(), "missing.html"), String.Empty, String.Empty), 0, 32)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutDialog()
        Dim shown As Form = Nothing
        ' Captures whichever dialog ToolStripButton4 opens and closes it with OK, so its type can
        ' be checked afterwards.
        Answer(Sub(dialog)
                   shown = dialog
                   Click(dialog, "OK")
               End Sub)
        Start().ToolStripButton4.PerformClick()
        Assert.IsType(Of AboutForm)(shown)
    End Sub
End Class
