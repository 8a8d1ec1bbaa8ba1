Imports System.IO
Imports System.IO.Path
Imports System.Net
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DotNetUpdater
Imports MadMilkman.Ini
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports TVShowRenamer.SettingsForm

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Reads Settings.ini into the form's shared setting fields, then copies those fields onto the
    ''' settings dialog's controls. Every web request later in this class is built on TVMazeApi, so
    ''' this must run before GetId, GetTitle or GetEpisodeTitle, or those requests start from
    ''' whatever the field held before.
    ''' </summary>
    Public Sub LoadIniFile()

        ' Settings.ini is read as UTF-8, so paths and tokens containing non-ASCII characters must
        ' be saved in that encoding.
        Dim options = New IniOptions With {
            .Encoding = System.Text.Encoding.UTF8
        }

        ' The parsed file lives only in this local IniFile. After the method returns, the values
        ' survive only in the fields that each TryParseValue call writes to.
        Dim ini = New IniFile(options)
        ' Settings.ini is read from the program's own folder. The sections below are
        ' read by position, not by name, so reordering sections in Settings.ini shifts every
        ' setting. A missing section or key throws instead of falling back to a default.
        ini.Load(appPath & "\Settings.ini")

        ' Ini rules

        ini.Sections(0).Keys("Program Version").TryParseValue(SystemVersion)
        ' TVMazeApi is the base of every request in this class, and paths such as
        ' "/singlesearch/shows?q=" are appended to it directly. The stored value should therefore
        ' not end in a slash, or the URL gains a double one.
        ini.Sections(0).Keys("TVMaze API").TryParseValue(TVMazeApi)
        ' The Boolean results of TryParseValue are ignored, so a value that fails to parse raises
        ' no error here.
        ini.Sections(1).Keys("Language").TryParseValue(SystemLanguage)
        ' Section 1 holds the language and the automatic-renaming switch. The switch reaches its
        ' checkbox only at the very end of this method, after all other controls.
        ini.Sections(1).Keys("Activate Automatic Renaming").TryParseValue(ActivateAutoRename)
        ' Theme feeds ThemeBox.Text below. ThemeIndex is read here, but no control in this method
        ' receives it.
        ini.Sections(2).Keys("Theme Chosen").TryParseValue(Theme)
        ini.Sections(2).Keys("Theme Index").TryParseValue(ThemeIndex)
        ' Section 3 holds the two saved paths and the file-handling switches. Key names differ
        ' from field names: "Add SRT Files" goes to ShowSRTFiles and "Delete Folder" to DelDir. To
        ' trace a setting, search by its key text.
        ini.Sections(3).Keys("Open Files Path").TryParseValue(OpenFilesPath)
        ini.Sections(3).Keys("Open Folder Path").TryParseValue(OpenFolderPath)
        ini.Sections(3).Keys("Scan Subdirectory").TryParseValue(ScanSubDir)
        ini.Sections(3).Keys("Show FilePath").TryParseValue(ShowFilePath)
        ' ActivateAutoMove and DelDir are read as separate flags. Nothing in this method makes one
        ' depend on the other.
        ini.Sections(3).Keys("Activate Auto Move").TryParseValue(ActivateAutoMove)
        ini.Sections(3).Keys("Delete Folder").TryParseValue(DelDir)
        ini.Sections(3).Keys("Add SRT Files").TryParseValue(ShowSRTFiles)
        ' Section 4 holds the naming options: ShowZero, the filename split value, and the four
        ' token strings for title, season, episode and episode title.
        ini.Sections(4).Keys("Show Zero").TryParseValue(ShowZero)
        ini.Sections(4).Keys("Filename Split").TryParseValue(FileSplit)
        ini.Sections(4).Keys("Tv Title").TryParseValue(TvTitleToken)
        ini.Sections(4).Keys("Season").TryParseValue(SeasonToken)
        ini.Sections(4).Keys("Episode").TryParseValue(EpisodeToken)
        ini.Sections(4).Keys("Episode Title").TryParseValue(EpisodeTitleToken)

        ' Show changes
        SettingsForm.ChooseLangBox.Text = SystemLanguage
        ' These assignments go to the default SettingsForm instance, so the values appear only if
        ' that same instance is the one shown later.
        SettingsForm.ThemeBox.Text = Theme
        ' Each control is given the field filled above, not a fresh read of the file. A key whose
        ' value did not parse therefore shows whatever that field already held.
        SettingsForm.OpenFilePath.Text = OpenFilesPath
        SettingsForm.OpenFolderPath.Text = OpenFolderPath
        ' Control names do not always follow the field names: ScanSubDir goes to AddSubdir, and
        ' ShowSRTFiles goes to AddSubs. A renamed setting has to be followed through the key, the
        ' field and this list.
        SettingsForm.AddSubdir.Checked = ScanSubDir
        SettingsForm.AddSubs.Checked = ShowSRTFiles
        SettingsForm.ShowZero.Checked = ShowZero
        SettingsForm.ShowFilePath.Checked = ShowFilePath
        SettingsForm.ActivateAutoMove.Checked = ActivateAutoMove
        SettingsForm.DelDirChk.Checked = DelDir
        ' FileSplit and the four tokens are strings, so their controls take Text. The Boolean
        ' settings above go to Checked.
        SettingsForm.SplitDropBox.Text = FileSplit
        SettingsForm.TvTitleTokenBox.Text = TvTitleToken
        SettingsForm.SeasonTokenBox.Text = SeasonToken
        SettingsForm.EpisodeTokenBox.Text = EpisodeToken
        SettingsForm.EpisodeTitleTokenBox.Text = EpisodeTitleToken
        ' The controls are filled only after every key has been read, so a failed read above
        ' leaves the form showing its previous values.
        SettingsForm.ActivateAutomaticRenaming.Checked = ActivateAutoRename
    End Sub

    ''' <summary>
    ''' Searches for a show by TVMazeTitle with the single-search endpoint and keeps its id in
    ''' ReadID for GetEpisodeTitle. TVMazeTitle must be set before the call. On success ErrMsg is
    ''' left as it was. A caller that starts each file with an empty ErrMsg can test it afterwards
    ''' to learn whether the lookup worked.
    ''' </summary>
    Public Sub GetId()
        Try
            ' WebRequest.Create is typed as WebRequest, so storing its result here relies on an
            ' implicit narrowing conversion. That conversion succeeds for an http or https base in
            ' TVMazeApi; any other base throws into the Catch.
            Dim oRequest As HttpWebRequest
            ' oResponse starts as Nothing only so that it has a value before the request is sent.
            Dim oResponse As HttpWebResponse = Nothing
            ' The show title is appended to the query as is. The same request is repeated in
            ' GetTitle.
            oRequest = WebRequest.Create(TVMazeApi + "/singlesearch/shows?q=" + TVMazeTitle)
            ' GetResponse is where the request is actually sent. It throws a WebException on a
            ' non-success status, for example when the search finds no show, and that exception
            ' lands in the Catch below.
            oResponse = oRequest.GetResponse()
            Dim sr As StreamReader = New StreamReader(oResponse.GetResponseStream())
            ' The whole body is read into one string first, because JObject.Parse needs the
            ' complete JSON text.
            Dim sReadData As String = sr.ReadToEnd()
            ' Closing the reader also closes the response stream it wraps.
            sr.Close()

            ' The show id is kept as a string because it is only ever concatenated into the
            ' episode URL.
            ReadID = CStr(JObject.Parse(sReadData)("id"))
        Catch ex As Exception
            ' Any failure is stored as the full exception text. That makes ErrMsg non-empty, so
            ' GetTitle and GetEpisodeTitle skip their requests for this file.
            ErrMsg = ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the show's name as the service spells it and stores it in ReadName, using the same
    ''' title search as GetId. It does not use ReadID; its only link to GetId is the ErrMsg check,
    ''' which means something only after GetId has run for the same title.
    ''' </summary>
    Public Sub GetTitle()

        ' A non-empty ErrMsg from GetId skips the name lookup. Because VB compares a Nothing
        ' string as equal to "", an unset ErrMsg also counts as no error.
        If ErrMsg <> "" Then
            ' Returning here leaves ReadName holding whatever an earlier call stored, so a caller
            ' must check ErrMsg before using it.
            Return
        End If

        ' Unlike GetId this has no Try, so a network or JSON failure here propagates to the
        ' caller.
        Dim oRequest As HttpWebRequest
        Dim oResponse As HttpWebResponse = Nothing
        ' When GetId and this method run one after the other for a file, the service receives this
        ' identical URL twice.
        oRequest = WebRequest.Create(TVMazeApi + "/singlesearch/shows?q=" + TVMazeTitle)
        ' A non-success status throws a WebException here, and nothing in this method catches it.
        oResponse = oRequest.GetResponse()
        Dim sr As StreamReader = New StreamReader(oResponse.GetResponseStream())
        Dim sReadData As String = sr.ReadToEnd()
        sr.Close()

        ' Reads the canonical show name from the same response shape that GetId reads "id" from.
        ReadName = CStr(JObject.Parse(sReadData)("name"))

    End Sub

    ''' <summary>
    ''' Fetches one episode's title into TVMazeEpisodeTitle. It uses the show id in ReadID and the
    ''' two-digit numbers that GetSeason and GetEpisode set. For each file, GetSeason, GetEpisode
    ''' and GetId must therefore run before this method. Success is shown only by ErrMsg staying
    ''' empty.
    ''' </summary>
    Public Sub GetEpisodeTitle()

        ' Everything sits inside the Try, including the early returns. Any exception from building
        ' or sending the request ends in the Catch and never reaches the caller.
        Try
            ' Depends on GetId having run first for the same title. A non-empty ErrMsg from it
            ' skips this lookup. These methods only ever set ErrMsg to non-empty text and never
            ' clear it, so it must be reset before the next file or every later lookup is skipped.
            If ErrMsg <> "" Then
                Return
            End If

            Dim oRequest As HttpWebRequest
            Dim oResponse As HttpWebResponse = Nothing
            ' ReadID comes from GetId. Season and episode keep their leading zero here, so S03E07
            ' produces "season=03&number=07".
            oRequest = WebRequest.Create(TVMazeApi + "/shows/" + ReadID + "/episodebynumber?season=" + TVMazeSeason + "&number=" + TVMazeEpisode)

            ' The request above has only been created, not sent, so returning here makes no
            ' network call. An empty TVMazeEpisode means GetEpisode has not matched any episode
            ' marker.
            If TVMazeEpisode = "" Then
                ' The short literal "Error" is used both here and for a 404. A caller can tell
                ' these two cases from a caught exception only by this exact text.
                ErrMsg = "Error"
                Return
            End If

            ' Only here is the request sent. A 404 from the service throws a WebException, and the
            ' Catch below matches it by its message.
            oResponse = oRequest.GetResponse()
            Dim sr As StreamReader = New StreamReader(oResponse.GetResponseStream())
            Dim sReadData As String = sr.ReadToEnd()
            sr.Close()

            ' Reads the episode title only when the service answers for this exact season and
            ' number.
            TVMazeEpisodeTitle = CStr(JObject.Parse(sReadData)("name"))

        Catch ex As Exception
            ' A 404 means no such episode. Any other failure is stored as its full text, as in
            ' GetId, so the file is not named with an earlier file's episode title.
            If ex.Message = "The remote server returned an error: (404) Not Found." Then
                ' The match is on the exact message text. A 404 reported with differently worded
                ' text falls to the Else branch and stores the full exception text instead.
                ErrMsg = "Error"
                Return
            Else
                ' ex.ToString includes the exception type, message and stack trace, so ErrMsg here
                ' holds long text rather than the short "Error" marker.
                ErrMsg = ex.ToString()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Picks a year out of SearchYear by plain substring search and writes it to Year as a string.
    ''' Digits inside a longer number also count: "Show.S01E01.120148.mkv" contains "2014", so Year
    ''' becomes "2014" although no year is written in the name.
    ''' </summary>
    Public Sub GetYear()

        ' Years are tried from 2010 upward and the first substring hit wins, so
        ' "Show.2012.Remake.2024" gives "2012". A name with no year from 2010 to 2025 leaves Year
        ' unchanged. SearchYear must not be Nothing, or Contains throws.
        If (SearchYear.Contains("2010")) Then
            ' Year is only ever assigned, never cleared. When several files are processed, the
            ' caller must reset it for each file, or a name without a year keeps the previous
            ' file's year.
            Year = "2010"
        ElseIf (SearchYear.Contains("2011")) Then
            Year = "2011"
        ElseIf (SearchYear.Contains("2012")) Then
            Year = "2012"
        ElseIf (SearchYear.Contains("2013")) Then
            Year = "2013"
        ElseIf (SearchYear.Contains("2014")) Then
            Year = "2014"
        ElseIf (SearchYear.Contains("2015")) Then
            Year = "2015"
        ElseIf (SearchYear.Contains("2016")) Then
            Year = "2016"
        ElseIf (SearchYear.Contains("2017")) Then
            Year = "2017"
        ElseIf (SearchYear.Contains("2018")) Then
            Year = "2018"
        ElseIf (SearchYear.Contains("2019")) Then
            Year = "2019"
        ElseIf (SearchYear.Contains("2020")) Then
            Year = "2020"
        ElseIf (SearchYear.Contains("2021")) Then
            Year = "2021"
        ElseIf (SearchYear.Contains("2022")) Then
            Year = "2022"
        ElseIf (SearchYear.Contains("2023")) Then
            Year = "2023"
        ElseIf (SearchYear.Contains("2024")) Then
            Year = "2024"
        ElseIf (SearchYear.Contains("2025")) Then
            ' 2025 is the last year tested. A name holding only a later year, such as 2026, sets
            ' nothing.
            Year = "2025"
        End If

    End Sub

    ''' <summary>
    ''' Derives three forms of the season from SearchSeason. Season keeps the file's own case and
    ''' zero padding. SeasonWithoutZero drops the leading zero for seasons 1 to 9. TVMazeSeason is
    ''' the bare two-digit number that goes into GetEpisodeTitle's URL.
    ''' </summary>
    Public Sub GetSeason()

        ' Contains is case-sensitive, so each season has one upper-case test and one lower-case
        ' test. The tests run from S01 upward and the first hit wins. For example,
        ' "Show.S03E07.mkv" sets Season "S03", SeasonWithoutZero "S3" and TVMazeSeason "03". A
        ' name with no two-digit marker from 01 to 40 leaves all three fields unchanged.
        ' SearchSeason must not be Nothing, or Contains throws.
        If (SearchSeason.Contains("S01")) Then
            ' Any substring matches, not only a season marker in its usual place, so letters
            ' elsewhere in the name can win. "Series01.S03E04" contains lowercase "s01", which is
            ' tested before "S03". The result is Season "s01" and TVMazeSeason "01".
            Season = "S01"
            SeasonWithoutZero = "S1"
            ' Both cases of a season give the same TVMazeSeason, so the request URL does not
            ' depend on whether the file used "S" or "s".
            TVMazeSeason = "01"
        ElseIf (SearchSeason.Contains("s01")) Then
            Season = "s01"
            SeasonWithoutZero = "s1"
            TVMazeSeason = "01"
        ElseIf (SearchSeason.Contains("S02")) Then
            Season = "S02"
            SeasonWithoutZero = "S2"
            TVMazeSeason = "02"
        ElseIf (SearchSeason.Contains("s02")) Then
            Season = "s02"
            SeasonWithoutZero = "s2"
            TVMazeSeason = "02"
        ElseIf (SearchSeason.Contains("S03")) Then
            Season = "S03"
            SeasonWithoutZero = "S3"
            TVMazeSeason = "03"
        ElseIf (SearchSeason.Contains("s03")) Then
            Season = "s03"
            SeasonWithoutZero = "s3"
            TVMazeSeason = "03"
        ElseIf (SearchSeason.Contains("S04")) Then
            Season = "S04"
            SeasonWithoutZero = "S4"
            TVMazeSeason = "04"
        ElseIf (SearchSeason.Contains("s04")) Then
            Season = "s04"
            SeasonWithoutZero = "s4"
            TVMazeSeason = "04"
        ElseIf (SearchSeason.Contains("S05")) Then
            Season = "S05"
            SeasonWithoutZero = "S5"
            TVMazeSeason = "05"
        ElseIf (SearchSeason.Contains("s05")) Then
            Season = "s05"
            SeasonWithoutZero = "s5"
            TVMazeSeason = "05"
        ElseIf (SearchSeason.Contains("S06")) Then
            Season = "S06"
            SeasonWithoutZero = "S6"
            TVMazeSeason = "06"
        ElseIf (SearchSeason.Contains("s06")) Then
            Season = "s06"
            SeasonWithoutZero = "s6"
            TVMazeSeason = "06"
        ElseIf (SearchSeason.Contains("S07")) Then
            Season = "S07"
            SeasonWithoutZero = "S7"
            TVMazeSeason = "07"
        ElseIf (SearchSeason.Contains("s07")) Then
            Season = "s07"
            SeasonWithoutZero = "s7"
            TVMazeSeason = "07"
        ElseIf (SearchSeason.Contains("S08")) Then
            Season = "S08"
            SeasonWithoutZero = "S8"
            TVMazeSeason = "08"
        ElseIf (SearchSeason.Contains("s08")) Then
            Season = "s08"
            SeasonWithoutZero = "s8"
            TVMazeSeason = "08"
        ElseIf (SearchSeason.Contains("S09")) Then
            Season = "S09"
            SeasonWithoutZero = "S9"
            TVMazeSeason = "09"
        ElseIf (SearchSeason.Contains("s09")) Then
            Season = "s09"
            SeasonWithoutZero = "s9"
            TVMazeSeason = "09"
        ElseIf (SearchSeason.Contains("S10")) Then
            ' From this branch on, SeasonWithoutZero is not assigned inside the chain. The Val
            ' test after the chain copies Season into it, so "S12" gives SeasonWithoutZero "S12"
            ' and "s12" gives "s12".
            Season = "S10"
            TVMazeSeason = "10"
        ElseIf (SearchSeason.Contains("s10")) Then
            Season = "s10"
            TVMazeSeason = "10"
        ElseIf (SearchSeason.Contains("S11")) Then
            Season = "S11"
            TVMazeSeason = "11"
        ElseIf (SearchSeason.Contains("s11")) Then
            Season = "s11"
            TVMazeSeason = "11"
        ElseIf (SearchSeason.Contains("S12")) Then
            ' Three-digit markers are cut to their first two digits. "Show.S123E01" matches none
            ' of the earlier tests but contains "S12", so Season becomes "S12" and TVMazeSeason
            ' "12".
            Season = "S12"
            TVMazeSeason = "12"
        ElseIf (SearchSeason.Contains("s12")) Then
            Season = "s12"
            TVMazeSeason = "12"
        ElseIf (SearchSeason.Contains("S13")) Then
            Season = "S13"
            TVMazeSeason = "13"
        ElseIf (SearchSeason.Contains("s13")) Then
            Season = "s13"
            TVMazeSeason = "13"
        ElseIf (SearchSeason.Contains("S14")) Then
            Season = "S14"
            TVMazeSeason = "14"
        ElseIf (SearchSeason.Contains("s14")) Then
            Season = "s14"
            TVMazeSeason = "14"
        ElseIf (SearchSeason.Contains("S15")) Then
            Season = "S15"
            TVMazeSeason = "15"
        ElseIf (SearchSeason.Contains("s15")) Then
            Season = "s15"
            TVMazeSeason = "15"
        ElseIf (SearchSeason.Contains("S16")) Then
            Season = "S16"
            TVMazeSeason = "16"
        ElseIf (SearchSeason.Contains("s16")) Then
            Season = "s16"
            TVMazeSeason = "16"
        ElseIf (SearchSeason.Contains("S17")) Then
            Season = "S17"
            TVMazeSeason = "17"
        ElseIf (SearchSeason.Contains("s17")) Then
            Season = "s17"
            TVMazeSeason = "17"
        ElseIf (SearchSeason.Contains("S18")) Then
            Season = "S18"
            TVMazeSeason = "18"
        ElseIf (SearchSeason.Contains("s18")) Then
            Season = "s18"
            TVMazeSeason = "18"
        ElseIf (SearchSeason.Contains("S19")) Then
            Season = "S19"
            TVMazeSeason = "19"
        ElseIf (SearchSeason.Contains("s19")) Then
            Season = "s19"
            TVMazeSeason = "19"
        ElseIf (SearchSeason.Contains("S20")) Then
            Season = "S20"
            TVMazeSeason = "20"
        ElseIf (SearchSeason.Contains("s20")) Then
            Season = "s20"
            TVMazeSeason = "20"
        ElseIf (SearchSeason.Contains("S21")) Then
            Season = "S21"
            TVMazeSeason = "21"
        ElseIf (SearchSeason.Contains("s21")) Then
            Season = "s21"
            TVMazeSeason = "21"
        ElseIf (SearchSeason.Contains("S22")) Then
            Season = "S22"
            TVMazeSeason = "22"
        ElseIf (SearchSeason.Contains("s22")) Then
            Season = "s22"
            TVMazeSeason = "22"
        ElseIf (SearchSeason.Contains("S23")) Then
            Season = "S23"
            TVMazeSeason = "23"
        ElseIf (SearchSeason.Contains("s23")) Then
            Season = "s23"
            TVMazeSeason = "23"
        ElseIf (SearchSeason.Contains("S24")) Then
            Season = "S24"
            TVMazeSeason = "24"
        ElseIf (SearchSeason.Contains("s24")) Then
            Season = "s24"
            TVMazeSeason = "24"
        ElseIf (SearchSeason.Contains("S25")) Then
            Season = "S25"
            TVMazeSeason = "25"
        ElseIf (SearchSeason.Contains("s25")) Then
            Season = "s25"
            TVMazeSeason = "25"
        ElseIf (SearchSeason.Contains("S26")) Then
            Season = "S26"
            TVMazeSeason = "26"
        ElseIf (SearchSeason.Contains("s26")) Then
            Season = "s26"
            TVMazeSeason = "26"
        ElseIf (SearchSeason.Contains("S27")) Then
            Season = "S27"
            TVMazeSeason = "27"
        ElseIf (SearchSeason.Contains("s27")) Then
            Season = "s27"
            TVMazeSeason = "27"
        ElseIf (SearchSeason.Contains("S28")) Then
            Season = "S28"
            TVMazeSeason = "28"
        ElseIf (SearchSeason.Contains("s28")) Then
            Season = "s28"
            TVMazeSeason = "28"
        ElseIf (SearchSeason.Contains("S29")) Then
            Season = "S29"
            TVMazeSeason = "29"
        ElseIf (SearchSeason.Contains("s29")) Then
            Season = "s29"
            TVMazeSeason = "29"
        ElseIf (SearchSeason.Contains("S30")) Then
            Season = "S30"
            TVMazeSeason = "30"
        ElseIf (SearchSeason.Contains("s30")) Then
            Season = "s30"
            TVMazeSeason = "30"
        ElseIf (SearchSeason.Contains("S31")) Then
            Season = "S31"
            TVMazeSeason = "31"
        ElseIf (SearchSeason.Contains("s31")) Then
            Season = "s31"
            TVMazeSeason = "31"
        ElseIf (SearchSeason.Contains("S32")) Then
            Season = "S32"
            TVMazeSeason = "32"
        ElseIf (SearchSeason.Contains("s32")) Then
            Season = "s32"
            TVMazeSeason = "32"
        ElseIf (SearchSeason.Contains("S33")) Then
            Season = "S33"
            TVMazeSeason = "33"
        ElseIf (SearchSeason.Contains("s33")) Then
            Season = "s33"
            TVMazeSeason = "33"
        ElseIf (SearchSeason.Contains("S34")) Then
            Season = "S34"
            TVMazeSeason = "34"
        ElseIf (SearchSeason.Contains("s34")) Then
            Season = "s34"
            TVMazeSeason = "34"
        ElseIf (SearchSeason.Contains("S35")) Then
            Season = "S35"
            TVMazeSeason = "35"
        ElseIf (SearchSeason.Contains("s35")) Then
            Season = "s35"
            TVMazeSeason = "35"
        ElseIf (SearchSeason.Contains("S36")) Then
            Season = "S36"
            TVMazeSeason = "36"
        ElseIf (SearchSeason.Contains("s36")) Then
            Season = "s36"
            TVMazeSeason = "36"
        ElseIf (SearchSeason.Contains("S37")) Then
            Season = "S37"
            TVMazeSeason = "37"
        ElseIf (SearchSeason.Contains("s37")) Then
            Season = "s37"
            TVMazeSeason = "37"
        ElseIf (SearchSeason.Contains("S38")) Then
            Season = "S38"
            TVMazeSeason = "38"
        ElseIf (SearchSeason.Contains("s38")) Then
            Season = "s38"
            TVMazeSeason = "38"
        ElseIf (SearchSeason.Contains("S39")) Then
            Season = "S39"
            TVMazeSeason = "39"
        ElseIf (SearchSeason.Contains("s39")) Then
            Season = "s39"
            TVMazeSeason = "39"
        ElseIf (SearchSeason.Contains("S40")) Then
            ' S40 and s40 are the highest seasons tested. A name marked S41 or higher sets nothing
            ' unless some other substring matches.
            Season = "S40"
            TVMazeSeason = "40"
        ElseIf (SearchSeason.Contains("s40")) Then
            ' With no match, all three fields keep their earlier values, and the Val test after
            ' the chain works on that earlier TVMazeSeason.
            Season = "s40"
            TVMazeSeason = "40"
        End If
        ' From season 10 upward there is no leading zero to drop.
        If Val(TVMazeSeason) >= 10 Then SeasonWithoutZero = Season

    End Sub

    ''' <summary>
    ''' Derives the episode number into Episode, EpisodeWithoutZero and TVMazeEpisode, using the
    ''' same rules as GetSeason. TVMazeEpisode is the value that GetEpisodeTitle puts in its URL and
    ''' checks for emptiness.
    ''' </summary>
    Public Sub GetEpisode()

        ' The tests follow the same case-sensitive, ascending, first-hit rule as GetSeason. For
        ' example, "Show.S03E07.mkv" sets Episode "E07", EpisodeWithoutZero "E7" and TVMazeEpisode
        ' "07". With no E01 to E40 marker, nothing is set, and GetEpisodeTitle then treats an
        ' empty TVMazeEpisode as an error.
        If (SearchEpisode.Contains("E01")) Then
            ' Letters from the title can match too. "Game01.S02E05" contains lowercase "e01",
            ' which is tested before "E05". Episode becomes "e01", and the lookup asks for episode
            ' 01.
            Episode = "E01"
            EpisodeWithoutZero = "E1"
            TVMazeEpisode = "01"
        ElseIf (SearchEpisode.Contains("e01")) Then
            Episode = "e01"
            EpisodeWithoutZero = "e1"
            TVMazeEpisode = "01"
        ElseIf (SearchEpisode.Contains("E02")) Then
            ' A multi-episode name such as "Show.S01E01E02" matches "E01" first, so only the first
            ' episode number is kept.
            Episode = "E02"
            EpisodeWithoutZero = "E2"
            TVMazeEpisode = "02"
        ElseIf (SearchEpisode.Contains("e02")) Then
            Episode = "e02"
            EpisodeWithoutZero = "e2"
            TVMazeEpisode = "02"
        ElseIf (SearchEpisode.Contains("E03")) Then
            Episode = "E03"
            EpisodeWithoutZero = "E3"
            TVMazeEpisode = "03"
        ElseIf (SearchEpisode.Contains("e03")) Then
            Episode = "e03"
            EpisodeWithoutZero = "e3"
            TVMazeEpisode = "03"
        ElseIf (SearchEpisode.Contains("E04")) Then
            Episode = "E04"
            EpisodeWithoutZero = "E4"
            TVMazeEpisode = "04"
        ElseIf (SearchEpisode.Contains("e04")) Then
            Episode = "e04"
            EpisodeWithoutZero = "e4"
            TVMazeEpisode = "04"
        ElseIf (SearchEpisode.Contains("E05")) Then
            Episode = "E05"
            EpisodeWithoutZero = "E5"
            TVMazeEpisode = "05"
        ElseIf (SearchEpisode.Contains("e05")) Then
            Episode = "e05"
            EpisodeWithoutZero = "e5"
            TVMazeEpisode = "05"
        ElseIf (SearchEpisode.Contains("E06")) Then
            Episode = "E06"
            EpisodeWithoutZero = "E6"
            TVMazeEpisode = "06"
        ElseIf (SearchEpisode.Contains("e06")) Then
            Episode = "e06"
            EpisodeWithoutZero = "e6"
            TVMazeEpisode = "06"
        ElseIf (SearchEpisode.Contains("E07")) Then
            Episode = "E07"
            EpisodeWithoutZero = "E7"
            TVMazeEpisode = "07"
        ElseIf (SearchEpisode.Contains("e07")) Then
            Episode = "e07"
            EpisodeWithoutZero = "e7"
            TVMazeEpisode = "07"
        ElseIf (SearchEpisode.Contains("E08")) Then
            Episode = "E08"
            EpisodeWithoutZero = "E8"
            TVMazeEpisode = "08"
        ElseIf (SearchEpisode.Contains("e08")) Then
            Episode = "e08"
            EpisodeWithoutZero = "e8"
            TVMazeEpisode = "08"
        ElseIf (SearchEpisode.Contains("E09")) Then
            Episode = "E09"
            EpisodeWithoutZero = "E9"
            TVMazeEpisode = "09"
        ElseIf (SearchEpisode.Contains("e09")) Then
            Episode = "e09"
            EpisodeWithoutZero = "e9"
            TVMazeEpisode = "09"
        ElseIf (SearchEpisode.Contains("E10")) Then
            ' From this branch on, EpisodeWithoutZero is not assigned inside the chain. The Val
            ' test after the chain copies Episode into it, so "E15" gives EpisodeWithoutZero
            ' "E15".
            Episode = "E10"
            TVMazeEpisode = "10"
        ElseIf (SearchEpisode.Contains("e10")) Then
            Episode = "e10"
            TVMazeEpisode = "10"
        ElseIf (SearchEpisode.Contains("E11")) Then
            Episode = "E11"
            TVMazeEpisode = "11"
        ElseIf (SearchEpisode.Contains("e11")) Then
            Episode = "e11"
            TVMazeEpisode = "11"
        ElseIf (SearchEpisode.Contains("E12")) Then
            Episode = "E12"
            TVMazeEpisode = "12"
        ElseIf (SearchEpisode.Contains("e12")) Then
            Episode = "e12"
            TVMazeEpisode = "12"
        ElseIf (SearchEpisode.Contains("E13")) Then
            Episode = "E13"
            TVMazeEpisode = "13"
        ElseIf (SearchEpisode.Contains("e13")) Then
            Episode = "e13"
            TVMazeEpisode = "13"
        ElseIf (SearchEpisode.Contains("E14")) Then
            Episode = "E14"
            TVMazeEpisode = "14"
        ElseIf (SearchEpisode.Contains("e14")) Then
            Episode = "e14"
            TVMazeEpisode = "14"
        ElseIf (SearchEpisode.Contains("E15")) Then
            Episode = "E15"
            TVMazeEpisode = "15"
        ElseIf (SearchEpisode.Contains("e15")) Then
            Episode = "e15"
            TVMazeEpisode = "15"
        ElseIf (SearchEpisode.Contains("E16")) Then
            Episode = "E16"
            TVMazeEpisode = "16"
        ElseIf (SearchEpisode.Contains("e16")) Then
            Episode = "e16"
            TVMazeEpisode = "16"
        ElseIf (SearchEpisode.Contains("E17")) Then
            Episode = "E17"
            TVMazeEpisode = "17"
        ElseIf (SearchEpisode.Contains("e17")) Then
            Episode = "e17"
            TVMazeEpisode = "17"
        ElseIf (SearchEpisode.Contains("E18")) Then
            Episode = "E18"
            TVMazeEpisode = "18"
        ElseIf (SearchEpisode.Contains("e18")) Then
            Episode = "e18"
            TVMazeEpisode = "18"
        ElseIf (SearchEpisode.Contains("E19")) Then
            Episode = "E19"
            TVMazeEpisode = "19"
        ElseIf (SearchEpisode.Contains("e19")) Then
            Episode = "e19"
            TVMazeEpisode = "19"
        ElseIf (SearchEpisode.Contains("E20")) Then
            Episode = "E20"
            TVMazeEpisode = "20"
        ElseIf (SearchEpisode.Contains("e20")) Then
            Episode = "e20"
            TVMazeEpisode = "20"
        ElseIf (SearchEpisode.Contains("E21")) Then
            Episode = "E21"
            TVMazeEpisode = "21"
        ElseIf (SearchEpisode.Contains("e21")) Then
            Episode = "e21"
            TVMazeEpisode = "21"
        ElseIf (SearchEpisode.Contains("E22")) Then
            Episode = "E22"
            TVMazeEpisode = "22"
        ElseIf (SearchEpisode.Contains("e22")) Then
            Episode = "e22"
            TVMazeEpisode = "22"
        ElseIf (SearchEpisode.Contains("E23")) Then
            Episode = "E23"
            TVMazeEpisode = "23"
        ElseIf (SearchEpisode.Contains("e23")) Then
            Episode = "e23"
            TVMazeEpisode = "23"
        ElseIf (SearchEpisode.Contains("E24")) Then
            Episode = "E24"
            TVMazeEpisode = "24"
        ElseIf (SearchEpisode.Contains("e24")) Then
            Episode = "e24"
            TVMazeEpisode = "24"
        ElseIf (SearchEpisode.Contains("E25")) Then
            Episode = "E25"
            TVMazeEpisode = "25"
        ElseIf (SearchEpisode.Contains("e25")) Then
            Episode = "e25"
            TVMazeEpisode = "25"
        ElseIf (SearchEpisode.Contains("E26")) Then
            Episode = "E26"
            TVMazeEpisode = "26"
        ElseIf (SearchEpisode.Contains("e26")) Then
            Episode = "e26"
            TVMazeEpisode = "26"
        ElseIf (SearchEpisode.Contains("E27")) Then
            Episode = "E27"
            TVMazeEpisode = "27"
        ElseIf (SearchEpisode.Contains("e27")) Then
            Episode = "e27"
            TVMazeEpisode = "27"
        ElseIf (SearchEpisode.Contains("E28")) Then
            Episode = "E28"
            TVMazeEpisode = "28"
        ElseIf (SearchEpisode.Contains("e28")) Then
            Episode = "e28"
            TVMazeEpisode = "28"
        ElseIf (SearchEpisode.Contains("E29")) Then
            Episode = "E29"
            TVMazeEpisode = "29"
        ElseIf (SearchEpisode.Contains("e29")) Then
            Episode = "e29"
            TVMazeEpisode = "29"
        ElseIf (SearchEpisode.Contains("E30")) Then
            Episode = "E30"
            TVMazeEpisode = "30"
        ElseIf (SearchEpisode.Contains("e30")) Then
            Episode = "e30"
            TVMazeEpisode = "30"
        ElseIf (SearchEpisode.Contains("E31")) Then
            Episode = "E31"
            TVMazeEpisode = "31"
        ElseIf (SearchEpisode.Contains("e31")) Then
            Episode = "e31"
            TVMazeEpisode = "31"
        ElseIf (SearchEpisode.Contains("E32")) Then
            Episode = "E32"
            TVMazeEpisode = "32"
        ElseIf (SearchEpisode.Contains("e32")) Then
            Episode = "e32"
            TVMazeEpisode = "32"
        ElseIf (SearchEpisode.Contains("E33")) Then
            Episode = "E33"
            TVMazeEpisode = "33"
        ElseIf (SearchEpisode.Contains("e33")) Then
            Episode = "e33"
            TVMazeEpisode = "33"
        ElseIf (SearchEpisode.Contains("E34")) Then
            Episode = "E34"
            TVMazeEpisode = "34"
        ElseIf (SearchEpisode.Contains("e34")) Then
            Episode = "e34"
            TVMazeEpisode = "34"
        ElseIf (SearchEpisode.Contains("E35")) Then
            Episode = "E35"
            TVMazeEpisode = "35"
        ElseIf (SearchEpisode.Contains("e35")) Then
            Episode = "e35"
            TVMazeEpisode = "35"
        ElseIf (SearchEpisode.Contains("E36")) Then
            Episode = "E36"
            TVMazeEpisode = "36"
        ElseIf (SearchEpisode.Contains("e36")) Then
            Episode = "e36"
            TVMazeEpisode = "36"
        ElseIf (SearchEpisode.Contains("E37")) Then
            Episode = "E37"
            TVMazeEpisode = "37"
        ElseIf (SearchEpisode.Contains("e37")) Then
            Episode = "e37"
            TVMazeEpisode = "37"
        ElseIf (SearchEpisode.Contains("E38")) Then
            Episode = "E38"
            TVMazeEpisode = "38"
        ElseIf (SearchEpisode.Contains("e38")) Then
            Episode = "e38"
            TVMazeEpisode = "38"
        ElseIf (SearchEpisode.Contains("E39")) Then
            Episode = "E39"
            TVMazeEpisode = "39"
        ElseIf (SearchEpisode.Contains("e39")) Then
            Episode = "e39"
            TVMazeEpisode = "39"
        ElseIf (SearchEpisode.Contains("E40")) Then
            ' E40 and e40 are the highest episodes tested. With no match, TVMazeEpisode keeps its
            ' earlier value. GetEpisodeTitle treats only an empty value as an error, so after an
            ' earlier match the lookup runs with that earlier number.
            Episode = "E40"
            TVMazeEpisode = "40"
        ElseIf (SearchEpisode.Contains("e40")) Then
            Episode = "e40"
            TVMazeEpisode = "40"
        End If
        ' From episode 10 upward there is no leading zero to drop.
        If Val(TVMazeEpisode) >= 10 Then EpisodeWithoutZero = Episode

    End Sub

End Class
