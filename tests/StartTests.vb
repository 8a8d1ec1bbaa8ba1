Imports System.Net
Imports TVShowRenamer

''' <summary>The start, and the main job: naming episode files from the episode data.</summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartShowsTheEnglishWindowWithVersionAndStatus()
        ' Going offline before the start is what makes the title show Offline.
        GoOffline()
        Gui.Run(Sub()
                    Dim main = Start()
                    Assert.Equal("T:S:R [Tv Show Renamer] v.1.6.0.0 - [Status : Offline]", main.Text)
                    Assert.Equal({"Open Files", "Open Folder", "Rename Files", "Clear List"}, {main.BtnOpenFiles.Text, main.BtnOpenFolder.Text, main.BtnRename.Text, main.BtnClear.Text})
                    Assert.Equal({"FileName", "EXT", "FilePath", "New FileName", "Status"}, main.FileList.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
                    ' The list must be visible and no wider than the window's client area.
                    Assert.InRange(main.FileList.Width, 1, main.ClientSize.Width)
                End Sub)
    End Sub

    <Fact>
    Public Sub OpenFolderNamesTheEpisodesAndLeavesOutTheRest()
        ' Only three of the six files come in. The special without a season and episode marker,
        ' the sample and the one with spaces instead of dots are left out. The upper-case .AVI
        ' still counts as an AVI file.
        Episodes("Show.Name.S01E02.720p.mkv", "Agents.Of.Time.S03E07.mp4", "The.Long.Road.S04E12.AVI", "Show.Name.Special.mkv", "Show.Name.S01E03.sample.mkv", "Show Name S01E01.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    ' The left part keeps the file name without its extension, 720p included. The
                    ' new name is built only from show, season, episode and title.
                    Assert.Equal({"Agents.Of.Time.S03E07 > Agents Of Time - S03E07 - Where To", "Show.Name.S01E02.720p > Show Name - S01E02 - Episode Title", "The.Long.Road.S04E12 > The Long Road - S04E12 - Crossroads"}, Rows(main))
                    Assert.Equal({"MKV Files | 1", "MP4 Files | 1", "AVI Files | 1"}, {main.FileCountMKV.Text, main.FileCountMP4.Text, main.FileCountAVI.Text})
                    Assert.EndsWith("[Status : Online] - Done! [Added : 3 files to list]", main.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub OpenFilesNamesTheChosenFilesAlsoAfterAnUnknownShow()
        Episodes("Unknown.Show.S01E01.mkv", "Show.Name.S01E01.mkv", "The.Long.Road.S04E12.avi", "Show.Name.S01E03.mkv")
        Setting("Open Files Path", Folder)
        Gui.Run(Sub()
                    Dim main = Start()
                    ' The dialog's answer is queued before the button is pressed. The unknown show
                    ' comes first in the choice, yet the files after it are still named.
                    Gui.ChooseFiles(main.OpenFileDialog1, "Unknown.Show.S01E01.mkv", "Show.Name.S01E01.mkv", "The.Long.Road.S04E12.avi")
                    main.BtnOpenFiles.PerformClick()
                    Assert.Equal({"Show.Name.S01E01 > Show Name - S01E01 - Pilot", "The.Long.Road.S04E12 > The Long Road - S04E12 - Crossroads", "Unknown.Show.S01E01 > Show / Episode Don't Exsist in TVMAZE DB!"}, Rows(main))
                    Assert.Equal("AVI Files | 1", main.FileCountAVI.Text)
                    ' The error row keeps the one set of columns it got, however many files follow it.
                    Assert.Equal({"Unknown.Show.S01E01", ".mkv", Folder, "Show / Episode Don't Exsist in TVMAZE DB!", "", "", "No information!", "Unknown.Show.S01E01"}, main.FileList.Items(2).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text))
                    ' A file already in the list is passed over, and the next chosen file still comes in.
                    Gui.ChooseFiles(main.OpenFileDialog1, "Show.Name.S01E01.mkv", "Show.Name.S01E03.mkv")
                    ' Show.Name.S01E01 is already listed and is skipped, so only S01E03 is added
                    ' and the message uses the singular "file".
                    main.BtnOpenFiles.PerformClick()
                    Assert.Equal("Show.Name.S01E03 > Show Name - S01E03 - Who Knows", Rows(main)(1))
                    Assert.EndsWith("Done! [Added : 1 file to list]", main.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub RenameFilesRenamesTheCheckedRowsOnDisk()
        Episodes("Show.Name.S01E01.mkv", "Show.Name.S01E02.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    ' Unchecking the second row leaves it out of the rename.
                    main.FileList.Items(1).Checked = False
                    main.BtnRename.PerformClick()
                    ' Cell 4 is the status column. The renamed row shows Renamed [OK], and the
                    ' unchecked row's status stays empty.
                    Assert.Equal({"Renamed [OK]", ""}, main.FileList.Items.Cast(Of ListViewItem)().Select(Function(row) row.SubItems(4).Text))
                End Sub)
        ' This check runs after the GUI has closed. The renamed file gets its new name plus the
        ' original extension, and the other file is untouched on disk.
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
                    ' Clearing first lets the same file be added again, since a file already in
                    ' the list is passed over.
                    main.BtnClear.PerformClick()
                    GoOffline()
                    OpenFolder(main)
                    ' Offline, the not-found text stays in the new name column and the status
                    ' column reports the lost connection.
                    Assert.Equal({"Show / Episode Don't Exsist in TVMAZE DB!", "Connection Status : OFFLINE!"}, {main.FileList.Items(0).SubItems(3).Text, main.FileList.Items(0).SubItems(4).Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub AnEpisodeLookupThatFailsOtherwiseThanNotFoundIsAnError()
        ' An API that finds the show and the first episode, and fails on any other with a server error.
        Dim api As New HttpListener()
        ' The listener uses only the loopback address on a free port, so each test run gets its
        ' own endpoint.
        Dim address = "http://127.0.0.1:" & StandInServer.FreePort()
        api.Prefixes.Add(address & "/")
        api.Start()
        ' GetContext blocks until a request comes. When api.Close runs in the Finally, GetContext
        ' throws one of the two caught exceptions, which ends the loop quietly.
        Threading.Tasks.Task.Run(Sub()
                                     Try
                                         Do
                                             Dim context = api.GetContext()
                                             ' A path ending in shows gets the show with id 101.
                                             ' Any other path gets an episode named Pilot.
                                             Dim body = If(context.Request.Url.AbsolutePath.EndsWith("shows"), "{""id"":101,""name"":""Show Name""}", "{""name"":""Pilot""}")
                                             ' Only the lookup whose query ends in number=02, the
                                             ' second episode, gets status 500. The status is set
                                             ' before the body is written because the headers go
                                             ' out with the first write.
                                             If context.Request.Url.Query.EndsWith("number=02") Then context.Response.StatusCode = 500
                                             Dim bytes = Text.Encoding.UTF8.GetBytes(body)
                                             context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                             context.Response.Close()
                                         Loop
                                     Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
                                     End Try
                                 End Sub)
        ' The program is pointed at the local API instead of the public one.
        Setting("TVMaze API", address)
        Episodes("Show.Name.S01E01.mkv", "Show.Name.S01E02.mkv")
        Try
            Gui.Run(Sub()
                        Dim main = Start()
                        OpenFolder(main)
                        Assert.Equal({"Show.Name.S01E01 > Show Name - S01E01 - Pilot", "Show.Name.S01E02 > Show / Episode Don't Exsist in TVMAZE DB!"}, Rows(main))
                    End Sub)
        Finally
            ' Closing the listener ends the serving loop.
            api.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ANewerVersionIsAnnouncedAndAboutDownloadsAndStartsTheUpdater()
        File.WriteAllText(Server.VersionFile, "1.7.0.0")
        ' An update of over 21 MB, past what an Integer times 100 holds.
        Using updater As New FileStream(Server.UpdaterFile, FileMode.Open)
            ' 22 * 1024 * 1024 is 23,068,672 bytes, and times 100 that is 2,306,867,200, above
            ' Integer.MaxValue of 2,147,483,647. Math.Max keeps the file if it is already larger.
            updater.SetLength(Math.Max(updater.Length, 22 * 1024 * 1024))
        End Using
        Dim messages As New List(Of String)
        Gui.Run(Sub()
                    ' The answer is queued before Start because the announcement comes up during
                    ' the start.
                    Gui.AnswerMessage("OK", messages)
                    Dim main = Start()
                    main.AboutToolStripMenuItem.PerformClick()
                    Dim about = Global.TVShowRenamer.My.MyProject.Forms.AboutForm
                    Assert.Equal("Get new update!", about.BtnVersionCheck.Text)
                    about.BtnVersionCheck.PerformClick()
                    ' The test waits until Update.log appears in the program folder and then until
                    ' every form of the program has closed.
                    Gui.WaitFor(Function() File.Exists(Path.Combine(AppFolder, "Update.log")))
                    Gui.WaitFor(Function() Application.OpenForms.Count = 0)
                End Sub)
        Assert.Equal({"New update available! - To update got to the menu >>ABOUT<< "}, messages)
        ' The downloaded Update.exe must match the server file byte for byte, so the whole large
        ' file arrived.
        Assert.Equal(File.ReadAllBytes(Path.Combine(AppFolder, "Update.exe")), File.ReadAllBytes(Server.UpdaterFile))
    End Sub
End Class
