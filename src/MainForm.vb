''' <summary>
''' Keeps a list of video files in ListView1, each row with a progress bar drawn over its third
''' column, and drives the VideoCoderX control to convert the checked rows one at a time. Files come
''' in through the open dialog or by drag and drop and go through ajouterFichier, which reads each
''' file's duration from the control and adds a row and a bar at the same index. Converting picks
''' the first checked row, stores its index in idFile, builds an output path with replaceExtension
''' and starts the control. The finsihTranscode event then unchecks that row and calls
''' convertFilesSelected again, so the chain runs until no row is checked or stopConvert is set. The
''' ProgressBar array must stay in step with ListView1.Items, disableInterface blocks drops and
''' previews while a conversion runs, and settings are read on load and written on close through
''' NativeMethods.
''' </summary>
Public Class MainForm
    'Global variables
    Dim ProgressBar() As ProgressBar
    ''' <summary>
    ''' Folder shown first by the open dialog; it comes from getFilePath, so it ends with a
    ''' separator, and it is saved under the same key pair that MainForm_Load reads.
    ''' </summary>
    Dim lastPath As String
    ''' <summary>
    ''' Read at the start of every convertFilesSelected call; the stop button sets it and both
    ''' convert commands clear it before starting.
    ''' </summary>
    Dim stopConvert As Boolean
    ''' <summary>
    ''' Index of the row being converted, or -1 when no checked row was found; convertRunning and
    ''' finsihTranscode use it to reach the current row and bar.
    ''' </summary>
    Dim idFile As Integer
    ''' <summary>
    ''' Always the inverse of the last value passed to enableInterface; while True, drag and drop
    ''' and the selection preview do nothing.
    ''' </summary>
    Dim disableInterface As Boolean
    ' Use the following code to add a progress bar to a listview
    Public Sub ListView_AddProgressBar(ByRef pListView As ListView, ByVal ListViewItemIndex As Integer, ByVal ColumnIndex As Integer)
        '-----
        'DESC: Adds a progress bar to the specified listviewitem and column
        'PARAMS: - pListView (ByRef) As ListView
        '        - ListViewItemIndex As Integer
        '        - ColumnIndex As Integer
        '-----
        Dim lvItemRect As Rectangle
        Dim I As Integer
        ' The array is resized to exactly ListViewItemIndex + 1 entries and earlier bars are kept;
        ' ajouterFichier passes the last row index, so each call grows the array by one.
        ReDim Preserve ProgressBar(ListViewItemIndex)
        ProgressBar(ListViewItemIndex) = New ProgressBar
        'Get the listviewitem's rectangle
        lvItemRect = pListView.Items(ListViewItemIndex).Bounds
        'Set the default width to the specified column width
        lvItemRect.Width = pListView.Columns(ColumnIndex).Width
        'Loop through each column up to but not including the specified column
        'And add the column width to the starting x-coordinate
        'Until the x coordinate equals that of the specified column (ColumnIndex)
        If ColumnIndex > 0 Then
            ' With columns 200 and 80 wide and ColumnIndex 2, X moves right by 280, from the row's
            ' left edge to the left edge of the third column.
            For I = 0 To ColumnIndex - 1
                lvItemRect.X += pListView.Columns(I).Width
            Next I
        End If
        'Add the progress bar to the Listview and set its size/position and visibility
        ProgressBar(ListViewItemIndex).Parent = pListView
        ' Setting the parent makes the bar a child control drawn over the list; Y + 1 and a height
        ' of 14 keep it inside the row.
        ProgressBar(ListViewItemIndex).SetBounds(lvItemRect.X, lvItemRect.Y + 1, lvItemRect.Width, 14)
        ProgressBar(ListViewItemIndex).Visible = True
    End Sub
    Private Sub languageMenuItem_Click(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The item text is the language file name without ".ini" (set in loadFormats), so the same
        ' name loads the texts now and is saved under the key that loadSettings reads at the next
        ' start.
        AppPaths.SetLanguage(item.Text)
        NativeMethods.WriteSetting("defaultvideoconvert", "fortmat", item.Text)
        ' Loading a language only replaces the text table, so the visible captions are refreshed
        ' here.
        Me.Changeformat()
    End Sub
    '=============================================
    'Load avalaible format
    '============================================
    Private Sub loadFormats()
        Dim file As String
        Dim keyLanguage As Integer
        Dim size As Integer
        Dim item As ToolStripMenuItem
        Dim image As Image
        ' Dir with a path starts listing the formats folder; each later call to Dir() with no
        ' argument returns the next entry, and an empty string ends the loop.
        file = Dir(Application.StartupPath & "\formats\", FileAttribute.Hidden Or FileAttribute.System Or FileAttribute.Directory Or FileAttribute.Archive)
        Do Until file = vbNullString
            If Not (file = ".") And Not (file = "..") Then
                ' Folders are skipped, so only plain files are considered.
                If Not ((GetAttr(Application.StartupPath & "\formats\" & file) And vbDirectory) = vbDirectory) Then
                    If Strings.Right(file, 3) = "ini" Then
                        ' Each file is loaded in turn to read its texts: "English.ini" loads
                        ' "English". After the loop the last file listed stays loaded until
                        ' loadSettings sets the saved language.
                        AppPaths.SetLanguage(Strings.Left(file, Len(file) - 4))
                        ' The scan stops at the first dot, so only the two characters just before
                        ' it are used.
                        For keyLanguage = 1 To Len(AppPaths.LanguageTexts(4))
                            If Mid(AppPaths.LanguageTexts(4), keyLanguage, 1) = "." Then
                                ' The two characters before the first dot of LanguageTexts(4)
                                ' name the flag image in the images folder. If there is no dot,
                                ' the image from the previous entry is reused.
                                Dim nameLanguage As String = Mid(AppPaths.LanguageTexts(4), keyLanguage - 2, 2)
                                ' The bitmap is built from bytes read into memory, not opened from
                                ' the path. A missing flag file raises an exception here, which
                                ' this method does not catch.
                                image = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(Application.StartupPath & "\images\" & nameLanguage & ".png")))
                                Exit For
                            End If
                        Next keyLanguage
                        ' The menu text is the file name with its last four characters removed,
                        ' the same name that languageMenuItem_Click passes back to SetLanguage.
                        item = New ToolStripMenuItem(Strings.Left(file, Len(file) - 4), image, AddressOf languageMenuItem_Click)
                        LanguageToolStripMenuItem.DropDownItems.Add(item)
                    End If
                End If
            End If
            file = Dir()
        Loop
    End Sub
    Private Sub MainForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'Save current conversion settings:
        NativeMethods.WriteSetting("recentpath", "path", TextBox1.Text)
        NativeMethods.WriteSetting("recentpath", "format", comboFormat.Text)
        If checkFilePath.Checked Then
            NativeMethods.WriteSetting("recentpath", "sourcepath", "true")
        Else
            NativeMethods.WriteSetting("recentpath", "sourcepath", "false")
        End If
        ' The saved conversions are the ones FormatHelper.RetrieveConversions loads at start-up,
        ' and the control is shut down only after they are stored.
        FormatHelper.SaveConversions()
        VideoCoderX.unInit()
        ' Every running process named mplayer is ended, not only processes this form started.
        For Each programStop As Process In System.Diagnostics.Process.GetProcessesByName("mplayer")
            programStop.Kill()
        Next
    End Sub
    '=============================================
    ' Load procedures
    '============================================
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim setting As String
        ' Runs before any other NativeMethods call in this method, including the setting reads and
        ' writes below.
        NativeMethods.Initialize()
        'Load format
        loadFormats()
        ' The control gets the handle of picVideo as its drawing target before it is initialised.
        VideoCoderX.setContextHWND(picVideo.Handle.ToInt32)
        Me.VideoCoderX.init()
        'Recover lastest
        lastPath = NativeMethods.ReadSetting(StringResources.LookupString(1490311304), StringResources.LookupString(1490311320))
        ListView1.AllowDrop = True
        ' Conversions are loaded before loadSettings, because loadSettings fills TextBox2 through
        ' FormatHelper.GetOptionsFromSelect.
        Call FormatHelper.RetrieveConversions()
        Call loadSettings()
        ' This block runs only while the flag is not "true". The stored answer is reduced to
        ' "true" or "false", the flag is set so the block does not run again, and the answer is
        ' appended to a looked-up target that is then opened through the shell.
        setting = NativeMethods.ReadSetting("defaultcodec", "fortmat")
        If setting <> "true" Then
            setting = NativeMethods.ReadSetting("defaultcodec", "answer")
            If setting = "true" Then
                setting = "true"
            Else
                setting = "false"
            End If
            NativeMethods.WriteSetting("defaultcodec", "fortmat", "true")
            NativeMethods.ShellOpen(StringResources.LookupString(1490311978) & setting, String.Empty, String.Empty)
        End If
    End Sub

    Private Sub Changeformat()
        ' Captions come from fixed positions in the language table, so every language file must
        ' keep the same order. Some positions are shared: 10 for both open commands, 11 for both
        ' clear commands, 16 for both convert commands, 23 for the tab and Label2.
        FileToolStripMenuItem.Text = AppPaths.LanguageTexts(9)
        OPenToolStripMenuItem.Text = AppPaths.LanguageTexts(10)
        ClearFilesToolStripMenuItem.Text = AppPaths.LanguageTexts(11)
        QuitToolStripMenuItem.Text = AppPaths.LanguageTexts(12)
        InformationToolStripMenuItem.Text = AppPaths.LanguageTexts(13)
        HomepageToolStripMenuItem.Text = AppPaths.LanguageTexts(14)
        AboutToolStripMenuItem.Text = AppPaths.LanguageTexts(15)
        ToolStripButton1.Text = AppPaths.LanguageTexts(10)
        ToolStripButton2.Text = AppPaths.LanguageTexts(16)
        ConvertVideoToolStripMenuItem.Text = AppPaths.LanguageTexts(16)
        ToolStripButton3.Text = AppPaths.LanguageTexts(17)
        ToolStripButton5.Text = AppPaths.LanguageTexts(11)
        ToolStripButton4.Text = AppPaths.LanguageTexts(15)
        ListView1.Columns(0).Text = AppPaths.LanguageTexts(18)
        ListView1.Columns(1).Text = AppPaths.LanguageTexts(20)
        ListView1.Columns(2).Text = AppPaths.LanguageTexts(22)
        TabControl1.TabPages(0).Text = AppPaths.LanguageTexts(23)
        Label1.Text = AppPaths.LanguageTexts(33) & ":"
        Label2.Text = AppPaths.LanguageTexts(23) & ":"
        Label3.Text = AppPaths.LanguageTexts(24) & ":"
        checkFilePath.Text = AppPaths.LanguageTexts(32)
        CheckBox2.Text = AppPaths.LanguageTexts(46)
    End Sub
    '==============================
    ' Load preferences
    '================================
    Private Sub loadSettings()
        Dim languageName As String
        ' The loop ends only once a language name is stored, so LanguageForm has to save the
        ' choice under this key before it closes; each empty read shows the dialog again.
        Do
            languageName = NativeMethods.ReadSetting("defaultvideoconvert", "fortmat")
            If languageName <> String.Empty Then
                Exit Do
            End If
            My.Forms.LanguageForm.ShowDialog()
        Loop
        AppPaths.SetLanguage(languageName)
        Changeformat()
        Dim setting As String = NativeMethods.ReadSetting("recentpath", "path")
        ' With no saved output folder, the user's Desktop is used.
        If setting.Length = 0 Then
            TextBox1.Text = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        Else
            TextBox1.Text = setting
        End If
        setting = NativeMethods.ReadSetting("recentpath", "sourcepath")
        ' An empty value leaves the checkbox and the folder controls as the designer set them.
        If setting <> String.Empty Then
            If setting = "true" Then
                checkFilePath.Checked = True
                TextBox1.Enabled = False
                ButtonPath.Enabled = False
            Else
                checkFilePath.Checked = False
                TextBox1.Enabled = True
                ButtonPath.Enabled = True
            End If
        End If
        setting = NativeMethods.ReadSetting("recentpath", "format")
        ' "Automatic rendering" is the same text findValidExtension tests to choose 3gp.
        If setting = String.Empty Then
            comboFormat.Text = "Automatic rendering"
        Else
            comboFormat.Text = setting
        End If
        TextBox2.Text = FormatHelper.GetOptionsFromSelect(comboFormat.Text)
        ' Checking the box raises CheckBox2_CheckedChanged when the state actually changes, which
        ' passes the value to VideoCoderX.setPreview.
        CheckBox2.Checked = True
    End Sub
    '=================================
    'Add files
    '=================================
    Private Sub openMultimediaFile()
        If lastPath = String.Empty Then
            ' On first use the dialog opens in the program's own folder.
            lastPath = getFilePath(Application.ExecutablePath)
        End If
        ' Reset clears any settings left from the previous use of the dialog before they are set
        ' again.
        ofd.Reset()
        ofd.Title = AppPaths.LanguageTexts(37)
        ofd.Multiselect = True
        ofd.InitialDirectory = lastPath
        'Fichier supportés 
        ofd.Filter = AppPaths.LanguageTexts(38) & "(*.webm)|*.webm"
        ofd.Filter = ofd.Filter & "|AVI|*.avi"
        ofd.Filter = ofd.Filter & "|MP4|*.mp4"
        ofd.Filter = ofd.Filter & "|FLV|*.flv;"
        ofd.Filter = ofd.Filter & "|3GP|*.3gp"
        ofd.Filter = ofd.Filter & "|3g2|*.3g2"
        ofd.Filter = ofd.Filter & "|mov|*.mov"
        ofd.Filter = ofd.Filter & "|3g2|*.3g2"
        ofd.Filter = ofd.Filter & "|mkv|*.mkv"
        ofd.Filter = ofd.Filter & "|mpg/mpeg|*.mpg;*.mpeg"
        ofd.Filter = ofd.Filter & "|wmv|*.wmv"
        ofd.Filter = ofd.Filter & "|" & AppPaths.LanguageTexts(40) & "|*.*"
        ofd.ShowDialog()

        ' If the dialog is cancelled, FileNames is empty, UBound returns -1 and nothing is added;
        ' lastPath is then saved unchanged.
        For cp As Integer = 0 To UBound(ofd.FileNames)
            If (cp = 0) Then
                ' Only the folder of the first selected file becomes the next starting folder.
                lastPath = getFilePath(ofd.FileNames(cp))
            End If

            ajouterFichier(ofd.FileNames(cp))
        Next cp
        NativeMethods.WriteSetting(StringResources.LookupString(1490311304), StringResources.LookupString(1490311320), lastPath)
    End Sub
    '==========================================================
    'Display the choosen and add it
    '============================================================
    Private Function getFilePath(pathfile As String) As String

        Dim stockString As New String("")
        ' The path up to and including the last backslash or slash is kept: "C:\v\clip.avi" gives
        ' "C:\v\". A path without either gives an empty string.
        For count = pathfile.Length To 1 Step -1
            If Mid(pathfile, count, 1) Like "[\/]" Then
                stockString = Mid(pathfile, 1, count)
                Exit For
            End If
        Next
        getFilePath = stockString
    End Function
    Private Function getFileFromPath(pathfile As String) As String
        Dim stockString As New String("")
        For count = pathfile.Length To 1 Step -1
            If Mid(pathfile, count, 1) Like "[\/]" Then
                ' The part after the last backslash or slash is returned: "C:\v\clip.avi" gives
                ' "clip.avi". A path without either gives an empty string.
                stockString = Mid(pathfile, count + 1, pathfile.Length - count)
                Exit For
            End If
        Next
        getFileFromPath = stockString
    End Function
    Private Function getDisplayTime(second As Integer) As String
        Dim heure As Integer
        Dim minute As Integer
        Dim seconde As Integer
        Dim currentTime As Double
        currentTime = second
        ' Backslash is integer division. For 3725 seconds: heure = 1, 3725 - 3600 = 125, minute =
        ' 2, 125 - 120 = 5, giving "01:02:05".
        heure = currentTime \ 60 \ 60

        currentTime = currentTime - ((heure * 60) * 60)
        minute = currentTime \ 60
        currentTime = currentTime - (minute * 60)
        seconde = currentTime
        ' "00" pads to at least two digits; 100 hours or more prints three digits.
        getDisplayTime = Format(heure, "00") & ":" & Format(minute, "00") & ":" & Format(seconde, "00")
    End Function
    Private Sub ajouterFichier(files As String)
        'For debugging if corrupted file
        On Error GoTo stack
        ' Pending window messages are processed so the form keeps painting while several files are
        ' added in a row.
        System.Windows.Forms.Application.DoEvents()
        ' The input must be set first, because GetDuration below reports on the current input
        ' file.
        VideoCoderX.setInputFileName(files)
        Dim newFile As New ListViewItem
        newFile.Checked = True
        newFile.ImageIndex = 0
        ' The row shows only the file name. The full path is kept in ToolTipText, and
        ' convertFilesSelected and ListView1_SelectedIndexChanged read it back as the source path.
        newFile.SubItems(0).Text = Me.getFileFromPath(files)
        newFile.ToolTipText = files
        newFile.SubItems.Add(getDisplayTime(VideoCoderX.GetDuration))
        ListView1.Items.Add(newFile)
        ' The new row is last, so Count - 1 gives the bar the same index as its row; column 2 is
        ' the third column.
        ListView_AddProgressBar(ListView1, ListView1.Items.Count - 1, 2)
        Exit Sub
stack:
        MsgBox(AppPaths.LanguageTexts(34) & vbCrLf & files, MsgBoxStyle.Information, StringResources.LookupString(1490312261))
    End Sub
    '=====
    'Largeur de la colonne
    '=====
    Private Sub resizeProgressBars()
        ' Errors, such as a row with no bar in the array, are skipped and the next row is tried.
        On Error Resume Next
        Dim item As Integer

        For item = 0 To ListView1.Items.Count - 1
            Dim largeur As Long

            Dim indx As Integer

            largeur = 0
            ' The left edge is the sum of the first two column widths, so the bar always sits over
            ' the third column.
            For indx = 0 To 1
                largeur = largeur + ListView1.Columns.Item(indx).Width
            Next indx
            ' The bar is set to the row's top and the third column's width, with the same height
            ' of 14 used when it was created.
            ProgressBar(item).SetBounds(largeur, ListView1.Items.Item(item).Bounds.Y, ListView1.Columns(2).Width, 14)
        Next item

    End Sub
    ''' <summary>
    '''  Check if the extension of the file is supported
    ''' </summary>
    ''' <returns>True if the extension is known otherwise false</returns>
    Private Function checkExtension(pathFile As String) As Boolean
        Dim extension As String = String.Empty
        ' The scan runs back to the last dot. With no dot, counter ends at 0 and the whole path
        ' becomes the extension. For "clip.MP4", counter stops at 5 and the extension is "MP4".
        Dim counter As Integer = pathFile.Length
        While counter >= 1
            If Mid(pathFile, counter, 1) = "." Then
                Exit While
            End If
            counter = counter - 1
        End While
        extension = Mid(pathFile, counter + 1, pathFile.Length - counter)
        ' Each test sets the result only on a match and the comparison is lower case. When no test
        ' matches, the function returns its default value, False.
        If LCase(extension) = StringResources.LookupString(1490312226) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312248) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312245) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312195) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312217) Then
            checkExtension = True
        End If
        If LCase(extension) = "3gp" Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312215) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312429) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312443) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312433) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312399) Then
            checkExtension = True
        End If
        If LCase(extension) = StringResources.LookupString(1490312388) Then
            checkExtension = True
        End If
    End Function
    '==========================================
    'Raz list 
    '==========================================
    Private Sub cleanMediaFiles()
        'last si raz 
        On Error Resume Next

        ' Confirmation is asked only when the list has rows; Cancel leaves every row and bar in
        ' place.
        If ListView1.Items.Count > 0 Then
            If MsgBox(AppPaths.LanguageTexts(36), MsgBoxStyle.OkCancel, "3GP converter") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        For cp As Integer = 0 To ListView1.Items.Count - 1
            ' Each bar is removed from the list, and its array slot is emptied; the array keeps
            ' its length until the next ReDim in ListView_AddProgressBar.
            ProgressBar(cp).Dispose()
            ProgressBar(cp) = Nothing
        Next cp
        ListView1.Items.Clear()
        VideoCoderX.clearVideo()
    End Sub
    '========
    'Add file before to convert
    '=========
    Private Sub AddFileMenuItem_Click(sender As Object, e As EventArgs) Handles OPenToolStripMenuItem.Click, ToolStripButton1.Click
        openMultimediaFile()
    End Sub
    '=======
    'Clear file MenuItem
    '========
    Private Sub CleanListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearFilesToolStripMenuItem.Click
        cleanMediaFiles()
    End Sub
    '=================
    'Exit MenuItem
    '=================
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Close()
    End Sub
    '=================
    'Translation MenuItem
    '=================
    Private Sub HelpUsToTranslateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpUsToTranslateToolStripMenuItem.Click
        MsgBox("http://www.translate-help.example", MsgBoxStyle.Information, "3GP converter")
    End Sub
    '=====================================================
    ' About
    '======================================================
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        My.Forms.AboutForm.ShowDialog()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        My.Forms.AboutForm.ShowDialog()
    End Sub

    Private Sub ConvertVideoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertVideoToolStripMenuItem.Click
        ' The flag is cleared first; a stop from an earlier run would otherwise make
        ' convertFilesSelected return at once.
        stopConvert = False
        convertFilesSelected()
    End Sub

    '======================================================
    'Management of toolbar
    '================================================
    '=== Toolbar evenement 
    Private Sub toolbarButtonHilitedWithTextColor(ByVal button As ToolStripButton, ByVal showColor As Boolean)
        ' Black while the pointer is over the button and white after it leaves, as set by the
        ' MouseEnter and MouseLeave handlers below.
        If showColor Then
            button.ForeColor = System.Drawing.Color.Black
        Else
            button.ForeColor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        cleanMediaFiles()
    End Sub

    Private Sub Homepage_Click(sender As Object, e As EventArgs) Handles HomepageToolStripMenuItem.Click
        NativeMethods.ShellOpen("http://www.converter-home.example/", String.Empty, String.Empty)
    End Sub

    Private Sub ToolStripButton1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.MouseEnter
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton1, True)
    End Sub

    Private Sub ToolStripButton1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.MouseLeave
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton1, False)
    End Sub


    Private Sub ToolStripButton2_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.MouseEnter
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton2, True)
    End Sub


    Private Sub ToolStripButton2_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.MouseLeave
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton2, False)
    End Sub


    Private Sub ToolStripButton3_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.MouseEnter
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton3, True)
    End Sub

    Private Sub ToolStripButton3_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.MouseLeave
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton3, False)
    End Sub

    Private Sub ToolStripButton5_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton5.MouseEnter
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton5, True)
    End Sub


    Private Sub ToolStripButton5_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton5.MouseLeave
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton5, False)
    End Sub

    Private Sub ToolStripButton4_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton4.MouseEnter
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton4, True)
    End Sub


    Private Sub ToolStripButton4_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton4.MouseLeave
        toolbarButtonHilitedWithTextColor(Me.ToolStripButton4, False)
    End Sub

    Private Sub ButtonStop_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' The flag makes the next convertFilesSelected call return at once, which ends the chain
        ' that finsihTranscode would otherwise continue.
        stopConvert = True
        VideoCoderX.cancelConvert()
    End Sub

    Private Function findValidExtension() As String
        ' Exact text match: only "Automatic rendering" gives 3gp, and any other format gives mp4.
        If comboFormat.Text = "Automatic rendering" Then
            findValidExtension = "3gp"
        Else
            findValidExtension = "mp4"
        End If
    End Function

    Private Function replaceExtension(path As String) As String
        Dim pathReturn As String = String.Empty
        ' A file name without a dot gets one, so that the extension is added after it.
        If InStr(getFileFromPath(path), ".") = 0 Then path = path & "."

        ' When checked, the output goes next to the source; otherwise it goes into the folder in
        ' TextBox1.
        If checkFilePath.Checked Then    'Same folder using as

            Dim counter As Integer = path.Length
            ' Scanning from the end finds the dot in the file name before any dot in a folder
            ' name, and the step above ensures the file name has one.
            While counter >= 1
                If Mid(path, counter, 1) = "." Then
                    ' The extension after the last dot is replaced in the source folder. For
                    ' example, "C:\v\clip.avi" with Automatic rendering becomes "C:\v\clip.3gp".
                    pathReturn = Mid(path, 1, counter - 1) & "." & findValidExtension()
                    Dim id As Integer = 1
                    ' If file already exist
                    While NativeMethods.FileExists(pathReturn)
                        pathReturn = Mid(path, 1, counter - 1) & " (" & id.ToString & ")." & findValidExtension()
                        id = id + 1
                    End While
                    Exit While
                End If
                counter = counter - 1
            End While
        Else
            Dim filename As String = getFileFromPath(path)
            Dim counter As Integer = filename.Length
            While counter >= 1
                If Mid(filename, counter, 1) = "." Then
                    ' The dot is kept and only the text after it is replaced: "clip.avi" becomes
                    ' "clip.3gp".
                    filename = Mid(filename, 1, counter) & findValidExtension()
                    Exit While
                End If
                counter = counter - 1
            End While
            ' The trailing backslash is added to TextBox1 itself, so the visible text changes and
            ' the next call finds it already there.
            If Strings.Right(TextBox1.Text, 1) <> "\" Then
                TextBox1.Text = TextBox1.Text & "\"
            End If
            pathReturn = TextBox1.Text & filename
            Dim id As Integer = 1
            ' If file already exist
            While NativeMethods.FileExists(pathReturn)
                ' counter still points at the dot, so Mid(filename, 1, counter - 1) is the base
                ' name: "D:\out\clip (1).mp4".
                pathReturn = TextBox1.Text & Mid(filename, 1, counter - 1) & " (" & id.ToString & ")." & findValidExtension()
                id = id + 1
            End While
        End If
        replaceExtension = pathReturn
    End Function

    ' This function run all the conversion
    Private Sub convertFilesSelected()
        ' Any error in setting up the conversion re-enables the controls and shows the error text.
        On Error GoTo stack
        'Stop the procedure if user abort the conversion
        If stopConvert Then
            Exit Sub
        End If
        'Check if file is checked !
        idFile = -1
        Dim counterFile As Integer = 0
        While counterFile <= ListView1.Items.Count - 1
            If Me.ListView1.Items(counterFile).Checked Then
                ListView1.Items(counterFile).Selected = True
                idFile = counterFile
                Exit While
            End If
            counterFile = counterFile + 1
        End While
        'no file, exit the procedure!
        If idFile = -1 Then
            ' With no checked row left, the chain started by a convert command ends here; the
            ' controls were already re-enabled by finsihTranscode.
            Exit Sub
        End If
        VideoCoderX.setInputFileName(Me.ListView1.Items(idFile).ToolTipText)
        VideoCoderX.disableVideo = False
        VideoCoderX.setPreview(CheckBox2.Checked)
        ' Output path and codec are set after the input file, so both apply to the row at idFile.
        VideoCoderX.OutputFileName = Me.replaceExtension(Me.ListView1.Items(idFile).ToolTipText)
        FormatHelper.ApplyCodec(VideoCoderX, comboFormat.Text)
        ' We unable some control !
        Me.enableInterface(False)

        VideoCoderX.convertFile()
        Exit Sub
