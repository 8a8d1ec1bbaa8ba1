' Handles the main window's buttons: choosing video files (and subtitle files when ShowSRTFiles is
' on) or a folder, renaming the checked rows of FileList on disk, and switching between the rename
' list and the move list. Selected files pass a name filter before being added to FileList and
' handed to CountFilExt and GetTVInfo. The rename handler reads each row's proposed name from
' column 3 and records the outcome through status text and ForeColor. Rows already in
' SuccessfulColor are skipped on later runs. The column layout differs with ShowSRTFiles, and form
' fields such as FilePath, FileExt, FName, OpenFilesCount and AddTxT carry state between these
' handlers and the calls they make.
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "All Buttons"
    'Open Files
    Private Sub BtnOpenFiles_Click(sender As Object, e As EventArgs) Handles BtnOpenFiles.Click
        ' The extension list includes .srt only when subtitle files are shown;
        ' ProgramLanguage.ValidFiles supplies the text in front of it.
        If ShowSRTFiles = True Then
            OpenFileDialog1.Filter = ProgramLanguage.ValidFiles & "*.avi;*.mp4;*.mkv;*.srt;"
        Else
            OpenFileDialog1.Filter = ProgramLanguage.ValidFiles & "*.avi;*.mp4;*.mkv;"
        End If
        OpenFileDialog1.InitialDirectory = OpenFilesPath
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            For Each file As String In OpenFileDialog1.FileNames
                ' FilePath and FileExt are form fields, overwritten for every selected file,
                ' including files that are skipped later.
                FilePath = Path.GetDirectoryName(file)
                FileExt = Path.GetExtension(file)
                ' The FileInfo is built from the name without its extension, so Name is the bare
                ' name. A duplicate must match that name in column 0 and the extension in column
                ' 1.
                Dim NewFileName As New IO.FileInfo(Path.GetFileNameWithoutExtension(file))
                For Each item In FileList.Items
                    If item.SubItems(0).Text.Equals(NewFileName.Name) Then
                        If item.SubItems(1).Text.Equals(FileExt) Then
                            ' A name and extension already in the list skips only this file.
                            GoTo NextFile
                        End If
                    End If
                Next
                ' The empty Then branch is the skip case. Any space skips the file, so the " - "
                ' and " . " checks are already covered by the " " check. For example, "Show
                ' S01E02" is skipped, while "Show.S01E02" goes on to the season check.
                If NewFileName.Name.Contains("Sample") Or NewFileName.Name.Contains("sample") Or
                    NewFileName.Name.Contains(" - ") Or NewFileName.Name.Contains(" . ") Or
                    NewFileName.Name.Contains(" ") Then
                Else
                    ' A file is accepted only if its name contains S or s followed by 0 to 4.
                    ' "Show.S01E02" passes; "Show.1x02" is dropped with no message.
                    If NewFileName.Name.Contains("S0") Or NewFileName.Name.Contains("S1") Or
                        NewFileName.Name.Contains("S2") Or NewFileName.Name.Contains("S3") Or
                        NewFileName.Name.Contains("S4") Or NewFileName.Name.Contains("s0") Or
                        NewFileName.Name.Contains("s1") Or NewFileName.Name.Contains("s2") Or
                        NewFileName.Name.Contains("s3") Or NewFileName.Name.Contains("s4") Then
                        ' OpenFilesCount counts only rows added during this dialog, not the whole
                        ' list.
                        FileList.Items.Add(NewFileName.Name)
                        OpenFilesCount = OpenFilesCount + 1
                        ' A count of 1 uses the singular wording and larger counts use the plural.
                        ' AddTxT keeps the same suffix without the title prefix.
                        If OpenFilesCount < 2 Then
                            Text = "T:S:R [Tv Show Renamer] v." & SystemVersion & " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTWorkingAdding & OpenFilesCount.ToString & ProgramLanguage.AddTxTFileToList
                            AddTxT = " - " & ProgramLanguage.AddTxTWorkingAdding & OpenFilesCount.ToString & ProgramLanguage.AddTxTFileToList
                        Else
                            Text = "T:S:R [Tv Show Renamer] v." & SystemVersion & " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTWorkingAdding & OpenFilesCount.ToString & ProgramLanguage.AddTxTFilesToList
                            AddTxT = " - " & ProgramLanguage.AddTxTWorkingAdding & OpenFilesCount.ToString & ProgramLanguage.AddTxTFilesToList
                        End If
                        ' FName is set to the accepted name right before CountFilExt and GetTVInfo
                        ' run, once for each added row.
                        FName = NewFileName.Name
                        CountFilExt()
                        GetTVInfo()
                    End If
                End If
NextFile:
            Next
            ColSize()
            ' Here a count of 0 also falls into the singular branch, because the test is "< 2".
            If OpenFilesCount < 2 Then
                Text = "T:S:R [Tv Show Renamer] v." & SystemVersion & " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTDoneAdding & ": " & OpenFilesCount.ToString & ProgramLanguage.AddTxTFileToList
                AddTxT = " - " & ProgramLanguage.AddTxTDoneAdding & ": " & OpenFilesCount.ToString & ProgramLanguage.AddTxTFileToList
            Else
                Text = "T:S:R [Tv Show Renamer] v." & SystemVersion & " - [" & ProgramLanguage.FormStatus & " : " & OnOff & "] - " & ProgramLanguage.AddTxTDoneAdding & ": " & OpenFilesCount.ToString & ProgramLanguage.AddTxTFilesToList
                AddTxT = " - " & ProgramLanguage.AddTxTDoneAdding & ": " & OpenFilesCount.ToString & ProgramLanguage.AddTxTFilesToList
            End If
            ' The count is reset here so the next open starts from zero.
            OpenFilesCount = 0 'reset
            ' If every selected file was filtered out or was a duplicate, an empty list leads to
            ' ClearPrg.
            If FileList.Items.Count = 0 Then
                ClearPrg()
            End If
        End If
    End Sub
    'Open Folder
    Private Sub BtnOpenFolder_Click(sender As Object, e As EventArgs) Handles BtnOpenFolder.Click
        FolderBrowserDialog1.SelectedPath = OpenFolderPath
        ' In auto-rename mode the dialog is skipped and OpenFolder runs at once, with SelectedPath
        ' already set to OpenFolderPath. The load step is marked only when at least one row was
        ' added.
        If ActivateAutoRename = True Then
            OpenFolder()
            If FileList.Items.Count > 0 Then
                FilesLoadedFromDirChkBox.Checked = True
            End If
        Else
            If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
                OpenFolder()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renames each checked row that has a usable new name, then marks every row's result and, when
    ''' auto-move is on, queues the renamed files in MoveList.
    ''' </summary>
    Private Sub BtnRename_Click(sender As Object, e As EventArgs) Handles BtnRename.Click
        OnlyOneSRTArr.Sort()
        ' OneSrt is updated only on .srt rows, so other rows see the value left by the most recent
        ' .srt row.
        Dim OneSrt As Boolean
        OneSrt = False
        Dim FullOldFilePath As String
        Dim FullNewFilePath As String
        Dim RowIndex As Integer
        Dim OneSRTName As String
        PrgsBar.Minimum = 0
        ' An empty list exits before CountTvName is called and before the progress bar changes.
        If FileList.Items.Count = 0 Then
            Exit Sub
        End If
        CountTvName()
        For RowIndex = 0 To FileList.Items.Count - 1
            ' With subtitles shown, column 4 holds the subtitle language, column 5 holds the
            ' status, and columns 6 and 7 form the lookup key.
            If ShowSRTFiles = True Then
                If FileList.Items(RowIndex).SubItems(1).Text = ".srt" Then
                    ' The key is column 6, then column 7, then the extension. A match in
                    ' OnlyOneSRTArr makes the subtitle keep the video's new name, with no language
                    ' suffix.
                    OneSRTName = FileList.Items(RowIndex).SubItems(6).Text & FileList.Items(RowIndex).SubItems(7).Text & FileList.Items(RowIndex).SubItems(1).Text
                    If OnlyOneSRTArr.Contains(OneSRTName) Then
                        FileList.Items(RowIndex).SubItems(4).Text = ProgramLanguage.SRTAutoRename
                        OneSrt = True
                    Else
                        OneSrt = False
                    End If
                End If
                ' Rows are renamed only if they are checked, got a name from the TV lookup, have a
                ' subtitle language, and were not already renamed, as shown by SuccessfulColor.
                If FileList.Items(RowIndex).Checked = True And FileList.Items(RowIndex).SubItems(3).Text <> ProgramLanguage.GetTvInfoError And FileList.Items(RowIndex).SubItems(4).Text <> ProgramLanguage.SRTNoLang And Not FileList.Items(RowIndex).ForeColor = SuccessfulColor Then
                        ColFileName = FileList.Items(RowIndex).Text
                        ColExt = FileList.Items(RowIndex).SubItems(1).Text
                        ColPath = FileList.Items(RowIndex).SubItems(2).Text
                        ColNewFileName = FileList.Items(RowIndex).SubItems(3).Text
                        ColSubLang = FileList.Items(RowIndex).SubItems(4).Text
                        FullOldFilePath = ColPath & "\" & ColFileName & ColExt
                        If ColExt = ".srt" Then
                            If OneSrt = True Then
                                FullNewFilePath = ColPath & "\" & ColNewFileName & ColExt
                            Else
                                ' With new name "X.S01E02" and language "en", the target is
                                ' "X.S01E02-en.srt" in the same folder.
                                FullNewFilePath = ColPath & "\" & ColNewFileName & "-" & ColSubLang & ColExt
                            End If
                        Else
                            FullNewFilePath = ColPath & "\" & ColNewFileName & ColExt
                        End If
                        Rename(FullOldFilePath, FullNewFilePath)
                    ' An empty subitem is appended before the status is written into column 5.
                    FileList.Items(RowIndex).SubItems.Add("")
                    FileList.Items(RowIndex).SubItems(5).Text = ProgramLanguage.ReNamedOk
                        FileList.Items(RowIndex).ForeColor = SuccessfulColor
                        FileList.Items(RowIndex).Checked = False
                    End If
                ' Rows that are unchecked and have no TV info are colored as errors, even though
                ' nothing was renamed.
                If FileList.Items(RowIndex).Checked = False And FileList.Items(RowIndex).SubItems(3).Text = ProgramLanguage.GetTvInfoError Then
                    FileList.Items(RowIndex).ForeColor = ErrorCodeColor
                End If
                ' Single-subtitle rows were marked SRTAutoRename above; once unchecked after their
                ' rename, they get the success status.
                If OneSrt = True Then
                    If FileList.Items(RowIndex).Checked = False And FileList.Items(RowIndex).SubItems(4).Text = ProgramLanguage.SRTAutoRename Then
                        FileList.Items(RowIndex).SubItems(5).Text = ProgramLanguage.ReNamedOk
                        FileList.Items(RowIndex).Checked = False
                        FileList.Items(RowIndex).ForeColor = SuccessfulColor
                    End If
                Else
                    ' Rows that have no subtitle language stay checked because the rename
                    ' condition skipped them, so they are flagged as subtitle errors here.
                    If FileList.Items(RowIndex).Checked = True And FileList.Items(RowIndex).SubItems(4).Text = ProgramLanguage.SRTNoLang Then
                        FileList.Items(RowIndex).SubItems(5).Text = ProgramLanguage.SRTError
                        FileList.Items(RowIndex).ForeColor = ErrorCodeColor
                    End If
                End If
                ' SearchAutoMoveList is passed the column 6 text, and its result is then read from
                ' InAutoMoveList. This happens for every row, including rows that were not renamed
                ' in this run.
                If ActivateAutoMove = True Then
                    SearchAutoMoveList(FileList.Items(RowIndex).SubItems(6).Text)
                    If InAutoMoveList = True Then
                        FileToMove = FileList.Items(RowIndex).SubItems(3).Text & FileList.Items(RowIndex).SubItems(1).Text
                        MoveFrom = FileList.Items(RowIndex).SubItems(2).Text
                        ' Each existing MoveList item receives the file name, source folder,
                        ' MoveTo and a blank cell. The source folder is also added to DirToDelete
                        ' once per item.
                        For Each item As ListViewItem In MoveList.Items
                            item.SubItems.Add(FileToMove)
                            item.SubItems.Add(MoveFrom)
                            FileMoveForm.DirToDelete.Items.Add(MoveFrom)
                            item.SubItems.Add(MoveTo)
                            item.SubItems.Add("")
                        Next
                    End If
                    MoveListColSize()
                End If
                FileList.Columns.Item(5).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                ' The maximum is reset to the row count on every pass, so each row advances the
                ' bar by one step.
                PrgsBar.Maximum = FileList.Items.Count
                ' Maximum is the row count, so each row adds one step.
                PrgsBar.Increment(1)
            Else
                ' Without subtitles, column 4 is the status and column 5 is used for the auto-move
                ' lookup.
                If FileList.Items(RowIndex).Checked = True And FileList.Items(RowIndex).SubItems(3).Text <> ProgramLanguage.GetTvInfoError _
                And Not FileList.Items(RowIndex).ForeColor = SuccessfulColor Then
                    ColFileName = FileList.Items(RowIndex).Text
                    ColExt = FileList.Items(RowIndex).SubItems(1).Text
                    ColPath = FileList.Items(RowIndex).SubItems(2).Text
                    ColNewFileName = FileList.Items(RowIndex).SubItems(3).Text
                    FullOldFilePath = ColPath & "\" & ColFileName & ColExt
                    FullNewFilePath = ColPath & "\" & ColNewFileName & ColExt
                    Rename(FullOldFilePath, FullNewFilePath)
                    FileList.Items(RowIndex).SubItems(4).Text = ProgramLanguage.ReNamedOk
                    FileList.Items(RowIndex).ForeColor = SuccessfulColor
                    FileList.Items(RowIndex).Checked = False
                End If
                If FileList.Items(RowIndex).Checked = False And FileList.Items(RowIndex).SubItems(3).Text = ProgramLanguage.GetTvInfoError Then
                    FileList.Items(RowIndex).ForeColor = ErrorCodeColor
                End If
                If ActivateAutoMove = True Then
                    SearchAutoMoveList(FileList.Items(RowIndex).SubItems(5).Text)
                    If InAutoMoveList = True Then
                        FileToMove = FileList.Items(RowIndex).SubItems(3).Text & FileList.Items(RowIndex).SubItems(1).Text
                        MoveFrom = FileList.Items(RowIndex).SubItems(2).Text
                        For Each item As ListViewItem In MoveList.Items
                            item.SubItems.Add(FileToMove)
                            item.SubItems.Add(MoveFrom)
                            FileMoveForm.DirToDelete.Items.Add(MoveFrom)
                            item.SubItems.Add(MoveTo)
                            item.SubItems.Add("")
                        Next
                    End If
                    MoveListColSize()
                End If
                FileList.Columns.Item(4).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                PrgsBar.Maximum = FileList.Items.Count
                PrgsBar.Increment(1)
            End If
        Next
            ' The move-list button appears only when auto-move queued at least one item.
            If ActivateAutoMove = True And MoveList.Items.Count > 0 Then
                BtnMoveList.Visible = True
            End If
        ' Ticking this box records the rename step for the automatic run.
        If ActivateAutoRename = True Then
            FilesRenamedChkBox.Checked = True
        End If
    End Sub
    'MoveForm
    Private Sub BtnMoveList_Click(sender As Object, e As EventArgs) Handles BtnMoveList.Click
        ' The form and its lists are widened to fit the move list. The window is re-centered only
        ' when auto-move is off.
        If Width < 1140 Then
            Width = 1140
            FileList.Width = 1124
            MoveList.Width = 1124
            PrgsBar.Width = 623
            If ActivateAutoMove = True Then
            Else
                CenterToScreen()
            End If
        End If
        ' The open and rename buttons stay disabled until BtnRenameList_Click turns them back on.
        BtnOpenFiles.Enabled = False
        BtnOpenFolder.Enabled = False
        BtnRename.Enabled = False
        MoveList.Visible = True
        If ActivateAutoRename = True Then
            AutoMoveListStartetChkBox.Checked = True
        End If
        MoveListColSize()
        ' FileMoveForm is shown modally, so this handler waits until that form closes.
        FileMoveForm.ShowDialog()
    End Sub
    'MainForm
    Private Sub BtnRenameList_Click(sender As Object, e As EventArgs) Handles BtnRenameList.Click
        FormSize()
        BtnOpenFiles.Enabled = True
        BtnOpenFolder.Enabled = True
        BtnRename.Enabled = True
        MoveList.Visible = False
        BtnRenameList.Visible = False
        ' ListView.Clear removes the columns as well as the items, so MoveListCol rebuilds the
        ' columns before ClearPrg resets the rest.
        MoveList.Clear()
        MoveListCol()
        ClearPrg()
    End Sub
    'ClearPrg
    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        ClearPrg()
    End Sub
    'AutoClearList
    Private Sub BtnAutomaticRun_Click(sender As Object, e As EventArgs) Handles BtnAutomaticRun.Click
        ' All step checkboxes are cleared first, so AutomaticProgramHandling starts with no step
        ' marked as done.
        FilesLoadedFromDirChkBox.Checked = False
        FilesRenamedChkBox.Checked = False
        AutoMoveListStartetChkBox.Checked = False
        AllFilesMovedChkBox.Checked = False
        ListClearedChkBox.Checked = False
        AutomaticProgramHandling()
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose runs even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
