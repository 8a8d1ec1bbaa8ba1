' Loads TV episode files into the FileList view, works out each show's name, season and episode
' from the file name, looks the episode up through helper methods and fills the row's columns with
' a proposed new name. OpenFolder scans the chosen folder and adds each accepted file as a row. It
' sets the shared fields FName, FileExt and FilePath for that file, then calls GetTVInfo.
' GetTVInfo reads those fields rather than the row, so each new row must be filled before the next
' file is added. ClearPrg resets lists, counters and the title, while LoadTxTFile and the two
' search methods keep AutoMoveList and AutoMovePath paired by index. Form events load the language
' and settings, show the online status in the title and reload the auto-move list on each
' activation.
Imports System.IO
Imports DotNetUpdater
Imports System.Text.RegularExpressions

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Fills the columns of every row not yet handled, using the shared FName, FileExt and FilePath
    ''' fields of the most recently added file. It then adds at most one notice to TVName if lookups
    ''' failed.
    ''' </summary>
    Public Sub GetTVInfo()

        ' The flags are reset on each call, so the notice after the loop reflects only failures
        ' from this pass.
        ErrorCheck = False
        OfflineCheck = False

        For Each item As ListViewItem In FileList.Items
            ' Rows already named (checked), coloured as done or failed, or given their columns
            ' by an earlier call are skipped, so repeated calls never append a second set of
            ' columns to the same row or read it from a newer file's name.
            If item.ForeColor = SuccessfulColor Or item.ForeColor = ErrorCodeColor Or item.Checked = True Or item.SubItems.Count > 1 Then
                Continue For
            End If

            ' All three search inputs come from FName, which holds the latest added file's name,
            ' not the text of the row being filled.
            SearchYear = FName
            SearchSeason = FName
            SearchEpisode = FName
            ' Year, Season and Episode are read right after these calls, so the calls must run
            ' before anything below.
            GetYear()
            GetSeason()
            GetEpisode()

            If item.Checked = False Then

                If Year <> "" Then


                    ' Drops the year piece from the name. For example, "Show.2019.S01E02.720p"
                    ' splits into Show, 2019, S01E02 and 720p, and with 2019 removed it is
                    ' rejoined as "Show.S01E02.720p.".
                    SplitFile = Split(FName, ".")
                    For i = 0 To UBound(SplitFile)
                        FileCleaner.Items.Add(Trim(SplitFile(i)))
                    Next
                    ' IndexOf needs an exact match, so Year must equal a whole dot-separated piece
                    ' of the name.
                    FileCleaner.Items.RemoveAt(FileCleaner.Items.IndexOf(Year))
                    FName = ""

                    For Each F In FileCleaner.Items
                        ' Each piece is followed by a dot, so the rebuilt name ends with a
                        ' trailing dot.
                        FName += F & "."
                    Next
                    FileCleaner.Items.Clear()
                    Year = ""

                End If

                ' The title is whatever comes before the season and episode marker. With Season
                ' "S01" and Episode "E02", "Show.Name.S01E02.720p" splits on ".S01E02" and the
                ' first piece is "Show.Name". If the marker is absent, the whole name becomes the
                ' title.
                SplitBySE = "." & Season & Episode
                SplitFile = Split(FName, SplitBySE)

                For i = 0 To UBound(SplitFile)
                    FileCleaner.Items.Add(Trim(SplitFile(i)))
                Next

                TVTitle = FileCleaner.Items(0)
                FileCleaner.Items.Clear()

                If TVTitle = "L.A.s.Finest" Then
                    TVTitle = "LAs-Finest"

                ElseIf TVTitle = "Marvels.Agents.of.S.H.I.E.L.D" Then
                    TVTitle = "Marvels-Agents-of-S.H.I.E.L.D"

                ElseIf TVTitle = "s.w.a.t" Then
                    TVTitle = "SWAT"

                ElseIf TVTitle = "Dancing.With.The.Stars.US" Then
                    TVTitle = "Dancing.With.The.Stars"
                    TVTitle = TVTitle.Replace(".", " ")
                    ' Dots were already replaced just above, so the general replacement is
                    ' skipped.
                    GoTo FindTitle
                End If

                TVTitle = TVTitle.Replace(".", " ")

FindTitle:
                ' GetId, GetTitle and GetEpisodeTitle work from TVMazeTitle. ErrMsg, ReadName,
                ' TVMazeEpisodeTitle and TVMazeEpisode are read after them.
                TVMazeTitle = TVTitle
                GetId()
                GetTitle()
                GetEpisodeTitle()

                ' A failed lookup counts as offline or as an error depending on the connection
                ' check. Each branch clears the other flag, so only the kind of the latest failure
                ' survives to the end of the loop.
                If CheckForInternetConnection() = False And ErrMsg <> "" Then
                    OfflineCheck = True
                    ErrorCheck = False
                    GoTo CheckErr
                End If

                If CheckForInternetConnection() = True And ErrMsg <> "" Then
                    ErrorCheck = True
                    OfflineCheck = False
                    GoTo CheckErr
                End If

                ' Only when ShowZero is off, the forms without a leading zero from GetSeason and
                ' GetEpisode are used. For example, "S01" becomes "S1" and "S10" stays.
                If Season.Contains("0") And ShowZero = False Then
                    Season = SeasonWithoutZero
                End If

                If Episode.Contains("0") And ShowZero = False Then
                    Episode = EpisodeWithoutZero
                End If

                ' Upper-casing here gives S and E their upper form; s0 and e0 take the lower form
                ' just below.
                Season = Season.ToUpper()
                Episode = Episode.ToUpper()

                If ContainsSpecialChars(ReadName) = True Then
                    ' Strips the listed punctuation so the show name can be part of a file name.
                    ReadName = Regex.Replace(ReadName, "[`:,;~!@#&%^$*+=|{}\/<>?£]", "")
                End If

                If ContainsSpecialChars(TVMazeEpisodeTitle) = True Then
                    TVMazeEpisodeTitle = Regex.Replace(TVMazeEpisodeTitle, "[`:,;~!@#&%^$*+=|{}\/<>?£]", "")
                End If

                ' Both cases are kept so the token checks below can keep one and blank the other.
                Dim S As String = Season
                Dim s0 As String = Season.ToLower
                Dim E As String = Episode
                Dim e0 As String = Episode.ToLower
                ' The separator placed between parts of the new name is taken from the settings
                ' form's example text.
                Dim SplitText As String = SettingsForm.SplitExample1.Text

                ' Column order on success is: 1 extension, 2 folder, 3 new name, then the
                ' subtitle, show and episode columns.
                item.SubItems.Add(FileExt)
                item.SubItems.Add(FilePath)

                ' With Season "S01", token "SU$" keeps "S01" and blanks s0; any other token blanks
                ' S and keeps "s01". Episodes follow the same rule with "EU$".
                If SeasonToken = "SU$" Then
                    s0 = ""
                Else S = ""
                End If

                If EpisodeToken = "EU$" Then
                    e0 = ""
                Else E = ""
                End If

                ' Only an empty TvTitleToken leaves the show name out of the new name.
                If TvTitleToken = "" Then
                    item.SubItems.Add(S & s0 & E & e0 & SplitText & TVMazeEpisodeTitle) ' [SxxExx - " & TVMazeEpisodeTitle & "]
                Else
                    item.SubItems.Add(ReadName & SplitText & S & s0 & E & e0 & SplitText & TVMazeEpisodeTitle) ' [xxx - SxxExx - " & TVMazeEpisodeTitle & "]
                End If

                ' With subtitles shown, every row gets four more columns and video rows leave the
                ' language column blank. Otherwise rows get a blank column and the show name.
                If ShowSRTFiles = True Then
                    If FileExt = ".srt" Then
                        item.SubItems.Add(ProgramLanguage.GetTvInfoSubLang) ' SubTitle
                        item.SubItems.Add("")
                        item.SubItems.Add(ReadName)
                        item.SubItems.Add(TVMazeEpisode)
                        ' Only lower-case ".srt" rows are recorded here. The key joins show name,
                        ' episode and extension, and CountTvName later counts these keys.
                        ShowListArr.Add(ReadName & TVMazeEpisode & FileExt)
                    Else
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add(ReadName)
                        item.SubItems.Add(TVMazeEpisode)
                    End If
                Else
                    item.SubItems.Add("")
                    item.SubItems.Add(ReadName)
                End If

                ' Column 3 holds the new name, so a successful row is checked and later calls skip
                ' it.
                If item.SubItems.Item(3).Text <> ProgramLanguage.GetTvInfoError Then item.Checked = True

            End If

' Also reached after a successful row, where ErrMsg is empty and nothing more is added.
CheckErr:
            If ErrMsg <> "" Then

                If CheckForInternetConnection() = True And
                    ErrMsg <> "" Then

                    ' Failure rows keep the original file name in their last column and show the
                    ' error text as the new name. They stay unchecked, but having columns makes
                    ' later calls skip them.
                    item.SubItems.Add(FileExt)
                    item.SubItems.Add(FilePath)
                    item.SubItems.Add(ProgramLanguage.GetTvInfoError)
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    If ShowSRTFiles = True Then
                        item.SubItems.Add("")
                        item.SubItems.Add(ProgramLanguage.GetTvInfoNoInfo)
                        item.SubItems.Add(item.Text)
                    Else
                        item.SubItems.Add(ProgramLanguage.GetTvInfoNoInfo) 'No info on the File
                        item.SubItems.Add(item.Text)
                    End If
                    ErrMsg = ""
                    ' ErrMsg was already cleared, so the loop moves straight on to the next row.
                    Continue For

                ElseIf CheckForInternetConnection() = False And
                ErrMsg <> "" Then

                    ' Offline failures get fewer columns than lookup failures and no copy of the
                    ' original name.
                    item.SubItems.Add(FileExt)
                    item.SubItems.Add(FilePath)
                    item.SubItems.Add(ProgramLanguage.GetTvInfoError)
                    If ShowSRTFiles = True Then
                        item.SubItems.Add("")
                        item.SubItems.Add(ProgramLanguage.GetTvInfoConnectionOffline)
                    Else
                        item.SubItems.Add(ProgramLanguage.GetTvInfoConnectionOffline)
                    End If

                Else

                End If

            End If

            ' Cleared so a failure on this row does not carry over to the next row's checks.
            ErrMsg = ""

        Next

        ' Because the two flags exclude each other, at most one of these notices is added.
        If ErrorCheck = True Then
            TVName.Items.Add(ProgramLanguage.GetTvInfoNoTitle)
        End If

        If OfflineCheck = True Then
            TVName.Items.Add(ProgramLanguage.GetTvInfoOffline)
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to its empty state: lists, columns, counters, title and, in auto-rename
    ''' mode, the checkboxes and buttons.
    ''' </summary>
    Public Sub ClearPrg()

        If BtnMoveList.Visible = True Then
            BtnMoveList.Visible = False
            BtnOpenFiles.Enabled = True
            BtnOpenFolder.Enabled = True
            BtnRename.Enabled = True
            MoveList.Visible = False
        End If

        ' ListView.Clear removes columns as well as items, so ListCol and MoveListCol must rebuild
        ' them straight after.
        FileList.Clear()
        MoveList.Clear()        ' #move

        ListCol()
        MoveListCol()           ' #move

        TVName.Items.Clear()
        ' ShowListArr and OnlyOneSRTArr are only appended to elsewhere, so clearing them here
        ' keeps counts from mixing between loads.
        ShowListArr.Clear()
        OnlyOneSRTArr.Clear()

        FormSize()

        PrgsBar.Value = 0
        ' An empty AddTxT stops the status timer from re-adding old progress text to the title.
        AddTxT = ""

        FileCountAVI.Text = ProgramLanguage.LangCountAVITxT ' AVI: 0
        CountAVI = 0
        FileCountMKV.Text = ProgramLanguage.LangCountMKVTxT ' MKV: 0
        CountMKV = 0
        FileCountMP4.Text = ProgramLanguage.LangCountMP4TxT ' MP4: 0
        CountMP4 = 0
        FileCountSRT.Text = ProgramLanguage.LangCountSRTTxT ' SRT: 0
        CountSRT = 0

        If CheckForInternetConnection() = True Then
            OnOff = ProgramLanguage.NetStatusOnline
            Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "]"
        Else
            OnOff = ProgramLanguage.NetStatusOffline
            Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "]"
        End If

        ' In auto-rename mode ListClearedChkBox mirrors FilesLoadedFromDirChkBox, and the manual
        ' buttons stay disabled.
        If ActivateAutoRename = True Then


            If FilesLoadedFromDirChkBox.Checked = False Then
                ListClearedChkBox.Checked = False
            Else
                ListClearedChkBox.Checked = True
            End If

            BtnOpenFiles.Enabled = False
            BtnOpenFolder.Enabled = False
            BtnRename.Enabled = False
            BtnClear.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Appends each entry to AutoMoveList and its path to AutoMovePath at the same index. Callers
    ''' clear both lists first, or entries would be doubled.
    ''' </summary>
    Public Sub LoadTxTFile()

        If File.Exists(appPath & "\AutoMove.txt") = True Then

            Dim sr As New StreamReader(appPath & "\AutoMove.txt")

            Do Until sr.EndOfStream
                ' Each line is "show#path", split at the first '#' only, so a path may hold '#'. A
                ' line without '#' is passed over.
                Dim values() As String = sr.ReadLine.Split(New Char() {"#"c}, 2)
                If values.Length > 1 Then
                    AutoMoveList.Items.Add(values(0))
                    AutoMovePath.Items.Add(values(1))
                End If
            Loop
            sr.Close()

        End If

    End Sub

    ''' <summary>
    ''' Looks for an exact, case-sensitive match of the show name. On the first match it selects the
    ''' paired path by index, stores it in MoveTo and adds the name to MoveList. With no match
    ''' InAutoMoveList stays False and MoveTo is left as it was.
    ''' </summary>
    Private Sub SearchAutoMoveList(searchTerm As String)

        InAutoMoveList = False

        For Each listEntry In AutoMoveList.Items
            Dim showName As String = listEntry.ToString()

            If showName = searchTerm Then

                InAutoMoveList = True
                AutoMoveList.SelectedItem = listEntry
                AutoMovePath.SelectedIndex = AutoMoveList.SelectedIndex
                MoveTo = AutoMovePath.SelectedItem ' #move

                MoveList.Items.Add(searchTerm)    ' #move

                Exit Sub

            End If

        Next

    End Sub

    ''' <summary>
    ''' Does the same lookup as SearchAutoMoveList but only reports it: the label reads "Yes" or
    ''' "[?]" and AllReadyInList is set. Nothing is added to MoveList.
    ''' </summary>
    Private Sub Search(searchTerm As String)

        InMoveList.Text = "[?]"
        AllReadyInList = False

        For Each listEntry In AutoMoveList.Items
            Dim showName As String = listEntry.ToString()

            If showName = searchTerm Then
                AllReadyInList = True
                InMoveList.Text = "Yes"

                AutoMoveList.SelectedItem = listEntry
                AutoMovePath.SelectedIndex = AutoMoveList.SelectedIndex
                MoveTo = AutoMovePath.SelectedItem ' #move
                Exit Sub

            End If

        Next

    End Sub

    ''' <summary>
    ''' Counts the file in FileExt. Only all-lower or all-upper extensions match, so a file ending
    ''' ".Mkv" is added to the list but not counted.
    ''' </summary>
    Public Sub CountFilExt()

        If FileExt = ".avi" Or FileExt = ".AVI" Then
            CountAVI = CountAVI + 1
            FileCountAVI.Text = ProgramLanguage.LangCountAVI & CountAVI.ToString() ' AVI: #

        End If

        If FileExt = ".mkv" Or FileExt = ".MKV" Then
            CountMKV = CountMKV + 1
            FileCountMKV.Text = ProgramLanguage.LangCountMKV & CountMKV.ToString() ' MKV: #
        End If

        If FileExt = ".mp4" Or FileExt = ".MP4" Then
            CountMP4 = CountMP4 + 1
            FileCountMP4.Text = ProgramLanguage.LangCountMP4 & CountMP4.ToString() ' MP4: #
        End If

        If FileExt = ".srt" Or FileExt = ".SRT" Then
            CountSRT = CountSRT + 1
            FileCountSRT.Text = ProgramLanguage.LangCountSRT & CountSRT.ToString() ' SRT: #
        End If

    End Sub

    ''' <summary>
    ''' Collects keys that occur exactly once in ShowListArr. For example, "A1.srt", "A1.srt" and
    ''' "B2.srt" add only "B2.srt" to OnlyOneSRTArr.
    ''' </summary>
    Public Sub CountTvName()

        Dim TVNameArr As New Dictionary(Of String, Integer)
        Dim name As String

        For Each name In ShowListArr
            If Not TVNameArr.ContainsKey(name) Then TVNameArr.Add(name, 0)
            TVNameArr(name) += 1
        Next

        For Each entry As KeyValuePair(Of String, Integer) In TVNameArr
            If entry.Value = 1 Then
                OnlyOneSRTArr.Add(entry.Key)
            Else
                Continue For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Scans the chosen folder, and its subfolders if ScanSubDir is set, for video files and, when
    ''' shown, subtitle files. Each file that passes the filters is added as a row.
    ''' </summary>
    Public Sub OpenFolder()

        Dim di As New IO.DirectoryInfo(FolderBrowserDialog1.SelectedPath)

        Dim SearchOption As IO.SearchOption = If(ScanSubDir = False, IO.SearchOption.TopDirectoryOnly, IO.SearchOption.AllDirectories)

        For Each foundFile As IO.FileInfo In di.GetFiles("*.*", SearchOption)

            If ShowSRTFiles = True Then

                ' The extension check ignores case, so ".MKV" files are picked up too.
                If foundFile.Extension.ToLower() = ".mkv" Or foundFile.Extension.ToLower() = ".avi" Or foundFile.Extension.ToLower() = ".mp4" Or foundFile.Extension.ToLower() = ".srt" Then

                    FileExt = foundFile.Extension
                    FilePath = foundFile.DirectoryName
                    Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(foundFile.Name)

                    ' With subtitles shown, a duplicate needs the same name and the same
                    ' extension, so a video and its subtitle can both be listed.
                    For Each LiItem In FileList.Items

                        If LiItem.SubItems(0).Text.Equals(fileName) Then

                            If LiItem.SubItems(1).Text.Equals(FileExt) Then

                                GoTo NextFile

                            End If

                        End If

                    Next

                    ' Any name holding a space is rejected, which already covers the " - " and " .
                    ' " checks. Names containing "Sample" or "sample" are rejected as well.
                    If fileName.Contains("Sample") Or
                       fileName.Contains("sample") Or
                       fileName.Contains(" - ") Or
                       fileName.Contains(" . ") Or
                       fileName.Contains(" ") Then

                    Else

                        ' A name passes if an "S" or "s" followed by a digit 0 to 4 appears
                        ' anywhere in it. For example, "Show.S02E05" passes.
                        If fileName.Contains("S0") Or
                           fileName.Contains("S1") Or
                           fileName.Contains("S2") Or
                           fileName.Contains("S3") Or
                           fileName.Contains("S4") Or
                           fileName.Contains("s0") Or
                           fileName.Contains("s1") Or
                           fileName.Contains("s2") Or
                           fileName.Contains("s3") Or
                           fileName.Contains("s4") Then

                            FileList.Items.Add(fileName)

                            OpenFolderCount = OpenFolderCount + 1
                            ' Uses the singular text for one file and the plural text otherwise.
                            ' AddTxT keeps the progress text so the status timer can repeat it.
                            If OpenFolderCount < 2 Then
                                Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTWorkingAdding & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFileToList
                                AddTxT = " - " & ProgramLanguage.AddTxTWorkingAdding & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFileToList
                            Else
                                Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTWorkingAdding & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFilesToList
                                AddTxT = " - " & ProgramLanguage.AddTxTWorkingAdding & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFilesToList
                            End If

                            CountFilExt()
                            ' FName is set last, just before GetTVInfo runs, because GetTVInfo
                            ' reads it instead of the row's text.
                            FName = fileName

                        End If

                    End If

                End If

            Else

                If foundFile.Extension.ToLower() = ".mkv" Or foundFile.Extension.ToLower() = ".avi" Or foundFile.Extension.ToLower() = ".mp4" Then

                    FileExt = foundFile.Extension
                    FilePath = foundFile.DirectoryName
                    Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(foundFile.Name)

                    ' With subtitles hidden, the name alone marks a duplicate.
                    For Each LiItem In FileList.Items
                        If LiItem.SubItems(0).Text.Equals(fileName) Then
                            GoTo NextFile
                        End If
                    Next

                    If fileName.Contains("Sample") Or
                       fileName.Contains("sample") Or
                       fileName.Contains(" - ") Or
                       fileName.Contains(" . ") Or
                       fileName.Contains(" ") Then

                    Else

                        If fileName.Contains("S0") Or
                           fileName.Contains("S1") Or
                           fileName.Contains("S2") Or
                           fileName.Contains("S3") Or
                           fileName.Contains("S4") Or
                           fileName.Contains("s0") Or
                           fileName.Contains("s1") Or
                           fileName.Contains("s2") Or
                           fileName.Contains("s3") Or
                           fileName.Contains("s4") Then

                            FileList.Items.Add(fileName)

                            OpenFolderCount = OpenFolderCount + 1
                            If OpenFolderCount < 2 Then
                                Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTWorkingAdding & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFileToList
                                AddTxT = " - " & ProgramLanguage.AddTxTWorkingAdding & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFileToList
                            Else
                                Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTWorkingAdding & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFilesToList
                                AddTxT = " - " & ProgramLanguage.AddTxTWorkingAdding & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFilesToList
                            End If

                            CountFilExt()
                            FName = fileName

                        End If

                    End If

                End If

            End If

