Imports TVShowRenamer

''' <summary>Subtitles, auto move, Automatic Run, drag and drop, list keys, About and Patch Notes.</summary>
Public Class JobsTests
    Inherits ProgramTest

    ''' <summary>
    ''' A sibling of the test's own episode folder rather than a folder inside it, so
    ''' FileNames(Folder) never lists what was moved here, and deleting Folder under Delete Folder
    ''' leaves it standing; like Folder, it is new for each test.
    ''' </summary>
    Private ReadOnly Target As String = Folder & "-shows"
    ''' <summary>
    ''' The base constructor deletes this file before every test, so each test that needs registered
    ''' shows writes it itself, one "show name#folder" entry per line.
    ''' </summary>
    Private ReadOnly AutoMoveFile As String = Path.Combine(AppFolder, "AutoMove.txt")

    ''' <summary>
    ''' Single makes a test fail when the row is missing or appears twice; the extension is matched
    ''' too because "Show.Name.S01E01" can name both the .mkv and the .srt row.
    ''' </summary>
    Private Function Row(main As MainForm, text As String, extension As String) As ListViewItem
        Return main.FileList.Items.Cast(Of ListViewItem)().Single(Function(r) r.Text = text AndAlso r.SubItems(1).Text = extension)
    End Function

    ''' <summary>Clicks a subtitle row, and in the language window clicks each language in turn.</summary>
    Private Sub ChooseLanguage(main As MainForm, row As ListViewItem, ParamArray languages As String())
        ' The answer must be registered before the list click below opens the window; the poll
        ' timer then hands the window over once it is visible.
        Gui.WhenShown("SubLangForm", Sub(window)
                                         Dim box = CType(window, SubLangForm).LanguageBox
                                         For Each language In languages
                                             ' The language text must equal a list item exactly,
                                             ' or IndexOf gives -1 and nothing is selected.
                                             box.SelectedIndex = box.Items.IndexOf(language)
                                             ' Setting SelectedIndex raises no mouse click, so
                                             ' OnMouseClick is invoked to run what the program
                                             ' attaches to a click in the language box.
                                             Gui.Raise(box, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                         Next
                                         ' Closed by the user where no language was taken.
                                         If window.Visible Then window.Close()
                                     End Sub)
        ' The click is raised on the list as a whole, so the row it should act on is marked as
        ' focused first.
        row.Focused = True
        Gui.Raise(main.FileList, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Four subtitles: E01 takes Danish, E01.en tries Danish again and is warned, then takes
    ''' English, E01.sv gets none, and E02's is the only subtitle for its episode.
    ''' </summary>
    <Fact>
    Public Sub SubtitlesGetALanguageAndAreRenamedWithIt()
        Setting("Add SRT Files", "True")
        Episodes("Show.Name.S01E01.mkv", "Show.Name.S01E01.srt", "Show.Name.S01E01.en.srt", "Show.Name.S01E01.sv.srt", "Show.Name.S01E02.srt")
        Dim warnings As New List(Of String)
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    ' Column 4 holds the subtitle's language state; column 5, used below, holds
                    ' the result of the rename.
                    Assert.Equal("No Language Selected!", Row(main, "Show.Name.S01E01", ".srt").SubItems(4).Text)
                    ChooseLanguage(main, Row(main, "Show.Name.S01E01", ".srt"), "Danish [DA]")
                    ' Registered before the second pick, because clicking Danish for the .en row
                    ' raises the duplicate-language warning, which is answered OK and its text
                    ' kept.
                    Gui.AnswerMessage("OK", warnings)
                    ChooseLanguage(main, Row(main, "Show.Name.S01E01.en", ".srt"), "Danish [DA]", "English [ENG]")
                    Assert.Equal({"[DA]", "[ENG]"}, {Row(main, "Show.Name.S01E01", ".srt").SubItems(4).Text, Row(main, "Show.Name.S01E01.en", ".srt").SubItems(4).Text})
                    main.BtnRename.PerformClick()
                    ' The .sv subtitle never got a language, so the rename marks it and leaves the
                    ' file as it was, as the last name in the folder listing shows.
                    Assert.Equal("◄ ERROR!", Row(main, "Show.Name.S01E01.sv", ".srt").SubItems(5).Text)
                    Assert.Equal({"Auto Renamed!", "Renamed [OK]"}, {Row(main, "Show.Name.S01E02", ".srt").SubItems(4).Text, Row(main, "Show.Name.S01E02", ".srt").SubItems(5).Text})
                End Sub)
        ' Exactly one warning is expected: the second Danish click, and nothing else in the step,
        ' raised a message box.
        Assert.Equal({"Subtitle language : [ Danish [DA] ] has allready been chosen for another SRT file"}, warnings)
        ' Ordinal order puts the capital "S" names first; the language tag is appended to the
        ' episode name as "-[DA]" or "-[ENG]", while E02's subtitle gets the plain episode name.
        Assert.Equal({"Show Name - S01E01 - Pilot-[DA].srt", "Show Name - S01E01 - Pilot-[ENG].srt", "Show Name - S01E01 - Pilot.mkv", "Show Name - S01E02 - Episode Title.srt", "Show.Name.S01E01.sv.srt"},
                     FileNames(Folder))
    End Sub

    ''' <summary>
    ''' With no languages given, ChooseLanguage only closes the window, standing in for a user who
    ''' closes it without choosing.
    ''' </summary>
    <Fact>
    Public Sub ClosingTheLanguageWindowWithoutATakenLanguageLeavesTheRow()
        Setting("Add SRT Files", "True")
        Episodes("Show.Name.S01E01.srt", "Show.Name.S01E01.en.srt")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    ChooseLanguage(main, Row(main, "Show.Name.S01E01", ".srt"), "Danish [DA]")
                    Dim other = Row(main, "Show.Name.S01E01.en", ".srt")
                    ' The first row already holds Danish, so this second row stays without a
                    ' language both when the window is just closed and when Danish is clicked
                    ' again.
                    ChooseLanguage(main, other)
                    Assert.Equal("No Language Selected!", other.SubItems(4).Text)
                    ' That repeated Danish click raises the duplicate warning, which is answered
                    ' OK here.
                    Gui.AnswerMessage("OK")
                    ChooseLanguage(main, other, "Danish [DA]")
                    Assert.Equal("No Language Selected!", other.SubItems(4).Text)
                End Sub)
    End Sub

    ''' <summary>
    ''' With subfolders scanned, the .nfo under Extras is still no subtitle partner, so the E02
    ''' subtitle counts as the only one and is renamed without a language tag.
    ''' </summary>
    <Fact>
    Public Sub ASingleSubtitleIsRenamedWithoutALanguageAfterAFolderScan()
        Setting("Add SRT Files", "True")
        Setting("Scan Subdirectory", "True")
        Episodes("Show.Name.S01E02.srt", "Extras/Show.Name.S01E02.nfo")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    main.BtnRename.PerformClick()
                End Sub)
        ' FileNames lists only the top-level files, so the Extras subfolder and its .nfo are not
        ' part of the comparison.
        Assert.Equal({"Show Name - S01E02 - Episode Title.srt"}, FileNames(Folder))
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens the window for registering a show's folder, with the title
    ''' already filled in from the file.
    ''' </summary>
    <Fact>
    Public Sub DoubleClickRegistersTheShowsFolderButNotTheFilesOwn()
        Setting("Activate Auto Move", "True")
        Episodes("Show.Name.S01E02.mkv")
        Directory.CreateDirectory(Target)
        Dim warnings As New List(Of String)
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    Gui.WhenShown("AddFileForm", Sub(window)
                                                     Dim add = CType(window, AddFileForm)
                                                     Assert.Equal("Show Name", add.TVShowTitle.Text)
                                                     ' The first choice is the folder the file already
                                                     ' lies in, which draws the "same folder" warning;
                                                     ' the second, Target, is what gets registered.
                                                     Gui.AnswerMessage("OK", warnings)
                                                     For Each choice In {Folder, Target}
                                                         ' AcceptFolder clicks OK, which returns the folder
                                                         ' the dialog was opened on, so setting SelectedPath
                                                         ' beforehand decides what gets chosen.
                                                         add.FolderBrowserDialog1.SelectedPath = choice
                                                         Gui.AcceptFolder()
                                                         add.BtnFilePath.PerformClick()
                                                     Next
                                                     add.Close()
                                                 End Sub)
                    main.FileList.Items(0).Focused = True
                    Gui.Raise(main.FileList, "OnDoubleClick", EventArgs.Empty)
                End Sub)
        Assert.Equal({"You can't choose the same folder!"}, warnings)
        Assert.Equal({"Show Name#" & Target}, File.ReadAllLines(AutoMoveFile))
    End Sub

    <Fact>
    Public Sub TheEKeyEditsAShowsFolderAndDeletesAShow()
        ' Two shows are registered beforehand: one gets a new folder, the other is deleted.
        File.WriteAllLines(AutoMoveFile, {"Show Name#/old", "The Long Road#/road"})
        Gui.Run(Sub()
                    Dim main = Start()
                    Gui.WhenShown("AddFileForm", Sub(window)
                                                     Dim add = CType(window, AddFileForm)
                                                     Dim pick = Sub(show As String)
                                                                    Dim entry = add.AutoMoveList.FindItemWithText(show)
                                                                    entry.Focused = True
                                                                    entry.Selected = True
                                                                    Gui.Raise(add.AutoMoveList, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                                                End Sub
                                                     ' Edit waits for a show to be selected.
                                                     add.BtnEdit.PerformClick()
                                                     ' Both clicks come before any show is picked, and
                                                     ' the final file shows that neither changed
                                                     ' anything.
                                                     add.BtnEdit.PerformClick()
                                                     pick("Show Name")
                                                     ' After a pick, one click on Edit, then the new path
                                                     ' typed into NewPath, then a second click, so that
                                                     ' Target ends up registered for that show.
                                                     add.BtnEdit.PerformClick()
                                                     add.NewPath.Text = Target
                                                     add.BtnEdit.PerformClick()
                                                     pick("The Long Road")
                                                     ' Delete asks for confirmation, so the Yes answer is
                                                     ' registered before the click.
                                                     Gui.AnswerMessage("Yes")
                                                     add.BtnDelete.PerformClick()
                                                     add.Close()
                                                 End Sub)
                    ' The E key on the file list opens the same registering window as a double
                    ' click, here with no folder opened at all.
                    Gui.Raise(main.FileList, "OnKeyDown", New KeyEventArgs(Keys.E))
                End Sub)
        Assert.Equal({"Show Name#" & Target}, File.ReadAllLines(AutoMoveFile))
    End Sub

    ''' <summary>As the desktop does, activates the file move window once it is shown.</summary>
    Private Sub ActivateFileMoveWindow()
        ' The move window's work hangs on its Activated event, which a window shown during a test
        ' run may not get from the desktop, so it is raised by hand.
        Gui.WhenShown("FileMoveForm", Sub(window) Gui.Raise(window, "OnActivated", EventArgs.Empty))
    End Sub

    ''' <summary>Renames, then moves the registered show's files with Go To Auto Move List.</summary>
    Private Sub RenameAndMove(main As MainForm)
        OpenFolder(main)
        main.BtnRename.PerformClick()
        ' The move button shows only after a rename with Auto Move on, so its visibility is
        ' checked before it is clicked.
        Assert.True(main.BtnMoveList.Visible)
        ' Registered before the click that shows the move window.
        ActivateFileMoveWindow()
        main.BtnMoveList.PerformClick()
    End Sub

    <Fact>
    Public Sub RenamedFilesOfARegisteredShowAreMovedToItsFolder()
        Setting("Activate Auto Move", "True")
        Setting("Delete Folder", "False")
        Episodes("Show.Name.S01E02.mkv", "The.Long.Road.S04E12.mkv")
        Directory.CreateDirectory(Target)
        ' Only Show Name is registered, and the trailing empty line must not turn into an entry:
        ' the move list is expected to hold one row.
        File.WriteAllLines(AutoMoveFile, {"Show Name#" & Target, ""})
        Gui.Run(Sub()
                    Dim main = Start()
                    RenameAndMove(main)
                    Assert.Equal({"Show Name", "File Moved!"}, {main.MoveList.Items(0).Text, main.MoveList.Items(0).SubItems(4).Text})
                    Assert.Equal(1, main.MoveList.Items.Count)
                    ' Clearing the rename list empties it and makes Open Folder usable again.
                    main.BtnRenameList.PerformClick()
                    Assert.Empty(main.FileList.Items)
                    Assert.True(main.BtnOpenFolder.Enabled)
                End Sub)
        Assert.Equal({"Show Name - S01E02 - Episode Title.mkv"}, FileNames(Target))
        ' With Delete Folder off, the unregistered show's renamed file stays in the source folder.
        Assert.Equal({"The Long Road - S04E12 - Crossroads.mkv"}, FileNames(Folder))
    End Sub

    <Fact>
    Public Sub AFileThatCantBeMovedIsMarkedAndKeptAndTheOthersMove()
        Setting("Activate Auto Move", "True")
        Setting("Delete Folder", "True")
        Episodes("Show.Name.S01E02.mkv", "The.Long.Road.S04E12.mkv")
        Directory.CreateDirectory(Target)
        ' Show Name points at a folder that does not exist, so its move fails while The Long
        ' Road's succeeds.
        File.WriteAllLines(AutoMoveFile, {"Show Name#" & Path.Combine(Target, "gone"), "The Long Road#" & Target})
        Gui.Run(Sub()
                    Dim main = Start()
                    RenameAndMove(main)
                    Assert.Equal({"Error", "File Moved!"}, main.MoveList.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(4).Text))
                    ' The move window closes after the run, even though one move failed.
                    Assert.False(Global.TVShowRenamer.My.MyProject.Forms.FileMoveForm.Visible)
                End Sub)
        Assert.Equal({"The Long Road - S04E12 - Crossroads.mkv"}, FileNames(Target))
        ' The failed file is kept in the source folder, which is therefore still there even with
        ' Delete Folder on.
        Assert.Contains("Show Name - S01E02 - Episode Title.mkv", FileNames(Folder))
    End Sub

    <Fact>
    Public Sub WithDeleteFolderTheSourceFolderGoesAfterTheMove()
        Setting("Activate Auto Move", "True")
        Setting("Delete Folder", "True")
        Episodes("Show.Name.S01E02.mkv")
        Directory.CreateDirectory(Target)
        File.WriteAllLines(AutoMoveFile, {"Show Name#" & Target})
        Gui.Run(Sub() RenameAndMove(Start()))
        Assert.Equal({"Show Name - S01E02 - Episode Title.mkv"}, FileNames(Target))
        ' Every file was moved, so Delete Folder removes the now-empty source folder.
        Assert.False(Directory.Exists(Folder))
    End Sub

    <Fact>
    Public Sub AutomaticRunLoadsRenamesMovesAndClearsInOneClick()
        Setting("Activate Automatic Renaming", "True")
        Setting("Activate Auto Move", "True")
        ' Automatic Run loads from this saved path; no folder dialog is answered in this test.
        Setting("Open Folder Path", Folder)
        Episodes("Show.Name.S01E02.mkv")
        Directory.CreateDirectory(Target)
        File.WriteAllLines(AutoMoveFile, {"Show Name#" & Target})
        Gui.Run(Sub()
                    Dim main = Start()
                    Assert.True(main.BtnAutomaticRun.Visible)
                    ' While Automatic Renaming is active, the manual open and rename buttons stay
                    ' disabled.
                    Assert.Equal({False, False, False}, {main.BtnOpenFiles.Enabled, main.BtnOpenFolder.Enabled, main.BtnRename.Enabled})
                    ActivateFileMoveWindow()
                    main.BtnAutomaticRun.PerformClick()
                    ' Each check box marks one stage of the run; its own text is passed as the
                    ' message, so a failure names the stage that was not reached.
                    Assert.All({main.FilesLoadedFromDirChkBox, main.FilesRenamedChkBox, main.AutoMoveListStartetChkBox, main.AllFilesMovedChkBox, main.ListClearedChkBox}, Sub(box) Assert.True(box.Checked, box.Text))
                    Assert.Empty(main.FileList.Items)
                    Assert.Equal(5, Global.TVShowRenamer.My.MyProject.Forms.AutomaticRenamingForm.TaskListBox.Items.Count)
                End Sub)
        Assert.Equal({"Show Name - S01E02 - Episode Title.mkv"}, FileNames(Target))
    End Sub

    Private Sub Drop(main As MainForm, ParamArray paths As String())
        ' A FileDrop DataObject with the paths, as a drop from a file manager carries them.
        Dim data As New DataObject(DataFormats.FileDrop, paths)
        ' OnDragDrop is invoked straight away; no drag-enter step is raised beforehand.
        Gui.Raise(main.FileList, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
    End Sub

    <Fact>
    Public Sub DroppedFoldersAndFilesAreNamedAndADuplicateIsSkipped()
        Episodes("Season/Show.Name.S01E01.MKV", "Season/Extras/Show.Name.S01E02.mkv", "Agents.Of.Time.S01E01.MP4")
        Gui.Run(Sub()
                    Dim main = Start()
                    Drop(main, Path.Combine(Folder, "Season", "Extras"))
                    ' A file and a folder in one drop; the folder holds a file already in the list.
                    Drop(main, Path.Combine(Folder, "Agents.Of.Time.S01E01.MP4"), Path.Combine(Folder, "Season"))
                    ' Of the three files reachable through this drop, only the MP4 and the Season
                    ' MKV are new; the E02 file added by the first drop is skipped, giving 2.
                    Assert.EndsWith("Done! [Added : 2 files to list]", main.Text)
                    ' Dropping Season once more adds nothing, so the list still holds three rows.
                    Drop(main, Path.Combine(Folder, "Season"))
                    ' Rows come out in name order, not in the order they were dropped.
                    Assert.Equal({"Agents.Of.Time.S01E01 > Agents Of Time - S01E01 - Day One", "Show.Name.S01E01 > Show Name - S01E01 - Pilot", "Show.Name.S01E02 > Show Name - S01E02 - Episode Title"}, Rows(main))
                    ' The uppercase .MKV file counts as MKV, giving 2 MKV files and 1 MP4 file.
                    Assert.Equal({"MKV Files | 2", "MP4 Files | 1"}, {main.FileCountMKV.Text, main.FileCountMP4.Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedRowAndCountsItsTypeDown()
        Episodes("Show.Name.S01E01.mkv", "Show.Name.S01E02.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    main.FileList.Items(0).Selected = True
                    Gui.Raise(main.FileList, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                    Assert.Equal({"Show.Name.S01E02 > Show Name - S01E02 - Episode Title"}, Rows(main))
                    ' Removing one of the two .mkv rows brings the MKV count from 2 to 1.
                    Assert.Equal("MKV Files | 1", main.FileCountMKV.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub FilesExitEndsTheProgram()
        Gui.Run(Sub()
                    Dim main = Start()
                    main.ExitToolStripMenuItem.PerformClick()
                    ' Exit ends the program by closing its windows; WaitFor pumps messages until
                    ' none is open.
                    Gui.WaitFor(Function() Application.OpenForms.Count = 0)
                End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndChecksForUpdates()
        Dim messages As New List(Of String)
        Gui.Run(Sub()
                    Dim main = Start()
                    main.AboutToolStripMenuItem.PerformClick()
                    Dim about = Global.TVShowRenamer.My.MyProject.Forms.AboutForm
                    Assert.Equal("Version : 1.6.0.0", about.Version.Text)
                    Gui.AnswerMessage("OK", messages)
                    ' The check reaches the update server through the server acting as proxy;
                    ' since both versions match, the single message reports the newest version.
                    about.BtnVersionCheck.PerformClick()
                End Sub)
        Assert.Equal({"You got the newest version!"}, messages)
    End Sub

    <Fact>
    Public Sub PatchNotesOpenWithTheNotes()
        Gui.Run(Sub()
                    Dim main = Start()
                    main.PatchNotesToolStripMenuItem.PerformClick()
                    Dim notes = Global.TVShowRenamer.My.MyProject.Forms.PatchForm
                    Assert.True(notes.Visible)
                    ' The notes open with the heading of the version the program reports.
                    Assert.StartsWith("Version 1.6.0.0", notes.Notes.Text)
                End Sub)
    End Sub
End Class
