Imports TVShowRenamer

''' <summary>Files > Settings: each setting reaches Settings.ini beside the program and the next names.</summary>
Public Class SettingsTests
    Inherits ProgramTest

    ''' <summary>Opens Files > Settings, lets change work on the window, and presses Ok.</summary>
    Private Sub InSettings(main As MainForm, change As Action(Of SettingsForm))
        ' The handler is registered before the menu click so it is in place when the window
        ' appears. It runs change first and presses Ok last, so Ok saves exactly what change set.
        Gui.WhenShown("SettingsForm", Sub(window)
                                          change(CType(window, SettingsForm))
                                          CType(window, SettingsForm).BtnOk.PerformClick()
                                      End Sub)
        main.SettingsToolStripMenuItem.PerformClick()
        ' As the desktop does when the window closes: the main window is active again.
        Gui.Raise(main, "OnActivated", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' With Show Zero turned off, the leading zero is dropped from one-digit numbers. S01E02
    ''' becomes S1E2, while S10E10 has no leading zero to drop and keeps both digits.
    ''' </summary>
    <Fact>
    Public Sub AFolderPathAndTheShowZeroBoxAreSavedAndUsed()
        Episodes("Show.Name.S01E02.mkv", "Show.Name.S10E10.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings)
                                         ' The path is set and the folder dialog's answer is
                                         ' queued before the browse button is pressed, so the
                                         ' dialog returns this folder.
                                         settings.FolderBrowserDialog1.SelectedPath = Folder
                                         Gui.AcceptFolder()
                                         settings.BtnFolderPath.PerformClick()
                                         settings.ShowZero.Checked = False
                                     End Sub)
                    ' Saved reads the value back from Settings.ini, so these values were written
                    ' out when Ok was pressed, not just held in the window.
                    Assert.Equal({Folder, "False"}, {Saved("Open Folder Path"), Saved("Show Zero")})
                    ' Open Folder shows a folder dialog again, and it is answered the same way as
                    ' the one in Settings.
                    Gui.AcceptFolder()
                    main.BtnOpenFolder.PerformClick()
                    Assert.Equal({"Show.Name.S01E02 > Show Name - S1E2 - Episode Title", "Show.Name.S10E10 > Show Name - S10E10 - Ten Years On"}, Rows(main))
                End Sub)
    End Sub

    ''' <summary>
    ''' The Tv Title token typed as TT is refused, so the stored value stays TT$ rather than taking
    ''' the typed text. The split and the season token are stored as typed.
    ''' </summary>
    <Fact>
    Public Sub TheSplitAndAValidTokenAreSavedAndUsedButAnInvalidTokenIsNot()
        Episodes("Show.Name.S01E02.mkv")
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings)
                                         settings.SplitDropBox.Text = "*.*"
                                         settings.SeasonTokenBox.Text = "sl$"
                                         settings.TvTitleTokenBox.Text = "TT"
                                     End Sub)
                    Assert.Equal({"*.*", "sl$", "TT$"}, {Saved("Filename Split"), Saved("Season"), Saved("Tv Title")})
                    OpenFolder(main)
                    ' The expected name follows the saved split and season token. Its parts are
                    ' joined with dots and the season marker is a lower-case s, while the episode
                    ' number keeps its usual form.
                    Assert.Equal({"Show.Name.S01E02 > Show Name.s01E02.Episode Title"}, Rows(main))
                End Sub)
    End Sub

    <Fact>
    Public Sub AnotherThemeColoursTheMainWindowAtOnceAndOkSavesIt()
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings)
                                         settings.ThemeBox.Text = "Dark Theme"
                                         ' The colour is checked inside change, before Ok is
                                         ' pressed, so the main window takes the theme as soon as
                                         ' it is picked, not only when it is saved.
                                         Assert.Equal(Color.DarkSlateGray, main.BackColor)
                                     End Sub)
                    ' Both the theme's name and its index in the list are stored.
                    Assert.Equal({"Dark Theme", "3"}, {Saved("Theme Chosen"), Saved("Theme Index")})
                End Sub)
    End Sub

    <Fact>
    Public Sub AnotherLanguageIsSavedAndTheProgramRestartsInIt()
        ' Ok restarts the running program's own file, so here the program runs as its own process
        ' and is worked with the mouse (xdotool), as a person would, started from another folder.
        Dim first = Process.Start(New ProcessStartInfo("mono", Path.Combine(AppFolder, "TVShowRenamer.exe")) With {.WorkingDirectory = Folder, .UseShellExecute = False})
        Try
            ' WaitForWindow returns the X window id, and the Press coordinates below are offsets
            ' inside that window.
            Dim menu = WaitForWindow("MenuStrip1")
            Press(menu, 20, 12) ' Files
            Press(menu, 77, 39) ' Settings
            WaitForWindow("T:R:S - Settings")
            Dim language = WaitForWindow("English")
            Press(language, 148, 12) ' opens the list
            Press(language, 30, 31) ' Danish
            Press(WaitForWindow("Ok"), 50, 14)
            ' The program's window is back, in Danish, and stays.
            WaitForWindow("Ryd Liste")
            ' The pause gives a restarted program that quits early time to do so.
            ' StopRestartedProgram then fails unless the new instance is still running.
            Threading.Thread.Sleep(3000)
            ' The theme's stored name is also in the new language, while its choice is unchanged.
            Assert.Equal({"Dansk", "1", "Normal Tema"}, {Saved("Language"), Saved("Language Index"), Saved("Theme Chosen")})
            StopRestartedProgram(first.Id)
        Finally
            ' Under Mono the old process keeps running after its windows close.
            first.Kill()
        End Try
    End Sub

    ''' <summary>Runs xdotool on the test display and returns what it printed.</summary>
    Private Function XDo(arguments As String) As String
        ' Redirecting standard output requires UseShellExecute to be False.
        Dim tool = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before waiting for exit, so a full output pipe cannot leave
        ' both processes waiting on each other.
        Dim printed = tool.StandardOutput.ReadToEnd()
        tool.WaitForExit()
        Return printed
    End Function

    ''' <summary>The X window of a window or control with that text, once there is one.</summary>
    Private Function WaitForWindow(text As String) As String
        Dim clock = Stopwatch.StartNew()
        Do
            ' xdotool prints one window id per line. The ^ and $ anchors make the whole window
            ' name match text, and removing empty entries turns no output into an empty array.
            Dim found = XDo("search --onlyvisible --name ""^" & text & "$""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If found.Any() Then Return found.First()
            Threading.Thread.Sleep(100)
        Loop While clock.Elapsed.TotalSeconds < 30
        Assert.Fail("No window """ & text & """ came up.")
        ' Assert.Fail throws, so this line is never reached at run time.
        Return Nothing
    End Function

    ''' <summary>Presses and releases the left mouse button at that point of the window.</summary>
    Private Sub Press(window As String, x As Integer, y As Integer)
        XDo("mousemove --window " & window & " " & x & " " & y & " mousedown 1 sleep 0.3 mouseup 1 sleep 0.5")
    End Sub

    ''' <summary>Ends the program's new instance that Ok started, which must be running.</summary>
    Private Sub StopRestartedProgram(firstId As Integer)
        ' Each numeric directory under /proc is a running process id, and the first program's own
        ' id is skipped so only a new instance can match.
        For Each instance In Directory.GetDirectories("/proc").Where(Function(d) IsNumeric(Path.GetFileName(d)) AndAlso CInt(Path.GetFileName(d)) <> firstId)
            Dim commandLine = ""
            ' A process can end between the listing and the read. Its IOException is ignored,
            ' leaving commandLine empty so it cannot match.
            Try
                ' The arguments in cmdline are separated by NUL bytes, but Contains still finds
                ' the program's file name among them.
                commandLine = File.ReadAllText(Path.Combine(instance, "cmdline"))
            Catch ex As IOException
            End Try
            If commandLine.Contains("TVShowRenamer.exe") Then
                Process.GetProcessById(CInt(Path.GetFileName(instance))).Kill()
                ' Only the first matching instance is killed.
                Return
            End If
        Next
        Assert.Fail("The program was not started again.")
    End Sub

    <Fact>
    Public Sub AutomaticRenamingWithoutAFolderPathIsRefused()
        ' Each message box answered by Gui.AnswerMessage adds its text here, so the list shows
        ' which messages came up.
        Dim messages As New List(Of String)
        Gui.Run(Sub()
                    Dim main = Start()
                    InSettings(main, Sub(settings)
                                         ' Answers are queued before the box is checked so that
                                         ' any message it raises is closed with OK. The assertion
                                         ' after the run shows exactly one message came up.
                                         Gui.AnswerMessage("OK", messages)
                                         Gui.AnswerMessage("OK", messages)
                                         settings.ActivateAutomaticRenaming.Checked = True
                                         ' Without a folder path the program unchecks the box
                                         ' again as soon as it is checked.
                                         Assert.False(settings.ActivateAutomaticRenaming.Checked)
                                     End Sub)
                End Sub)
        Assert.Equal({"You need to set a folder path!"}, messages)
        Assert.Equal("False", Saved("Activate Automatic Renaming"))
    End Sub

    <Fact>
    Public Sub ClearListPutsAllCountersBackToNotAvailable()
        ' SRT files are only counted when this setting is on, so it is turned on before the start.
        Setting("Add SRT Files", "True")
        ' There is one file of each of the four counted extensions, so every counter reads 1
        ' before Clear.
        Episodes("Show.Name.S01E01.mkv", "Show.Name.S01E02.mp4", "The.Long.Road.S04E12.avi", "Show.Name.S01E01.srt")
        Gui.Run(Sub()
                    Dim main = Start()
                    OpenFolder(main)
                    Assert.Equal({"MKV Files | 1", "MP4 Files | 1", "AVI Files | 1", "SRT Files | 1"}, {main.FileCountMKV.Text, main.FileCountMP4.Text, main.FileCountAVI.Text, main.FileCountSRT.Text})
                    main.BtnClear.PerformClick()
                    ' Clear puts every counter back to N/A, not to 0.
                    Assert.Equal({"MKV Files | N/A", "MP4 Files | N/A", "AVI Files | N/A", "SRT Files | N/A"}, {main.FileCountMKV.Text, main.FileCountMP4.Text, main.FileCountAVI.Text, main.FileCountSRT.Text})
                    Assert.Empty(main.FileList.Items)
                End Sub)
    End Sub
End Class
