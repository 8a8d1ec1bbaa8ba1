' Handles the main form's file list, move list, list context menu and menu bar. Dropping files or
' folders onto FileList filters them by extension and name pattern, skips entries already listed,
' adds the rest and, for each one, sets FilePath, FileExt and FName before calling CountFilExt and
' GetTVInfo. The shared DropFileCount drives progress text in the window title and AddTxT, and is
' reset at the end of each drop. Clicks and double-clicks on rows route to SubLangForm or
' AddFileForm depending on ActivateAutoMove, ShowSRTFiles and the row's extension, status text and
' color. Delete keys remove rows, and in FileList they also lower the per-extension counters shown
' in the count labels.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region "FileList"

    ''' <summary>
    ''' Drop handler for FileList. Each dropped path is either a folder, searched recursively, or a
    ''' single file, and every candidate passes the same four steps: an extension test, a duplicate
    ''' test, a name filter and a season-marker test. Only files passing all four are added and
    ''' counted.
    ''' </summary>
    Private Sub FileList_DragDrop(sender As Object, e As DragEventArgs) Handles FileList.DragDrop

        ' Drops without file data skip the loop but still reach ColSize and the final status text
        ' below.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            Dim file As String
            Dim files() As String
            ' Each entry is a full path that may name either a folder or a file.
            files = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim Count As Integer
            ' One ListViewItem is reused for every candidate. Only its Text is read, and Items.Add
            ' receives that string rather than the item itself.
            Dim DroppedItem As New ListViewItem
            ' Count and count are the same variable, because Visual Basic identifiers are not
            ' case-sensitive.
            For count = 0 To files.Length - 1
                ' The two outer branches are identical except that this one also accepts ".srt"
                ' files.
                If ShowSRTFiles = True Then
                    If IO.Directory.Exists(files(count)) Then
                        ' GetFiles with SearchAllSubDirectories returns every file under the
                        ' folder, so filtering happens per file by extension.
                        For Each file In My.Computer.FileSystem.GetFiles(files(count), FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            ' The extension is lowercased for this test, so ".MKV" passes. FileExt
                            ' below keeps the original case.
                            If My.Computer.FileSystem.GetFileInfo(file).Extension.ToLower() = ".mkv" Or My.Computer.FileSystem.GetFileInfo(file).Extension.ToLower() = ".avi" Or My.Computer.FileSystem.GetFileInfo(file).Extension.ToLower() = ".mp4" Or My.Computer.FileSystem.GetFileInfo(file).Extension.ToLower() = ".srt" Then
                                FilePath = Path.GetDirectoryName(file)
                                DroppedItem.Text = System.IO.Path.GetFileNameWithoutExtension(file)
                                FileExt = My.Computer.FileSystem.GetFileInfo(file).Extension
                                ' Duplicate test: a row with the same name in column 0 and the
                                ' same extension in column 1 means the file is already listed.
                                ' String.Equals is ordinal and case-sensitive here.
                                For Each s As Object In FileList.Items
                                    If s.SubItems(0).Text.Equals(DroppedItem.Text) Then
                                        If s.SubItems(1).Text.Equals(FileExt) Then
                                            ' GoTo works as "continue" for the recursive folder
                                            ' loop.
                                            GoTo NextFolderFileWithSRT
                                        End If
                                    End If
                                Next

                                ' Names containing "sample" in either leading case, or any space,
                                ' are skipped. Because the plain " " test also matches " - " and "
                                ' . ", a name such as "My Show S01E01" is always rejected.
                                If DroppedItem.Text.Contains("Sample") = True Or DroppedItem.Text.Contains("sample") = True Or DroppedItem.Text.Contains(" - ") = True Or DroppedItem.Text.Contains(" . ") = True Or DroppedItem.Text.Contains(" ") = True Then
                                    GoTo NextFolderFileWithSRT
                                End If

                                ' The name must contain S0–S4 in either case. "Show.S01E02" is
                                ' added. "Show.1x02" passes the earlier tests but is dropped
                                ' silently here.
                                If DroppedItem.Text.Contains("S0") = True Or DroppedItem.Text.Contains("S1") = True Or DroppedItem.Text.Contains("S2") = True Or DroppedItem.Text.Contains("S3") = True Or DroppedItem.Text.Contains("S4") = True Or DroppedItem.Text.Contains("s0") = True Or DroppedItem.Text.Contains("s1") = True Or DroppedItem.Text.Contains("s2") = True Or DroppedItem.Text.Contains("s3") = True Or DroppedItem.Text.Contains("s4") = True Then
                                    FileList.Items.Add(DroppedItem.Text)
                                    DropFileCount = DropFileCount + 1
                                    ' Singular versus plural wording: a count of 1 uses
                                    ' AddTxTFileToList, and 2 or more uses AddTxTFilesToList.
                                    If DropFileCount < 2 Then
                                        ' The title and AddTxT are rebuilt after each accepted
                                        ' file, so the count shown grows during the drop.
                                        Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
                                        AddTxT = " - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
                                    Else
                                        Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
                                        AddTxT = " - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
                                    End If
                                    ' FName, FilePath and FileExt are set before the argument-less
                                    ' CountFilExt and GetTVInfo run. Keep this order so those
                                    ' calls see the current file's values.
                                    FName = DroppedItem.Text
                                    CountFilExt()
                                    GetTVInfo()
                                End If
                            End If
' Target for skipped files inside a folder; it continues with the next file in that folder.
NextFolderFileWithSRT:
                        Next
                    Else
                        ' Single-file path with the same extension set as the folder branch above.
                        If My.Computer.FileSystem.GetFileInfo(files(count)).Extension.ToLower() = ".mkv" Or My.Computer.FileSystem.GetFileInfo(files(count)).Extension.ToLower() = ".avi" Or My.Computer.FileSystem.GetFileInfo(files(count)).Extension.ToLower() = ".mp4" Or My.Computer.FileSystem.GetFileInfo(files(count)).Extension.ToLower() = ".srt" Then
                            FilePath = Path.GetDirectoryName(files(count))
                            DroppedItem.Text = System.IO.Path.GetFileNameWithoutExtension(files(count))
                            FileExt = My.Computer.FileSystem.GetFileInfo(files(count)).Extension
                            For Each s As Object In FileList.Items
                                If s.SubItems(0).Text.Equals(DroppedItem.Text) Then
                                    If s.SubItems(1).Text.Equals(FileExt) Then
                                        ' In the single-file case, skipping jumps straight to the
                                        ' outer Next and moves on to the next dropped path.
                                        GoTo NextDroppedPath
                                    End If
                                End If
                            Next

                            If DroppedItem.Text.Contains("Sample") = True Or DroppedItem.Text.Contains("sample") = True Or DroppedItem.Text.Contains(" - ") = True Or DroppedItem.Text.Contains(" . ") = True Or DroppedItem.Text.Contains(" ") = True Then
                                GoTo NextDroppedPath
                            End If

                            If DroppedItem.Text.Contains("S0") = True Or DroppedItem.Text.Contains("S1") = True Or DroppedItem.Text.Contains("S2") = True Or DroppedItem.Text.Contains("S3") = True Or DroppedItem.Text.Contains("S4") = True Or DroppedItem.Text.Contains("s0") = True Or DroppedItem.Text.Contains("s1") = True Or DroppedItem.Text.Contains("s2") = True Or DroppedItem.Text.Contains("s3") = True Or DroppedItem.Text.Contains("s4") = True Then
                                FileList.Items.Add(DroppedItem.Text)
                                DropFileCount = DropFileCount + 1
                                If DropFileCount < 2 Then
                                    Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
                                    AddTxT = " - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
                                Else
                                    Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
                                    AddTxT = " - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
                                End If
                                FName = DroppedItem.Text
                                CountFilExt()
                                GetTVInfo()
                            End If
                        End If
                    End If
                Else
                    ' Same logic as the ShowSRTFiles branch, but subtitle files are not accepted.
                    If IO.Directory.Exists(files(count)) Then
                        For Each file In My.Computer.FileSystem.GetFiles(files(count), FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            ' Only video extensions are accepted here, so a dropped ".srt" is
                            ' ignored without notice.
                            If My.Computer.FileSystem.GetFileInfo(file).Extension.ToLower() = ".mkv" Or My.Computer.FileSystem.GetFileInfo(file).Extension.ToLower() = ".avi" Or My.Computer.FileSystem.GetFileInfo(file).Extension.ToLower() = ".mp4" Then
                                FilePath = Path.GetDirectoryName(file)
                                DroppedItem.Text = System.IO.Path.GetFileNameWithoutExtension(file)
                                FileExt = My.Computer.FileSystem.GetFileInfo(file).Extension
                                For Each s As Object In FileList.Items
                                    If s.SubItems(0).Text.Equals(DroppedItem.Text) Then
                                        If s.SubItems(1).Text.Equals(FileExt) Then
                                            GoTo NextFolderFile
                                        End If
                                    End If
                                Next

                                If DroppedItem.Text.Contains("Sample") = True Or DroppedItem.Text.Contains("sample") = True Or DroppedItem.Text.Contains(" - ") = True Or DroppedItem.Text.Contains(" . ") = True Or DroppedItem.Text.Contains(" ") = True Then
                                    GoTo NextFolderFile
                                End If

                                If DroppedItem.Text.Contains("S0") = True Or DroppedItem.Text.Contains("S1") = True Or DroppedItem.Text.Contains("S2") = True Or DroppedItem.Text.Contains("S3") = True Or DroppedItem.Text.Contains("S4") = True Or DroppedItem.Text.Contains("s0") = True Or DroppedItem.Text.Contains("s1") = True Or DroppedItem.Text.Contains("s2") = True Or DroppedItem.Text.Contains("s3") = True Or DroppedItem.Text.Contains("s4") = True Then
                                    FileList.Items.Add(DroppedItem.Text)
                                    DropFileCount = DropFileCount + 1
                                    If DropFileCount < 2 Then
                                        Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
                                        AddTxT = " - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
                                    Else
                                        Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
                                        AddTxT = " - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
                                    End If
                                    FName = DroppedItem.Text
                                    CountFilExt()
                                    GetTVInfo()
                                End If
                            End If
' Continue target for the recursive loop of the branch without subtitles.
NextFolderFile:
                        Next
                    Else
                        ' Single-file path restricted to video extensions.
                        If My.Computer.FileSystem.GetFileInfo(files(count)).Extension.ToLower() = ".mkv" Or My.Computer.FileSystem.GetFileInfo(files(count)).Extension.ToLower() = ".avi" Or My.Computer.FileSystem.GetFileInfo(files(count)).Extension.ToLower() = ".mp4" Then
                            FilePath = Path.GetDirectoryName(files(count))
                            DroppedItem.Text = System.IO.Path.GetFileNameWithoutExtension(files(count))
                            FileExt = My.Computer.FileSystem.GetFileInfo(files(count)).Extension
                            For Each s As Object In FileList.Items
                                If s.SubItems(0).Text.Equals(DroppedItem.Text) Then
                                    If s.SubItems(1).Text.Equals(FileExt) Then
                                        GoTo NextDroppedPath
                                    End If
                                End If
                            Next

                            If DroppedItem.Text.Contains("Sample") = True Or DroppedItem.Text.Contains("sample") = True Or DroppedItem.Text.Contains(" - ") = True Or DroppedItem.Text.Contains(" . ") = True Or DroppedItem.Text.Contains(" ") = True Then
                                GoTo NextDroppedPath
                            End If

                            If DroppedItem.Text.Contains("S0") = True Or DroppedItem.Text.Contains("S1") = True Or DroppedItem.Text.Contains("S2") = True Or DroppedItem.Text.Contains("S3") = True Or DroppedItem.Text.Contains("S4") = True Or DroppedItem.Text.Contains("s0") = True Or DroppedItem.Text.Contains("s1") = True Or DroppedItem.Text.Contains("s2") = True Or DroppedItem.Text.Contains("s3") = True Or DroppedItem.Text.Contains("s4") = True Then
                                FileList.Items.Add(DroppedItem.Text)
                                DropFileCount = DropFileCount + 1
                                If DropFileCount < 2 Then
                                    Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
                                    AddTxT = " - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
                                Else
                                    Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
                                    AddTxT = " - " + ProgramLanguage.AddTxTWorkingAdding + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
                                End If
                                FName = DroppedItem.Text
                                CountFilExt()
                                GetTVInfo()
                            End If
                        End If
                    End If
                End If
' Shared continue target for every skip that leaves the inner loops.
NextDroppedPath:
            Next
            ' Columns are sized once after the whole drop, not per added file.
            FileList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
        ' ColSize runs whether or not the drop carried file data.
        ColSize()

        ' Final summary for the drop. A drop that adds nothing reports 0 with the singular
        ' AddTxTFileToList wording, because 0 < 2.
        If DropFileCount < 2 Then
            Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTDoneAdding + ": " + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
            AddTxT = " - " + ProgramLanguage.AddTxTDoneAdding + ": " + DropFileCount.ToString + ProgramLanguage.AddTxTFileToList
        Else
            Me.Text = "T:S:R [Tv Show Renamer] v." + SystemVersion + " - [" + ProgramLanguage.FormStatus + " : " + OnOff + "] - " + ProgramLanguage.AddTxTDoneAdding + ": " + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
            AddTxT = " - " + ProgramLanguage.AddTxTDoneAdding + ": " + DropFileCount.ToString + ProgramLanguage.AddTxTFilesToList
        End If
        ' The counter is reset here, so the next drop starts its status text from zero.
        DropFileCount = 0
        ' Nothing converts to 0 for an Integer, so ClearPrg runs when the list is empty after the
        ' drop, for example when every dropped file was filtered out.
        If FileList.Items.Count = Nothing Then
            ClearPrg()
        End If

    End Sub

    ''' <summary>
    ''' A single click on a subtitle row opens SubLangForm modally, unless the row's color already
    ''' marks it as successful. The test matches lowercase ".srt" exactly.
    ''' </summary>
    Private Sub FileList_Click(sender As Object, e As EventArgs) Handles FileList.Click
        If FileList.Items(FileList.FocusedItem.Index).SubItems(1).Text = ".srt" And FileList.Items(FileList.FocusedItem.Index).ForeColor <> SuccessfulColor Then
            SubLangForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Double-click behavior depends on ActivateAutoMove. When it is off, the row is simply
    ''' checked. When it is on, video rows go through the move-target dialog and subtitle rows are
    ''' checked only if valid.
    ''' </summary>
    Private Sub FileList_DoubleClick(sender As Object, e As EventArgs) Handles FileList.DoubleClick

        If ActivateAutoMove = False Then
            FileList.FocusedItem.Checked = True
        Else
            ' Video rows take the AddFileForm path; subtitle rows fall to the final Else.
            If FileList.Items(FileList.FocusedItem.Index).SubItems(1).Text <> ".srt" Then
                ' The show-title column is 6 when subtitles are shown and 5 otherwise, so the
                ' column layout depends on ShowSRTFiles. The two inner blocks differ only in that
                ' index.
                If ShowSRTFiles = True Then
                    ' AllReadyInList is read immediately after Search with the row's show title,
                    ' and it decides between adding a new move entry and offering to edit an
                    ' existing one.
                    Search(FileList.Items(FileList.FocusedItem.Index).SubItems(6).Text)
                    If AllReadyInList = False Then
                        ' Rows whose column 3 holds the lookup error text, or that are already
                        ' colored as successful, are unchecked instead of opening the dialog.
                        If FileList.Items(FileList.FocusedItem.Index).SubItems(3).Text <> ProgramLanguage.GetTvInfoError And FileList.FocusedItem.ForeColor <> SuccessfulColor Then
                            AddFileForm.TVShowTitle.Text = FileList.Items(FileList.FocusedItem.Index).SubItems(6).Text
                            ' Column 2 supplies the folder path that pre-fills the dialog.
                            AddFileForm.FilePath.Text = FileList.Items(FileList.FocusedItem.Index).SubItems(2).Text
                            ' AutoMoveList is cleared before every ShowDialog so the dialog never
                            ' shows entries left over from a previous use.
                            AddFileForm.AutoMoveList.Clear()
                            AddFileForm.ShowDialog()
                            FileList.FocusedItem.Checked = True
                        Else
                            ' Unchecking keeps rows with errors or finished rows out of further
                            ' processing.
                            FileList.FocusedItem.Checked = False
                        End If
                    Else
                        ' A show already known to Search is checked at once, and the user is then
                        ' asked whether to edit its entry.
                        FileList.FocusedItem.Checked = True
                        ' The prompt puts the show title in brackets before the localized
                        ' question. Only Yes opens AddFileForm, and without the file path this
                        ' time.
                        Dim Result As DialogResult = MessageBox.Show("[ " + (FileList.Items(FileList.FocusedItem.Index).SubItems(6).Text) + " ] " + ProgramLanguage.MSGWantToEdit1, ProgramLanguage.MSGWantToEdit2, MessageBoxButtons.YesNo)
                        If Result = DialogResult.Yes Then
                            AddFileForm.TVShowTitle.Text = FileList.Items(FileList.FocusedItem.Index).SubItems(6).Text
                            AddFileForm.AutoMoveList.Clear()
                            AddFileForm.ShowDialog()
                        End If
                    End If
                Else
                    ' Same flow as above, using column 5 as the show title.
                    Search(FileList.Items(FileList.FocusedItem.Index).SubItems(5).Text)
                    If AllReadyInList = False Then
                        If FileList.Items(FileList.FocusedItem.Index).SubItems(3).Text <> ProgramLanguage.GetTvInfoError And FileList.FocusedItem.ForeColor <> SuccessfulColor Then
                            AddFileForm.TVShowTitle.Text = FileList.Items(FileList.FocusedItem.Index).SubItems(5).Text
                            AddFileForm.FilePath.Text = FileList.Items(FileList.FocusedItem.Index).SubItems(2).Text
                            AddFileForm.AutoMoveList.Clear()
                            AddFileForm.ShowDialog()
                            FileList.FocusedItem.Checked = True
                        Else
                            FileList.FocusedItem.Checked = False
                        End If
                    Else
                        FileList.FocusedItem.Checked = True
                        Dim Result As DialogResult = MessageBox.Show("[ " + (FileList.Items(FileList.FocusedItem.Index).SubItems(5).Text) + " ] " + ProgramLanguage.MSGWantToEdit1, ProgramLanguage.MSGWantToEdit2, MessageBoxButtons.YesNo)
                        If Result = DialogResult.Yes Then
                            AddFileForm.TVShowTitle.Text = FileList.Items(FileList.FocusedItem.Index).SubItems(5).Text
                            AddFileForm.AutoMoveList.Clear()
                            AddFileForm.ShowDialog()
                        End If
                    End If
                End If
            Else
                ' Subtitle rows never open AddFileForm. They are checked only when column 3 is not
                ' the error text and the row is not yet successful.
                If FileList.Items(FileList.FocusedItem.Index).SubItems(3).Text <> ProgramLanguage.GetTvInfoError And FileList.FocusedItem.ForeColor <> SuccessfulColor Then
                    FileList.FocusedItem.Checked = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' E opens AddFileForm in edit mode, with InMoveList set to "Edit" first. Delete removes the
    ''' selected rows and lowers the matching extension counter for each one.
    ''' </summary>
    Private Sub FileList_KeyDown(sender As Object, e As KeyEventArgs) Handles FileList.KeyDown
        If e.KeyCode = Keys.E Then
            ' Handled stops the ListView from also processing the key.
            e.Handled = True
            InMoveList.Text = "Edit"
            AddFileForm.AutoMoveList.Clear()
            AddFileForm.ShowDialog()
        End If
        If e.KeyCode = Keys.Delete Then
            e.Handled = True
            For Each item As ListViewItem In FileList.SelectedItems
                ' Extension matching covers the all-lowercase and all-uppercase forms only. A
                ' mixed-case extension such as ".Avi" is removed without changing any counter.
                If item.SubItems(1).Text = ".avi" Or item.SubItems(1).Text = ".AVI" Then
                    CountAVI = CountAVI - 1
                    ' Each label is rebuilt from its localized prefix plus the new count, e.g.
                    ' CountAVI 3 becomes 2 and the label ends in "2".
                    FileCountAVI.Text = ProgramLanguage.LangCountAVI + CountAVI.ToString
                End If
                If item.SubItems(1).Text = ".mkv" Or item.SubItems(1).Text = ".MKV" Then
                    CountMKV = CountMKV - 1
                    FileCountMKV.Text = ProgramLanguage.LangCountMKV + CountMKV.ToString
                End If
                If item.SubItems(1).Text = ".mp4" Or item.SubItems(1).Text = ".MP4" Then
                    CountMP4 = CountMP4 - 1
                    FileCountMP4.Text = ProgramLanguage.LangCountMP4 + CountMP4.ToString
                End If
                If item.SubItems(1).Text = ".srt" Or item.SubItems(1).Text = ".SRT" Then
                    CountSRT = CountSRT - 1
                    FileCountSRT.Text = ProgramLanguage.LangCountSRT + CountSRT.ToString
                End If
                ' The row is removed after its counter has been adjusted, while its extension text
                ' is still readable.
                FileList.Items.Remove(item)
            Next
        End If
    End Sub

#End Region

#Region "MoveList"

    ''' <summary>
    ''' Delete removes every selected MoveList row. No counters are involved here.
    ''' </summary>
    Private Sub MoveList_KeyDown(sender As Object, e As KeyEventArgs) Handles MoveList.KeyDown
        If e.KeyCode = Keys.Delete Then
            e.Handled = True
            For Each item As ListViewItem In MoveList.SelectedItems
                MoveList.Items.Remove(item)
            Next
        End If
    End Sub

#End Region

#Region "ContextMenuStrip"

    ''' <summary>
    ''' The context menu is cancelled when no FileList row is selected. Comparing the count with
    ''' Nothing is the same as comparing it with 0.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        If FileList.SelectedItems.Count = Nothing Then
            e.Cancel = True
        End If
    End Sub

#End Region

#Region "Menu"


    ''' <summary>
    ''' Settings is modal, so the main form waits until it closes.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        SettingsForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Application.Exit closes every open form and ends the message loop.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' About and patch notes open modeless, so the main form stays usable while they are shown.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutForm.Show()
    End Sub

    Private Sub PatchNotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PatchNotesToolStripMenuItem.Click
        PatchForm.Show()
    End Sub

    ''' <summary>
    ''' The Files menu text turns black while its drop-down is open.
    ''' </summary>
    Private Sub FilesToolStripMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles FilesToolStripMenuItem.DropDownOpened
        FilesToolStripMenuItem.ForeColor = Color.Black
    End Sub

    Private Sub FilesToolStripMenuItem_DropDownClosed(sender As Object, e As EventArgs) Handles FilesToolStripMenuItem.DropDownClosed
        ' On close, the Files menu copies the About item's color, so it matches the other menu
        ' items whatever color they use.
        FilesToolStripMenuItem.ForeColor = AboutToolStripMenuItem.ForeColor
    End Sub

#End Region

End Class
