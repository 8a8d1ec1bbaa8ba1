Imports TVShowRenamer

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
End Class
