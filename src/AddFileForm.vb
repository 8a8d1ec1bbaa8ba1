' Keeps a list of TV show titles paired with destination folders, stored in AutoMove.txt in the
' startup folder as one "title#path" line each. On load the file fills a two-column list, then the
' text of MainForm.InMoveList ("Yes", "Edit" or anything else) decides what is selected and which
' buttons are enabled. Adding, editing and deleting each rebuild the whole file from the list
' contents. Editing is two-step: the first Edit press stores the selected title and path in fields
' and removes the item, then a second Edit press or BtnNewPath re-adds the title with a new path
' before ResetEdit restores the normal layout. ColAutoMoveList runs after each change to keep the
' column widths usable.
Imports System.IO

Public Class AddFileForm
    Private appPath As String = Application.StartupPath
    Private MoveTo As String
    Private MoveToPathColTxt As String
    Private TvShowColTxt As String
    Private InEditMode As Boolean

    Public Sub ColAutoMoveList() '' correctly handles the auto resizing of the text on the list.
        ' Column 0 below 60 is raised to 60, and anything wider is fitted to its content; e.g. a
        ' width of 40 becomes 60, while 150 becomes the content width, which may fall under 60
        ' until the next call. Column 1 follows the same rule with 90. The columns only exist
        ' after AddFileForm_Load has added them.
        If AutoMoveList.Columns(0).Width < 60 Then
            AutoMoveList.Columns(0).Width = 60
        ElseIf AutoMoveList.Columns(0).Width > 60 Then
            AutoMoveList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
        If AutoMoveList.Columns(1).Width < 90 Then
            AutoMoveList.Columns(1).Width = 90
        ElseIf AutoMoveList.Columns(1).Width > 90 Then
            AutoMoveList.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode by clearing the stored title and path, hiding NewPath and restoring CopyTo
    ''' and the Edit caption. Delete is enabled and then disabled again, so the later line wins, and
    ''' Edit and Delete return only when ItemSelectionChanged fires. BtnFilePath is enabled only
    ''' while CopyTo still shows the NoDirChosen text.
    ''' </summary>
    Public Sub ResetEdit()
        AutoMoveList.Enabled = True
        TvShowColTxt = ""
        MoveToPathColTxt = ""
        CopyTo.Visible = True
        BtnDelete.Enabled = True

        If CopyTo.Text = ProgramLanguage.NoDirChosen Then
            BtnFilePath.Enabled = True
        Else
            BtnFilePath.Enabled = False
        End If
        NewPath.Visible = False
        BtnNewPath.Visible = False
        NewPath.Text = ""
        CopyTo.Visible = True
        BtnEdit.Text = ProgramLanguage.BtnEditTxT1

        BtnEdit.Enabled = False
        BtnDelete.Enabled = False
    End Sub

    Public Sub SelectTopItem()
        ' On an empty list nothing changes. Otherwise, selecting item 0 also fires
        ' ItemSelectionChanged, which enables Edit and Delete.
        If AutoMoveList.Items.Count > 0 Then
            AutoMoveList.Items(0).Selected = True
            DisplayTitle(AutoMoveList.Items(0).Text)
            DisplayPath(AutoMoveList.Items(0).SubItems(1).Text)
        End If
    End Sub

    Private Sub AddFileForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load '' while the AddFileForm is loading.
        ' Settings and theme are loaded through MainForm before the list is built.
        MainForm.LoadIniFile()
        MainForm.LoadThemes()

        AutoMoveList.View = View.Details
        AutoMoveList.Columns.Add(ProgramLanguage.TVShowCol, 60, HorizontalAlignment.Left)
        AutoMoveList.Columns.Add(ProgramLanguage.MoveToPathCol, 90, HorizontalAlignment.Left)
        BtnFilePath.Enabled = True

        If File.Exists(appPath & "\AutoMove.txt") Then
            ' Each line is read as "title#path", split at the first '#' only, so a path may hold
            ' '#'. A line without '#' is passed over.
            Dim line() As String = File.ReadAllLines(appPath & "\AutoMove.txt")
            For Each itm In line
                Dim arr() As String = itm.Split(New Char() {"#"c}, 2)
                If arr.Length < 2 Then Continue For
                Dim lvi = New ListViewItem(arr(0))
                lvi.SubItems.Add(arr(1))
                AutoMoveList.Items.Add(lvi)
            Next

            AutoMoveList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If

        ' For "Yes", every item whose title equals the TVShowTitle label is selected and shown,
        ' and BtnFilePath is disabled because that show already has a path. If several items share
        ' the title, each is selected and the last one found is displayed.
        If MainForm.InMoveList.Text = "Yes" Then '' this one is for when the button is pressed already with the name of the show that will be added.
            For i = 0 To AutoMoveList.Items.Count - 1
                If AutoMoveList.Items(i).Text = TVShowTitle.Text Then '' the top right label with the show name.
                    AutoMoveList.Items(i).Selected = True
                    AutoMoveList.[Select]()
                    DisplayTitle(AutoMoveList.Items(i).Text)
                    DisplayPath(AutoMoveList.Items(i).SubItems(1).Text)
                    BtnFilePath.Enabled = False
                End If
            Next

        Else
            ' This branch runs for "Edit" too, so the block below must re-enable what is disabled
            ' here.
            BtnEdit.Enabled = False '' disables the edit button if there is no data in the auto list.
            BtnDelete.Enabled = False ''disables the delete button because the list is empty.
            AutoMoveList.Enabled = False '''for the MainForm.InMoveList.Text = "Edit" or "No"
        End If

        If MainForm.InMoveList.Text = "Edit" Then ''' this is used when it comes from the MainForm's AutoMove.
            BtnFilePath.Enabled = False
            ' As in AutomoveList_ItemSelectionChanged, Edit and Delete wait for a selected item.
            BtnEdit.Enabled = AutoMoveList.SelectedItems.Count > 0
            BtnDelete.Enabled = AutoMoveList.SelectedItems.Count > 0
            AutoMoveList.Enabled = True
            ' Clearing the marker stops a later opening of the form from taking the "Edit" path
            ' again.
            MainForm.InMoveList.Text = "[?]" ''' resetting.
        End If

        ColAutoMoveList()
    End Sub

    Private Sub AutomoveList_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles AutoMoveList.ItemSelectionChanged '' this gently handles enabling the edit button when selecting an item in the list.
        BtnDelete.Enabled = AutoMoveList.SelectedItems.Count > 0
        BtnEdit.Enabled = AutoMoveList.SelectedItems.Count > 0
    End Sub

    Private Sub BtnFilePath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnFilePath.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A folder equal to FilePath.Text is refused and nothing is saved.
            If FolderBrowserDialog1.SelectedPath = FilePath.Text Then
                MessageBox.Show(ProgramLanguage.NotTheSameFolder, ProgramLanguage.MsgBoxWarning, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else '' the new path is not the same as the drive path ok.
                Dim str As String = appPath & "\AutoMove.txt"
                ' Opening a StreamWriter on the path replaces the file, so the loop below must
                ' write every entry.
                Dim file As New StreamWriter(str)
                MoveTo = FolderBrowserDialog1.SelectedPath
                CopyTo.Text = MoveTo
                ' The new item starts with no subitem, so the MoveTo added in the loop becomes its
                ' SubItems(1). Older items keep their own path at index 1 and only gain an extra
                ' subitem. E.g. with [A#p1] and B added with folder q, the file gets A#p1 and B#q.
                AutoMoveList.Items.Add(TVShowTitle.Text)
                For Each item As ListViewItem In AutoMoveList.Items
                    item.SubItems.Add(MoveTo)
                    file.WriteLine(item.Text & "#" & item.SubItems(1).Text)
                Next
                AutoMoveList.Enabled = True
                file.Close()
                BtnFilePath.Enabled = False
                SelectTopItem()
            End If
        End If
        ColAutoMoveList()
    End Sub

    Private Sub DisplayTitle(Title As String)
        TVShowTitle.Text = Title
    End Sub

    Private Sub DisplayPath(Path As String)
        CopyTo.Text = Path
    End Sub

    Private Sub AutoMoveList_MouseClick(sender As Object, e As MouseEventArgs) Handles AutoMoveList.MouseClick
        ' FocusedItem is the item that was clicked, and its second column supplies the path.
        Dim list = CType(sender, ListView)
        DisplayTitle(list.FocusedItem.Text)
        DisplayPath(list.FocusedItem.SubItems(1).Text)
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEdit.Click
        ' The first press (caption BtnEditTxT1) saves the current title and path, then removes the
        ' selected item so the re-add on the second press does not leave a duplicate.
        If BtnEdit.Text = ProgramLanguage.BtnEditTxT1 Then
            TvShowColTxt = TVShowTitle.Text
            MoveToPathColTxt = CopyTo.Text

            AutoMoveList.Enabled = False
            CopyTo.Visible = False
            BtnDelete.Enabled = False
            If BtnFilePath.Enabled Then
                BtnFilePath.Enabled = False
            End If

            NewPath.Visible = True
            BtnNewPath.Visible = True
            NewPath.Text = MoveToPathColTxt
            BtnEdit.Text = ProgramLanguage.BtnEditTxT2
            For Each item As ListViewItem In AutoMoveList.SelectedItems
                AutoMoveList.Items.Remove(item)
            Next
            BtnEdit.Enabled = True
        Else
            ' The second press re-adds the saved title, and the same subitem pattern as
            ' BtnFilePath_Click gives it NewPath.Text as its path before the file is rewritten.
            Dim str As String = appPath & "\AutoMove.txt"
            Dim file As New StreamWriter(str)
            AutoMoveList.Items.Add(TvShowColTxt)
            For Each item As ListViewItem In AutoMoveList.Items
                item.SubItems.Add(NewPath.Text)
                file.WriteLine(item.Text & "#" & item.SubItems(1).Text)
            Next
            file.Close()
            BtnFilePath.Enabled = False
            ResetEdit() '' reset buttons and selection while not edit mode.

            ' TVShowTitle.Text still holds the edited title because ResetEdit does not touch it,
            ' so it finds the re-added item.
            For i = 0 To AutoMoveList.Items.Count - 1 ''reselecting the item edited.
                If AutoMoveList.Items(i).Text = TVShowTitle.Text Then ''' this needs to fire in order to reselect the edited item in the list.
                    AutoMoveList.Items(i).Selected = True
                    AutoMoveList.[Select]()
                    DisplayTitle(AutoMoveList.Items(i).Text)
                    DisplayPath(AutoMoveList.Items(i).SubItems(1).Text)
                End If
            Next

            ColAutoMoveList()
        End If
        If InEditMode Then ''InMoveList.Text = "Edit" or "No"
            BtnFilePath.Enabled = False
        End If
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDelete.Click
        ' The title shown in the confirmation comes from the label, while the removal below acts
        ' on the selected items.
        TvShowColTxt = TVShowTitle.Text
        Dim carefulbox As DialogResult = MessageBox.Show(ProgramLanguage.WantToDel & " [ " & TvShowColTxt & " ] " & ProgramLanguage.FromTheList, ProgramLanguage.Question, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If carefulbox = Windows.Forms.DialogResult.Yes Then
            Dim str As String = appPath & "\AutoMove.txt"
            Dim file As New StreamWriter(str)
            ' Selected items are removed first, and the file is then rebuilt from the items that
            ' remain. SelectTopItem then selects the new first row, if there is one.
            For Each item As ListViewItem In AutoMoveList.SelectedItems
                AutoMoveList.Items.Remove(item)
            Next
            For Each item As ListViewItem In AutoMoveList.Items
                file.WriteLine(item.Text & "#" & item.SubItems(1).Text)
            Next
            file.Close()
            SelectTopItem()
            ColAutoMoveList()
        End If
        If InEditMode Then ''InMoveList.Text = "Edit" or "No"
            BtnFilePath.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Finishes an edit by picking a folder instead of typing one: the saved TvShowColTxt is
    ''' re-added with the chosen folder, and ResetEdit leaves edit mode. Cancelling the dialog, or
    ''' choosing the FilePath folder, keeps the form in edit mode with the item still removed from
    ''' the list.
    ''' </summary>
    Private Sub BtnNewPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnNewPath.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If FolderBrowserDialog1.SelectedPath = FilePath.Text Then
                MessageBox.Show(ProgramLanguage.NotTheSameFolder, ProgramLanguage.MsgBoxWarning, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else '' the new path is not the same as the drive path ok.
                Dim str As String = appPath & "\AutoMove.txt"
                Dim file As New StreamWriter(str)
                MoveTo = FolderBrowserDialog1.SelectedPath
                AutoMoveList.Items.Add(TvShowColTxt)
                For Each item As ListViewItem In AutoMoveList.Items
                    item.SubItems.Add(MoveTo)
                    file.WriteLine(item.Text & "#" & item.SubItems(1).Text)
                Next
                file.Close()
                ResetEdit()
            End If
        End If
        ColAutoMoveList()
    End Sub
End Class
