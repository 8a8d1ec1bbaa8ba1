Imports TVShowRenamer

''' <summary>The start, and the main job: naming episode files from the episode data.</summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartShowsTheEnglishWindowWithVersionAndStatus()
        GoOffline()
        Gui.Run(Sub()
                    Dim main = Start()
                    Assert.Equal("T:S:R [Tv Show Renamer] v.1.6.0.0 - [Status : Offline]", main.Text)
                    Assert.Equal({"Open Files", "Open Folder", "Rename Files", "Clear List"}, {main.BtnOpenFiles.Text, main.BtnOpenFolder.Text, main.BtnRename.Text, main.BtnClear.Text})
                    Assert.Equal({"FileName", "EXT", "FilePath", "New FileName", "Status"}, main.FileList.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
                End Sub)
    End Sub

    <Fact>
    Public Sub OpenFolderNamesTheEpisodesAndLeavesOutTheRest()
        Episodes("Show.Name.S01E02.720p.mkv", "Agents.Of.Time.S03E07.mp4", "Show.Name.Special.mkv", "Show.Name.S01E03.sample.mkv", "Show Name S01E01.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    Assert.Equal({"Agents.Of.Time.S03E07 > Agents Of Time - S03E07 - Where To", "Show.Name.S01E02.720p > Show Name - S01E02 - Episode Title"}, Rows(main))
                    Assert.Equal({"MKV Files | 1", "MP4 Files | 1"}, {main.FileCountMKV.Text, main.FileCountMP4.Text})
                    Assert.EndsWith("[Status : Online] - Done! [Added : 2 files to list]", main.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub OpenFilesNamesTheChosenFilesAlsoAfterAnUnknownShow()
        Episodes("Unknown.Show.S01E01.mkv", "Show.Name.S01E01.mkv", "The.Long.Road.S04E12.avi")
        Setting("Open Files Path", Folder)
        Gui.Run(Sub()
                    Dim main = Start()
                    Gui.ChooseFiles(main.OpenFileDialog1, "Unknown.Show.S01E01.mkv", "Show.Name.S01E01.mkv", "The.Long.Road.S04E12.avi")
                    main.BtnOpenFiles.PerformClick()
                    Assert.Equal({"Show.Name.S01E01 > Show Name - S01E01 - Pilot", "The.Long.Road.S04E12 > The Long Road - S04E12 - Crossroads", "Unknown.Show.S01E01 > Show / Episode Don't Exsist in TVMAZE DB!"}, Rows(main))
                    Assert.Equal("AVI Files | 1", main.FileCountAVI.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub RenameFilesRenamesTheCheckedRowsOnDisk()
        Episodes("Show.Name.S01E01.mkv", "Show.Name.S01E02.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    main.FileList.Items(1).Checked = False
                    main.BtnRename.PerformClick()
                    Assert.Equal({"Renamed [OK]", ""}, main.FileList.Items.Cast(Of ListViewItem)().Select(Function(row) row.SubItems(4).Text))
                End Sub)
        Assert.Equal({"Show Name - S01E01 - Pilot.mkv", "Show.Name.S01E02.mkv"}, FileNames(Folder))
    End Sub

    <Fact>
    Public Sub AnUnknownShowHasNoInformationOnlineAndIsOfflineWithoutInternet()
        Episodes("Unknown.Show.S01E01.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    Dim row = main.FileList.Items(0)
                    Assert.Equal("Show / Episode Don't Exsist in TVMAZE DB!", row.SubItems(3).Text)
                    Assert.Contains("No information!", row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text))
                    main.BtnClear.PerformClick()
                    GoOffline()
                    OpenFolder(main)
                    Assert.Equal({"Show / Episode Don't Exsist in TVMAZE DB!", "Connection Status : OFFLINE!"}, {main.FileList.Items(0).SubItems(3).Text, main.FileList.Items(0).SubItems(4).Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub ANewerVersionIsAnnouncedAndAboutDownloadsAndStartsTheUpdater()
        File.WriteAllText(Server.VersionFile, "1.7.0.0")
        Dim messages As New List(Of String)
        Gui.Run(Sub()
                    Gui.AnswerMessage("OK", messages)
                    Dim main = Start()
                    main.AboutToolStripMenuItem.PerformClick()
                    Dim about = Global.TVShowRenamer.My.MyProject.Forms.AboutForm
                    Assert.Equal("Get new update!", about.BtnVersionCheck.Text)
                    about.BtnVersionCheck.PerformClick()
                    Gui.WaitFor(Function() File.Exists(Path.Combine(AppFolder, "Update.log")))
                    Gui.WaitFor(Function() Application.OpenForms.Count = 0)
                End Sub)
        Assert.Equal({"New update available! - To update got to the menu >>ABOUT<< "}, messages)
        Assert.Equal(File.ReadAllBytes(Path.Combine(AppFolder, "Update.exe")), File.ReadAllBytes(Server.UpdaterFile))
    End Sub
End Class
