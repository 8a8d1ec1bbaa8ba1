' Helpers for a form with a file list and a move list: they format file sizes, test names for
' punctuation, probe for an internet connection, build the columns of both list views and set
' their widths and the window size. ListCol and MoveListCol create the columns, and ColSize and
' MoveListColSize then change those columns by index, so the width methods only work after the
' matching column method has run. The ShowSRTFiles and ShowFilePath flags control the whole
' layout. They decide which columns exist, which column holds the status, and how wide the window
' and lists become, so all the layout methods must see the same flag values.
Imports System.ComponentModel
Imports System.Io
Imports System.Net
Imports System.Threading
Imports DotNetUpdater

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Dim appPath As String = Application.StartupPath
    Dim exePath As String = Application.ExecutablePath
    Dim Updater As New DotNetUpdater.updater
    Dim IniUpdater As New DotNetUpdater.updater
    Dim ShowListArr As New ArrayList
    Dim OnlyOneSRTArr As New ArrayList
    ''' <summary>
    ''' Scratch value written by each GetFileSize call. It holds the size scaled to the chosen unit,
    ''' is overwritten on the next call and is not read anywhere else in this form.
    ''' </summary>
    Dim DoubleBytes As Double
    Dim AddEpi As String
    Dim AddTxT As String
    Dim ColEpisodeNr As String
    Dim ColExt As String
    Dim ColFileName As String
    Dim ColNewFileName As String
    Dim ColPath As String
    Dim ColShowTitle As String
    Dim ColSubLang As String
    Dim ErrMsg As String
    Dim Episode As String
    Dim EpisodeWithoutZero As String
    Dim FileExt As String
    Dim FileToMove As String
    Dim FilePath As String
    Dim FName As String
    Dim FileToDelete As String
    Dim MoveFrom As String
    Dim MoveTo As String
    Dim OnOff As String
    Dim ReadID As String
    Dim ReadName As String
    Dim SearchEpisode As String
    Dim SearchSeason As String
    Dim SearchYear As String
    Dim Season As String
    Dim SeasonWithoutZero As String
    Dim Seperator As String
    Dim SplitBySE As String
    Dim SplitFile() As String
    Dim SplitSUB As String
    Dim TVMazeEpisode As String
    Dim TVMazeEpisodeTitle As String
    Dim TVMazeSeason As String
    Dim TVMazeTitle As String
    Dim TVTitle As String
    Dim Year As String
    Dim AutoListIndex As Integer
    Dim AutoPathIndex As Integer
    Dim Count As Integer
    Dim CountAVI As Integer
    Dim CountMKV As Integer
    Dim CountMP4 As Integer
    Dim CountSRT As Integer
    Dim CountName As Integer
    Dim DropFileCount As Integer
    Dim DropFileCountBuff As Integer
    Dim GetTitleIndex As Integer
    Dim FileListIndex As Integer
    Dim i As Integer
    Dim OpenFilesCount As Integer
    Dim OpenFolderCount As Integer
    Dim PercentComplete As Integer

    ''' <summary>
    ''' Colors are Public so that code outside this form can read or set the theme and text colors.
    ''' </summary>
    Public ErrorCodeColor As Color
    Public NormalTxTColor As Color
    Public SuccessfulColor As Color

    Public BtnBackColor As Color
    Public BtnForeColor As Color
    Public ChkBoxBackColor As Color
    Public ChkBoxForeColor As Color
    Public ChkListBoxBackColor As Color
    Public ChkListBoxForeColor As Color
    Public ComboBoxBackColor As Color
    Public ComboBoxForeColor As Color
    Public EditBackColor As Color
    Public EditForeColor As Color
    Public FormBackColor As Color
    Public LabelColor As Color
    Public LinkColor As Color
    Public LinkActivationColor As Color
    Public ListViewBackColor As Color
    Public ListViewForeColor As Color
    Public MenuBackColor As Color
    Public MenuForeColor As Color
    Public PanelColor As Color
    Public RichTxTBackColor As Color
    Public RichTxTForeColor As Color

    Public Theme As String
    Public SystemVersion As String

    Private EpisodeToken As String
    Private EpisodeTitleToken As String
    Private FileSplit As String
    Private MoveListSource As String
    Private OpenFilesPath As String
    Private OpenFolderPath As String
    Private RightClickMenuTxT As String
    Private SearchTxt As String
    Private SeasonToken As String
    Private SystemLanguage As String
    Private TvTitleToken As String
    Private TVMazeApi As String

    Public LanguageIndex As Integer
    Public ThemeIndex As Integer

    Public ActivateAutoRename As Boolean
    Private ActivateAutoMove As Boolean
    Private AllReadyInList As Boolean
    Private DelDir As Boolean
    Private DontShowTxtColor As Boolean
    Private ErrorCheck As Boolean
    Private InAutoMoveList As Boolean
    Private OfflineCheck As Boolean
    Private ScanSubDir As Boolean
    Private ShowFilePath As Boolean
    Private ShowSRTFiles As Boolean
    Private ShowZero As Boolean

    Private MoveListItem As New ListViewItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns "" for an empty path or a file that does not exist. Otherwise it picks a unit from
    ''' binary thresholds (powers of 1024) and divides the byte count by that unit. For example,
    ''' 1,572,864 bytes falls in the MB range, and 1572864 / 1048576 = 1.5, so the result is "1.50
    ''' MB". FormatNumber uses the current culture's digit grouping and decimal separator.
    ''' </summary>
    Public Function GetFileSize(ByVal TheFile As String) As String

        If TheFile.Length = 0 Then Return ""
        If Not IO.File.Exists(TheFile) Then Return ""

        ' The file length is read before the Try, so a failure while reading file info is not
        ' caught by the Catch below.
        Dim TheSize As ULong = CULng(My.Computer.FileSystem.GetFileInfo(TheFile).Length)
        Dim Result As String = ""

        Try
            Select Case TheSize
                ' The ranges run from largest to smallest, and their bounds meet with no gap, so
                ' every size gets exactly one unit; 1024 bytes is already "1.00 KB".
                Case Is >= 1099511627776UL
                    DoubleBytes = TheSize / 1099511627776UL
                    GetFileSize = FormatNumber(DoubleBytes, 2) & " TB"

                Case 1073741824UL To 1099511627775UL
                    DoubleBytes = TheSize / 1073741824UL
                    GetFileSize = FormatNumber(DoubleBytes, 2) & " GB"

                Case 1048576UL To 1073741823UL
                    DoubleBytes = TheSize / 1048576UL
                    GetFileSize = FormatNumber(DoubleBytes, 2) & " MB"

                Case 1024UL To 1048575UL
                    DoubleBytes = TheSize / 1024UL
                    GetFileSize = FormatNumber(DoubleBytes, 2) & " KB"

                ' Sizes under 1 KB are not scaled but still get two decimals, for example "512.00
                ' bytes".
                Case 0UL To 1023UL
                    DoubleBytes = TheSize
                    GetFileSize = FormatNumber(DoubleBytes, 2) & " bytes"

                Case Else
                    GetFileSize = ""

            End Select

        Catch

            GetFileSize = ""

        End Try

    End Function

    ''' <summary>
    ''' True as soon as the name contains any one character from the set. "Show.S01" returns True
    ''' because of the dot. The doubled quote inside the literal puts a single double-quote
    ''' character in the set, and the hyphen is an ordinary character here, not a range.
    ''' </summary>
    Public Function ContainsSpecialChars(ByVal NonChars As String) As Boolean
        Return NonChars.IndexOfAny("[~`!@#$%^&*()-+=|{}:;.,<>/?""]".ToCharArray) <> -1
    End Function

    ''' <summary>
    ''' Counts as online if an HTTP response stream to a public site can be opened. Any exception,
    ''' such as a DNS failure, timeout or HTTP error, gives False. The call blocks its thread until
    ''' a response arrives or the request fails, and both the client and the stream are disposed by
    ''' the Using blocks.
    ''' </summary>
    Public Shared Function CheckForInternetConnection() As Boolean

        Try
            Using client = New WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Columns.Add appends to the existing columns without clearing them, so a second call adds a
    ''' duplicate set. With ShowSRTFiles the list has six columns and status is at index 5; without
    ''' it there are five and status is at index 4.
    ''' </summary>
    Public Sub ListCol()

        FileList.View = View.Details

        If ShowSRTFiles Then
            FileList.Columns.Add(ProgramLanguage.FilListFileNameCol, 100, HorizontalAlignment.Left)
            FileList.Columns.Add(ProgramLanguage.FilListExtCol, 42, HorizontalAlignment.Center)
            If ShowFilePath Then
                FileList.Columns.Add(ProgramLanguage.FilListFilePathCol, 100, HorizontalAlignment.Left)
            Else
                ' The path column is still created, with width 0, when paths are hidden. This
                ' keeps the name, extension and new-name columns at the same indexes in both
                ' modes.
                FileList.Columns.Add(ProgramLanguage.FilListFilePathCol, 0, HorizontalAlignment.Left)
            End If
            FileList.Columns.Add(ProgramLanguage.FilListNewFileNameCol, 100, HorizontalAlignment.Left)
            FileList.Columns.Add(ProgramLanguage.FilListSRTLangCol, 70, HorizontalAlignment.Center)
            FileList.Columns.Add(ProgramLanguage.FilListStatusCol, 50, HorizontalAlignment.Left)
        Else
            FileList.Columns.Add(ProgramLanguage.FilListFileNameCol, 100, HorizontalAlignment.Left)
            FileList.Columns.Add(ProgramLanguage.FilListExtCol, 42, HorizontalAlignment.Center)
            If ShowFilePath Then
                FileList.Columns.Add(ProgramLanguage.FilListFilePathCol, 100, HorizontalAlignment.Left)
            Else
                FileList.Columns.Add(ProgramLanguage.FilListFilePathCol, 0, HorizontalAlignment.Left)
            End If
            FileList.Columns.Add(ProgramLanguage.FilListNewFileNameCol, 100, HorizontalAlignment.Left)
            FileList.Columns.Add(ProgramLanguage.FilListStatusCol, 50, HorizontalAlignment.Left)
        End If

    End Sub

    ''' <summary>
    ''' Five fixed columns in the order show, file, source folder, target folder and status;
    ''' MoveListColSize relies on these indexes.
    ''' </summary>
    Public Sub MoveListCol()

        MoveList.View = View.Details
        MoveList.Columns.Add(ProgramLanguage.MoveListTvShowCol, 90, HorizontalAlignment.Left)
        MoveList.Columns.Add(ProgramLanguage.MoveListFileToMoveCol, 90, HorizontalAlignment.Left)
        MoveList.Columns.Add(ProgramLanguage.MoveListMoveFromDirCol, 95, HorizontalAlignment.Left)
        MoveList.Columns.Add(ProgramLanguage.MoveListMoveToDirCol, 90, HorizontalAlignment.Left)
        MoveList.Columns.Add(ProgramLanguage.MoveListStatusCol, 50, HorizontalAlignment.Left)

    End Sub

    ''' <summary>
    ''' The branch taken must match the one ListCol used. With ShowSRTFiles on, the method touches
    ''' index 5, which exists only in the six-column layout. AutoResizeColumns first sets every
    ''' column to its content width, so the comparisons below test content widths.
    ''' </summary>
    Public Sub ColSize()

        If ShowSRTFiles Then
            FileList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            FileList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            FileList.Columns(1).Width = 42
            If ShowFilePath Then
                ' A path column narrower than 225 px keeps its content width; wider paths are
                ' capped at 225 px.
                If FileList.Columns(2).Width < 225 Then
                    FileList.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                Else
                    FileList.Columns(2).Width = 225
                End If
            Else
                FileList.Columns(2).Width = 0
            End If
            ' The subtitle-language column ends at exactly 70 px if its content is narrower and at
            ' 134 px if wider. A content width of exactly 70 is left unchanged.
            If FileList.Columns(4).Width < 70 Then
                FileList.Columns(4).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                FileList.Columns(4).Width = 70
            ElseIf FileList.Columns(4).Width > 70 Then
                FileList.Columns(4).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                FileList.Columns(4).Width = 134
            End If
            If FileList.Columns(5).Width < 50 Then
                FileList.Columns(5).Width = 50
            End If
            ' Stops here so the five-column rules below, which treat index 4 as status, are not
            ' applied to the six-column layout.
            Exit Sub
        End If

        FileList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent) ' Reset all columns
        FileList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        FileList.Columns(1).Width = 42
        If ShowFilePath Then
            If FileList.Columns(2).Width < 225 Then
                FileList.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            Else
                FileList.Columns(2).Width = 225
            End If
        Else
            FileList.Columns(2).Width = 0
        End If
        ' In this layout index 4 is the status column, which is kept at least 50 px wide.
        If FileList.Columns(4).Width < 50 Then
            FileList.Columns(4).Width = 50
        End If

    End Sub

    ''' <summary>
    ''' The source folder column follows its content up to 265 pixels. The target folder column is
    ''' at least 90 and at most 265 pixels, and the status column is at least 50.
    ''' </summary>
    Public Sub MoveListColSize()

        ' Reset to content widths first, so the limits below compare against what the text needs.
        ' For example, a target folder needing 300 px ends at 265, and one needing 60 px is
        ' widened to 90.
        MoveList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        MoveList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        MoveList.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        If MoveList.Columns(2).Width < 265 Then
            MoveList.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        Else
            MoveList.Columns(2).Width = 265
        End If
        If MoveList.Columns(3).Width < 90 Then
            MoveList.Columns(3).Width = 90
        ElseIf MoveList.Columns(3).Width > 265 Then
            MoveList.Columns(3).Width = 265
        ElseIf MoveList.Columns(3).Width > 90 Then
            MoveList.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
        If MoveList.Columns(4).Width < 50 Then
            MoveList.Columns(4).Width = 50
        End If

    End Sub

    ''' <summary>
    ''' SRTWidth is 70 when the language column is absent, which matches that column's 70 px minimum
    ''' in ColSize, and every width shrinks by that amount. Example: paths shown, no subtitles gives
    ''' a 1070 px form, 1054 px lists and a 553 px progress bar. Showing paths adds 222 px to the
    ''' form and lists.
    ''' </summary>
    Public Sub FormSize()

        Dim SRTWidth As Integer
        If ShowSRTFiles Then
            SRTWidth = 0
        Else
            SRTWidth = 70
        End If

        If ShowFilePath Then
            Width = 1140 - SRTWidth
            FileList.Width = 1124 - SRTWidth
            MoveList.Width = 1124 - SRTWidth
            PrgsBar.Width = 623 - SRTWidth
        Else
            Width = 918 - SRTWidth
            FileList.Width = 902 - SRTWidth
            MoveList.Width = 902 - SRTWidth
            PrgsBar.Width = 400 - SRTWidth
        End If

        ' Centering runs after the resize, so the window is centered using its new width.
        CenterToScreen()

    End Sub

End Class