stack:
        Me.enableInterface(True)
        MsgBox(Err.Description, MsgBoxStyle.Critical, "3GP converter")
    End Sub

    Private Function convertTimeToSeconds(timeString As String) As Long
        '00:00:00

        ' If incorrect return 0
        On Error GoTo stack
        ' Only the "hh:mm:ss" form is accepted. For "01:02:05": 1 * 3600 + 2 * 60 + 5 = 3725; Val
        ' turns text that is not a number into 0.
        If timeString.Length <> 8 Then
            convertTimeToSeconds = 0
            Exit Function
        End If
        Dim heure As Long
        Dim minute As Long
        Dim seconde As Long


        heure = Val(Mid(timeString, 1, 2))
        minute = Val(Mid(timeString, 4, 2))
        seconde = Val(Mid(timeString, 7, 2))

        convertTimeToSeconds = heure * 60 * 60 + minute * 60 + seconde
        Exit Function
        ' If incorrect return 0
stack:
        convertTimeToSeconds = 0
    End Function

    Private Sub enableInterface(value As Boolean)
        ' Keeps the drag-and-drop and preview guards in step with the enabled state of the
        ' controls.
        Me.disableInterface = Not value
        'We don't need some control before/after for the conversion
        ToolStripButton1.Enabled = value
        ToolStripButton2.Enabled = value
        ' The stop button has the opposite state, so it can be used only while a conversion runs.
        ToolStripButton3.Enabled = Not value
        ToolStripButton5.Enabled = value
        OPenToolStripMenuItem.Enabled = value
        ClearFilesToolStripMenuItem.Enabled = value
        ListView1.Enabled = value
        comboFormat.Enabled = value
        Button2.Enabled = value
    End Sub

    Private Sub ButtonPath_Click(sender As Object, e As EventArgs) Handles ButtonPath.Click
        FB.ShowDialog()
        ' An empty selection leaves TextBox1 unchanged.
        If FB.SelectedPath <> String.Empty Then
            TextBox1.Text = FB.SelectedPath
        End If
    End Sub

    Private Sub comboFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboFormat.SelectedIndexChanged
        TextBox2.Text = FormatHelper.GetOptionsFromSelect(comboFormat.Text)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        My.Forms.PreferenceForm.ShowDialog()
        ' The options are read again after the preferences dialog closes, so TextBox2 shows any
        ' change made there.
        TextBox2.Text = FormatHelper.GetOptionsFromSelect(comboFormat.Text)
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        VideoCoderX.setPreview(CheckBox2.Checked)
    End Sub

    Private Sub checkFilePath_CheckedChanged(sender As Object, e As EventArgs) Handles checkFilePath.CheckedChanged
        ' Same rule loadSettings applies at start-up: the folder controls are usable only when
        ' output does not go next to the source.
        TextBox1.Enabled = Not checkFilePath.Checked
        ButtonPath.Enabled = Not checkFilePath.Checked
    End Sub

    Private Sub ButtonConvert_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Same start as the menu command: clear the stop flag, then convert the first checked row.
        stopConvert = False
        convertFilesSelected()

    End Sub

    Private Sub VideoCoderX_finsihTranscode(sender As Object, e As EventArgs) Handles VideoCoderX.finsihTranscode
        ' Unchecking the finished row makes the next convertFilesSelected call pick the next
        ' checked one. With rows 0 and 2 checked: idFile 0, then 2, then none is found and the
        ' chain stops.
        Me.enableInterface(True)
        Label4.Text = String.Empty
        Label5.Text = String.Empty
        Label6.Text = String.Empty

        ListView1.Items(idFile).Checked = False
        convertFilesSelected()
    End Sub


    Private Sub ListView1_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs) Handles ListView1.ColumnWidthChanged
        ' Bars are child controls and do not move with the columns, so they are placed again
        ' whenever any column width changes.
        resizeProgressBars()
    End Sub

    Private Sub VideoCoderX_convertRunning(sender As Object, e As AxVideoCoderXLib._DVideoCoderXEvents_convertRunningEvent) Handles VideoCoderX.convertRunning
        Label5.Text = StringResources.LookupString(1490313088) & Trim(Str(e.progression)) & " , fps: " & VideoCoderX.getFpsConversion & "  fps "
        Label6.Text = StringResources.LookupString(1490312826) & getDisplayTime(VideoCoderX.getTimeElapsed())

        ' A bar made with New ProgressBar keeps its default range of 0 to 100, so progression is
        ' used directly as the percentage; a value outside that range raises an exception.
        ProgressBar(idFile).Value = CInt(e.progression)
        '=================================
        'Déroulement et temps restant
        '====================================
        Label4.Text = getDisplayTime(VideoCoderX.getConvertPositionTime()) & StringResources.LookupString(1490312778) & getDisplayTime(VideoCoderX.GetDuration)
        ' Pending messages are processed so the labels and the bar repaint during the conversion.
        Application.DoEvents()

    End Sub

    Private Sub ListView1_DragEnter(sender As Object, e As DragEventArgs) Handles ListView1.DragEnter
        ' While converting, the handler returns without setting Effect, so the drop is not
        ' accepted.
        If disableInterface = True Then
            Exit Sub
        End If
        ' Only file-list drops are accepted, and only as a copy.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ListView1_DragDrop(sender As Object, e As DragEventArgs) Handles ListView1.DragDrop
        If disableInterface = True Then
            Exit Sub
        End If
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim Counting As Long
        For Counting = 0 To files.GetUpperBound(0)
            ' Files are filtered by extension first. A rejected file shows the same message
            ' ajouterFichier shows when adding a file fails.
            If checkExtension(files(Counting)) Then
                ajouterFichier(files(Counting))
            Else
                MsgBox(AppPaths.LanguageTexts(34) & vbCrLf & files(Counting), MsgBoxStyle.Information, "3GP converter")
            End If
        Next Counting
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        ' Any error ends the handler at the label below without a message.
        On Error GoTo Stack
        If Me.disableInterface = True Then
            Exit Sub
        End If
        If ListView1.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        VideoCoderX.setInputFileName(ListView1.SelectedItems(0).ToolTipText)
        VideoCoderX.RetrieveFileInformation()
        ' Files longer than six seconds are previewed at six seconds; shorter ones at the start.
        If VideoCoderX.GetDuration() > 6 Then
            VideoCoderX.previewVideoAt(6)
        Else
            VideoCoderX.previewVideoAt(0)
        End If

Stack:
    End Sub
End Class
