Imports TVShowRenamer

''' <summary>Files > Settings: each setting reaches Settings.ini beside the program and the next names.</summary>
Public Class SettingsTests
    Inherits ProgramTest

    ''' <summary>Opens Files > Settings, lets change work on the window, and presses Ok.</summary>
    Private Sub InSettings(main As MainForm, change As Action(Of SettingsForm))
        Gui.WhenShown("SettingsForm", Sub(window)
                                          change(CType(window, SettingsForm))
                                          CType(window, SettingsForm).BtnOk.PerformClick()
                                      End Sub)
        main.SettingsToolStripMenuItem.PerformClick()
        ' As the desktop does when the window closes: the main window is active again.
        Gui.Raise(main, "OnActivated", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub AFolderPathAndTheShowZeroBoxAreSavedAndUsed()
        Episodes("Show.Name.S01E02.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings)
                                         settings.FolderBrowserDialog1.SelectedPath = Folder
                                         Gui.AcceptFolder()
                                         settings.BtnFolderPath.PerformClick()
                                         settings.ShowZero.Checked = False
                                     End Sub)
                    Assert.Equal({Folder, "False"}, {Saved("Open Folder Path"), Saved("Show Zero")})
                    Gui.AcceptFolder()
                    main.BtnOpenFolder.PerformClick()
                    Assert.Equal({"Show.Name.S01E02 > Show Name - S1E2 - Episode Title"}, Rows(main))
                End Sub)
    End Sub

    <Fact>
    Public Sub TheSplitAndAValidTokenAreSavedAndUsedButAnInvalidTokenIsNot()
        Episodes("Show.Name.S01E02.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings)
                                         settings.SplitDropBox.Text = "*.*"
                                         settings.ST.Text = "sl$"
                                         settings.TTT.Text = "TT"
                                     End Sub)
                    Assert.Equal({"*.*", "sl$", "TT$"}, {Saved("Filename Split"), Saved("Season"), Saved("Tv Title")})
                    OpenFolder(main)
                    Assert.Equal({"Show.Name.S01E02 > Show Name.s01E02.Episode Title"}, Rows(main))
                End Sub)
    End Sub

    <Fact>
    Public Sub AnotherThemeColoursTheMainWindowAtOnceAndOkSavesIt()
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings)
                                         settings.ThemeBox.Text = "Dark Theme"
                                         Assert.Equal(Color.DarkSlateGray, main.BackColor)
                                     End Sub)
                    Assert.Equal({"Dark Theme", "3"}, {Saved("Theme Chosen"), Saved("Theme Index")})
                End Sub)
    End Sub

    <Fact>
    Public Sub AnotherLanguageIsSavedAndTheProgramRestartsInIt()
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings) settings.ChooseLangBox.Text = "Danish")
                    Gui.WaitFor(Function() main.IsDisposed)
                End Sub)
        Assert.Equal({"Dansk", "1", "Normal Tema"}, {Saved("Language"), Saved("Language Index"), Saved("Theme Chosen")})
        StopRestartedProgram()
        Gui.Run(Sub()
                    Dim main = Start()
                    Assert.Equal({"Åben Filer", "Åben Mappe", "Omdøb Filer"}, {main.BtnOpenFiles.Text, main.BtnOpenFolder.Text, main.BtnRename.Text})
                End Sub)
    End Sub

    ''' <summary>Waits for the program's new instance that Ok started, and ends it.</summary>
    Private Sub StopRestartedProgram()
        Dim clock = Stopwatch.StartNew()
        Do
            For Each instance In Directory.GetDirectories("/proc").Where(Function(d) IsNumeric(Path.GetFileName(d)))
                Dim commandLine = ""
                Try
                    commandLine = File.ReadAllText(Path.Combine(instance, "cmdline"))
                Catch ex As IOException
                End Try
                If commandLine.Contains("TVShowRenamer.exe") Then
                    Process.GetProcessById(CInt(Path.GetFileName(instance))).Kill()
                    Return
                End If
            Next
            Threading.Thread.Sleep(100)
        Loop While clock.Elapsed.TotalSeconds < 30
        Assert.Fail("The program was not started again.")
    End Sub

    <Fact>
    Public Sub AutomaticRenamingWithoutAFolderPathIsRefused()
        Dim messages As New List(Of String)
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings)
                                         Gui.AnswerMessage("OK", messages)
                                         Gui.AnswerMessage("OK", messages)
                                         settings.ActivateAutomaticRenaming.Checked = True
                                         Assert.False(settings.ActivateAutomaticRenaming.Checked)
                                     End Sub)
                End Sub)
        Assert.All(messages, Sub(message) Assert.Equal("You need to set a folder path!", message))
        Assert.NotEmpty(messages)
        Assert.Equal("False", Saved("Activate Automatic Renaming"))
    End Sub

    <Fact>
    Public Sub ClearListPutsAllCountersBackToNotAvailable()
        Setting("Add SRT Files", "True")
        Episodes("Show.Name.S01E01.mkv", "Show.Name.S01E02.mp4", "The.Long.Road.S04E12.avi", "Show.Name.S01E01.srt")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    Assert.Equal({"MKV Files | 1", "MP4 Files | 1", "AVI Files | 1", "SRT Files | 1"}, {main.FileCountMKV.Text, main.FileCountMP4.Text, main.FileCountAVI.Text, main.FileCountSRT.Text})
                    main.BtnClear.PerformClick()
                    Assert.Equal({"MKV Files | N/A", "MP4 Files | N/A", "AVI Files | N/A", "SRT Files | N/A"}, {main.FileCountMKV.Text, main.FileCountMP4.Text, main.FileCountAVI.Text, main.FileCountSRT.Text})
                    Assert.Empty(main.FileList.Items)
                End Sub)
    End Sub
End Class