' Runs for every file found, even skipped ones. Rows that already have columns are passed over, so
' only the newly added row is filled.
NextFile:
            GetTVInfo()
        Next

        ColSize()

        If OpenFolderCount < 2 Then
            Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTDoneAdding & ": " & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFileToList
            AddTxT = " - " & ProgramLanguage.AddTxTDoneAdding & ": " & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFileToList
        Else
            Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTDoneAdding & ": " & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFilesToList
            AddTxT = " - " & ProgramLanguage.AddTxTDoneAdding & ": " & OpenFolderCount.ToString() & ProgramLanguage.AddTxTFilesToList
        End If

        ' Reset so the next scan counts from zero.
        OpenFolderCount = 0

        ' An empty list after the scan resets the whole form.
        If FileList.Items.Count = 0 Then ClearPrg()

    End Sub

    ''' <summary>
    ''' Runs the whole cycle: open folder, rename, then move list. PerformClick does nothing on a
    ''' disabled button, so each button is enabled for its click and disabled again.
    ''' </summary>
    Public Sub AutomaticProgramHandling()

        BtnOpenFolder.Enabled = True
        BtnOpenFolder.PerformClick()
        BtnOpenFolder.Enabled = False

        BtnRename.Enabled = True
        BtnRename.PerformClick()
        BtnRename.Enabled = False

        BtnMoveList.PerformClick()

    End Sub

    ''' <summary>
    ''' Sets the language before anything else so the columns, title and messages use its texts.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadLanguageIndex()

        ' Other index values leave the language texts as they are.
        If LanguageIndex = 0 Then
            ProgramLanguage.EnglishLang()
        ElseIf LanguageIndex = 1 Then
            ProgramLanguage.DanishLang()
        End If

        ListCol()
        MoveListCol()
        LoadIniFile()
        FormSize()

        If CheckForInternetConnection() = True Then
            OnOff = ProgramLanguage.NetStatusOnline
            Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "]"
        Else
            OnOff = ProgramLanguage.NetStatusOffline
            Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "]"
        End If

        If ShowSRTFiles = False Then
            FileCountSRT.Visible = False
            SRTPanel.Visible = False
        End If

        LoadTxTFile()

        ' Removes an updater executable left in the program folder.
        FileToDelete = appPath & "\Update.exe"
        If File.Exists(FileToDelete) = True Then File.Delete(FileToDelete)

        ' Shows a message only when the update check reports a newer version than SystemVersion.
        Updater.checkinternetconn()
        Updater.checkupdate("http://updates.example/update/version.txt", SystemVersion)
        If Updater.updateavailable = True Then MsgBox(ProgramLanguage.MSGNewUpdate, MsgBoxStyle.OkOnly)

        ' Auto-rename mode shows the progress checkboxes and the run button, and disables the
        ' manual buttons.
        If ActivateAutoRename = True Then
            FilesLoadedFromDirChkBox.Visible = True
            FilesRenamedChkBox.Visible = True
            AutoMoveListStartetChkBox.Visible = True
            AllFilesMovedChkBox.Visible = True
            ListClearedChkBox.Visible = True
            BtnAutomaticRun.Visible = True

            BtnOpenFiles.Enabled = False
            BtnOpenFolder.Enabled = False
            BtnRename.Enabled = False
            BtnClear.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Reloads settings and the auto-move list each time the form is activated, clearing both lists
    ''' first so LoadTxTFile does not double them.
    ''' </summary>
    Private Sub MainForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        LoadIniFile()
        AutoMoveList.Items.Clear()
        AutoMovePath.Items.Clear()
        LoadTxTFile()

    End Sub

    ''' <summary>
    ''' Refreshes the online status in the title and appends AddTxT, so the latest progress text
    ''' stays visible.
    ''' </summary>
    Private Sub OnOffChecker_Tick(sender As Object, e As EventArgs) Handles OnOffChecker.Tick

        If CheckForInternetConnection() = True Then
            OnOff = ProgramLanguage.NetStatusOnline
            Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "]" & AddTxT
        Else
            OnOff = ProgramLanguage.NetStatusOffline
            Me.Text = "T:S:R [Tv Show Renamer] v." & SystemVersion &
                " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "]" & AddTxT
        End If

    End Sub

    ''' <summary>
    ''' Accepts the drag only when it carries files.
    ''' </summary>
    Private Sub FileList_DragEnter(sender As Object, e As DragEventArgs) Handles FileList.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.All

    End Sub

End Class
