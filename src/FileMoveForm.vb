Imports MadMilkman.Ini
Public Class FileMoveForm
#Region "Load Ini"
    Public Sub LoadDirIni()
        Dim IniFile As New IniFile()
        IniFile.Load(Application.StartupPath & "\Settings.ini")
        ' The delete-folder flag is read from the fourth section by zero-based index, so
        ' reordering sections in Settings.ini changes which one is read.
        IniFile.Sections(3).Keys("Delete Folder").TryParseValue(DelDir)
    End Sub
#End Region

#Region "Recursive Remove Folder"
    ''' <summary>
    ''' Files and subfolders go first because Directory.Delete without the recursive flag fails on a
    ''' non-empty folder. A missing path is skipped.
    ''' </summary>
    Private Sub DeleteDirectory(path As String)
        If IO.Directory.Exists(path) Then
            'Delete all files from the Directory
            For Each filename As String In IO.Directory.GetFiles(path)

                IO.File.Delete(filename)

            Next
            'Delete all child Directories
            For Each dir As String In IO.Directory.GetDirectories(path)
                DeleteDirectory(dir)
            Next
            'Delete a Directory
            IO.Directory.Delete(path)
        End If
    End Sub

    Private Sub DeleteFile(ByVal FileName As String)
        System.IO.File.Delete(FileName)
    End Sub
#End Region
    Dim DelDir As Boolean
#Region "Remove Duplicated Folders"
    ''' <summary>
    ''' Sorting makes equal paths adjacent, so each entry is only compared with its neighbour;
    ''' walking backwards keeps lower indexes valid after RemoveAt. Example: a, a, b becomes a, b.
    ''' </summary>
    Sub RemoveDuplicates()
        DirToDelete.Sorted = True
        DirToDelete.Refresh()
        Dim ItemCount As Integer
        ItemCount = DirToDelete.Items.Count
        If ItemCount > 1 Then
            Dim Record As String
            Dim i As Integer
            Record = DirToDelete.Items.Item(ItemCount - 1)
            For i = ItemCount - 2 To 0 Step -1
                If DirToDelete.Items.Item(i) = Record Then
                    DirToDelete.Items.RemoveAt(i)
                Else
                    Record = DirToDelete.Items.Item(i)
                End If
            Next
        End If
    End Sub
#End Region

    Private Sub FileMoveForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadDirIni()
        FileNameLabel.Text = ProgramLanguage.FileNameLabelTxT1
        FileSizeLabel.Text = ProgramLanguage.FileSizeLabelTxT1
        MoveFromLabel.Text = ProgramLanguage.MoveFromLabelTxT1
        MoveToLabel.Text = ProgramLanguage.MoveToLabelTxT1
        PercentLabel.Text = ProgramLanguage.PercentLabelTxT
        FileCountLabel.Text = ProgramLanguage.FileCountLabelTxT1 & MainForm.MoveList.Items.Count.ToString & " ]"
        FilePrgs.Value = 0
        ListPrgs.Value = 0
        BtnMove.Enabled = True
        RemoveDuplicates()
    End Sub
    Private Sub FileMoveForm_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' PerformClick does nothing while the button is disabled, so activating the form again
        ' during a move does not start a second pass.
        BtnMove.PerformClick()
    End Sub

    Private Sub BtnMove_Click(sender As Object, e As EventArgs) Handles BtnMove.Click
        ' This sub performs a move operation on every file in the MoveList and also
        ' updates the progress bars during the move.
        ' because the move code is not performed with a backgroundworker this module will hang the UI while this is happening,
        ' which means that the progress bars will not be updated in real time
        ' and nothing else can be performed while this sub is running. This is not a disadvantage since renaming while moving
        ' would do more harm than good
        ListPrgs.Minimum = 0

        BtnMove.Enabled = False

        Dim FPath As String
        Dim FName As String
        Dim ToPath As String
        Dim FromPath As String
        Dim ToDir As String
        Dim Count As Integer

        For i = 0 To MainForm.MoveList.Items.Count - 1
            FName = MainForm.MoveList.Items(i).SubItems.Item(1).Text
            FPath = MainForm.MoveList.Items(i).SubItems.Item(2).Text & "\" & MainForm.MoveList.Items(i).SubItems.Item(1).Text
            ToPath = MainForm.MoveList.Items(i).SubItems.Item(3).Text & "\" & MainForm.MoveList.Items(i).SubItems.Item(1).Text
            FromPath = MainForm.MoveList.Items(i).SubItems.Item(2).Text
            ToDir = MainForm.MoveList.Items(i).SubItems.Item(3).Text

            Count = Count + 1
            FileNameLabel.Text = ProgramLanguage.FileNameLabelTxT2 & FName
            FileSizeLabel.Text = ProgramLanguage.FileSizeLabelTxT2 & MainForm.GetFileSize(FPath)

            MoveFromLabel.Text = ProgramLanguage.MoveFromLabelTxT2 & FromPath
            MoveToLabel.Text = ProgramLanguage.MoveToLabelTxT2 & ToDir

            ' A file that can't be copied or deleted is marked as failed, its folder is not
            ' deleted, and the move goes on with the next file.
            Try
                CopyFileWithBar.DoCopy(FPath, ToPath) ' move module with progressbar, see CopyFileWithBar

                FileCountLabel.Text = ProgramLanguage.FileCountLabelTxT2 & " [ " & Count.ToString & " / " & MainForm.MoveList.Items.Count.ToString & " ]"
                ' With folder deletion on, source files stay here and are removed with their folders
                ' after the loop.
                If DelDir = False Then
                    DeleteFile(FPath) 'remove file from original folder
                End If

                MainForm.MoveList.Items(i).SubItems(4).Text = ProgramLanguage.OKStatusTxT
                MainForm.MoveList.Items(i).ForeColor = MainForm.SuccessfulColor
            Catch ex As Exception
                DirToDelete.Items.Remove(FromPath)
                MainForm.MoveList.Items(i).SubItems(4).Text = ProgramLanguage.ErrorTxT
                MainForm.MoveList.Items(i).ForeColor = MainForm.ErrorCodeColor
            End Try
            MainForm.MoveListColSize()
            ' Maximum is set before Value because a Value above Maximum throws; the default of 100
            ' would fail on longer lists.
            ListPrgs.Maximum = MainForm.MoveList.Items.Count
            ListPrgs.Value = Count
        Next
        If DelDir = True Then
            For Each Dir As String In DirToDelete.Items
                DeleteDirectory(Dir)
            Next
        End If

        ' This must come before Close, otherwise FormClosing cancels the close.
        BtnMove.Enabled = True
        MainForm.BtnMoveList.Visible = False
        MainForm.BtnRenameList.Visible = True
        DirToDelete.Items.Clear()
        ' Maximum is only set inside the loop, so an empty list leaves it at 100 and the form
        ' stays open.
        If ListPrgs.Maximum = MainForm.MoveList.Items.Count Then
            Me.Close()
        End If
        If MainForm.ActivateAutoRename = True Then
            MainForm.AllFilesMovedChkBox.Checked = True
            MainForm.BtnRenameList.PerformClick()
        End If
    End Sub

    Private Sub FileMoveForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If BtnMove.Enabled = False Then
            e.Cancel = True
        End If

    End Sub
End Class
