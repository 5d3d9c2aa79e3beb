Imports Free3GPConverter

''' <summary>Add files, drop, select and clear.</summary>
Public Class FileListTests
    Inherits ProgramTest

    <Fact>
    Public Sub AddedFilesAreListedAndTheirFolderIsRemembered()
        ' Queues the file dialog's answer: both paths, each in quotes, typed into its editable
        ' file-name box, followed by a click on Open.
        Answer(Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text =
                       """" & Media.Item("clip.avi") & """ """ & Media.Item("short.avi") & """"
                   Click(dialog, "Open")
               End Sub)
        Dim form As MainForm = Start()
        form.OPenToolStripMenuItem.PerformClick()

        Assert.Equal({"clip.avi", "short.avi"}, form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text))
        ' clip.avi lasts 8 seconds, which the duration column shows as 00:00:08.
        Assert.Equal("00:00:08", form.ListView1.Items(0).SubItems(1).Text)
        Assert.True(form.ListView1.Items(1).Checked)
        ' Each listed file gets its own progress bar, kept in the form's private ProgressBar
        ' array.
        Assert.NotNull(CType(Field(form, "ProgressBar"), ProgressBar())(1))
        Close(form)
        ' After closing, a fresh start restores lastPath as the folder of the added files with a
        ' trailing slash.
        Assert.Equal(Media.Folder() & "/", Field(Start(), "lastPath"))
    End Sub

    <Fact>
    Public Sub FileThatCannotBeReadIsNotListed()
        ' The answer is queued before the call that shows the message box, because that box blocks
        ' until it is answered.
        AnswerMessage("OK")
        Dim form As MainForm = Start()
        Add(form, "notes.txt")

        Assert.Equal("This file is not supported:" & vbCrLf & Media.Item("notes.txt"), shownMessage)
        Assert.Empty(form.ListView1.Items)
    End Sub

    Private Shared Sub Drop(form As MainForm, ParamArray files() As String)
        ' Builds a drop of the given paths and passes it straight to ListView1's protected
        ' OnDragDrop by reflection, since no real drag can happen in a test.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.ListView1, {drop})
    End Sub

    <Fact>
    Public Sub DropAddsTheAcceptedFilesAndRefusesTheOthers()
        AnswerMessage("OK")
        Dim form As MainForm = Start()
        ' notes.txt is refused with a message, while clip.3gp in the same drop is still added.
        Drop(form, Media.Item("notes.txt"), Media.Item("clip.3gp"))

        Assert.Equal("This file is not supported:" & vbCrLf & Media.Item("notes.txt"), shownMessage)
        Assert.Equal("clip.3gp", form.ListView1.Items.Cast(Of ListViewItem)().Single().Text)
    End Sub

    <Fact>
    Public Sub DropTakesNothingWhileAConversionRuns()
        Dim form As MainForm = Start()
        ' Setting the private disableInterface flag reproduces the locked state of a running
        ' conversion without running one.
        SetField(form, "disableInterface", True)
        Drop(form, Media.Item("clip.3gp"))
        Assert.Empty(form.ListView1.Items)
    End Sub

    <Fact>
    Public Sub SelectedFileShowsItsPicture()
        Dim form As MainForm = Start()
        Add(form, "clip.avi", "short.avi")

        form.ListView1.Items(0).Selected = True
        Assert.NotNull(form.picVideo.BackgroundImage)
        ' A clip of 6 s or less shows its first picture: at 6 s it has none.
        form.picVideo.BackgroundImage = Nothing
        ' short.avi lasts 3 seconds. Clearing the picture first proves that this selection drew a
        ' new one.
        form.ListView1.Items(1).Selected = True
        Assert.NotNull(form.picVideo.BackgroundImage)
    End Sub

    <Fact>
    Public Sub ClearAsksFirstThenEmptiesTheList()
        Dim form As MainForm = Start()
        Add(form, "clip.avi")
        form.ListView1.Items(0).Selected = True
        ' The bar is taken before the list is cleared, so its disposal can be checked afterwards.
        Dim bar As ProgressBar = CType(Field(form, "ProgressBar"), ProgressBar())(0)

        ' Cancel on the confirmation must keep the list. The second try uses the toolbar button,
        ' which asks the same question.
        AnswerMessage("Cancel")
        form.ClearFilesToolStripMenuItem.PerformClick()
        Assert.Equal("Do you want to clear the list of files?", shownMessage)
        Assert.Equal(1, form.ListView1.Items.Count)

        AnswerMessage("OK")
        form.ToolStripButton5.PerformClick()
        ' Clearing also disposes each file's progress bar and empties the preview box.
        Assert.Empty(form.ListView1.Items)
        Assert.True(bar.IsDisposed)
        Assert.Null(form.picVideo.BackgroundImage)
    End Sub
End Class
