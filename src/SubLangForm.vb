' Lets the user pick one subtitle language for the focused row of the main form's file list. A
' mouse click checks only the clicked item and takes the second space-separated word of its text
' as the language. If another row with the same episode title already has that language, a message
' refuses it. Otherwise the form closes, and the close handler writes the language into the
' focused row, with ListClicked carrying the accepted choice from click to close.
Imports System.Windows.Forms
Public Class SubLangForm
    Private EpisodeTitle As String
    Private SplitSUB As String
    Private SUBLangArr() As String
    Private SubLangIndex As Integer
    Private SelectedIndex As Integer
    Private ListClicked As Boolean

    Private Sub LanguageBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LanguageBox.SelectedIndexChanged
        Dim MyItem As Integer
        MyItem = LanguageBox.SelectedIndex
        ' Selecting an unchecked item resets the label to [?]; the toggled state stays in a local
        ' and is not written back to the list.
        If MyItem <> -1 Then
            Dim MyBoxStatus As CheckState = LanguageBox.GetItemCheckState(MyItem)
            If MyBoxStatus = CheckState.Checked Then
                MyBoxStatus = CheckState.Unchecked
            Else
                MyBoxStatus = CheckState.Checked
                SubLangSelected.Text = "[?]"
            End If

        End If
    End Sub

    Private Sub LanguageBox_MouseClick(sender As Object, e As MouseEventArgs) Handles LanguageBox.MouseClick
        SelectedIndex = LanguageBox.SelectedIndex
        ListClicked = True
        ' Unchecks every other item, so at most one language is checked at a time.
        For SubLangIndex = 0 To LanguageBox.Items.Count - 1 Step 1
            If Not SubLangIndex = SelectedIndex Then
                LanguageBox.SetItemChecked(SubLangIndex, False)
            Else
                LanguageBox.SetItemChecked(SelectedIndex, True)
            End If
        Next
        SplitSUB = LanguageBox.SelectedItem.ToString()
        ' Element 1 is the language, e.g. "x y" gives "y"; text without a space has no element 1.
        SUBLangArr = SplitSUB.Split(" ")
        SubLangSelected.Text = SUBLangArr(1)
        ListClicked = True
        EpisodeTitle = My.Forms.MainForm.FileList.Items(My.Forms.MainForm.FileList.FocusedItem.Index).SubItems(3).Text
        ' Column 3 holds the title and column 4 the language, and the focused row itself also
        ' counts as a match.
        For Each MyItem As Object In My.Forms.MainForm.FileList.Items
            If MyItem.SubItems(3).Text.Equals(EpisodeTitle) And MyItem.SubItems(4).Text.Equals(SUBLangArr(1)) Then
                MessageBox.Show(ProgramLanguage.SubLang & " : [ " & SplitSUB & " ] " & ProgramLanguage.HasAllReady, ProgramLanguage.MsgBox)
                ' A language refused here is not written when the form closes.
                ListClicked = False
                Exit Sub
            End If
        Next
        LanguageBox.SetItemChecked(SelectedIndex, False)
        Me.Close()

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub SubLangForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim sSUB As Integer
        If Not ListClicked Then Exit Sub
        ' Each pass writes element 1 to column 4, so the row ends with the chosen language.
        For sSUB = 0 To SUBLangArr.Length - 1 Step 1
            My.Forms.MainForm.FileList.Items(My.Forms.MainForm.FileList.FocusedItem.Index).SubItems(4).Text = SUBLangArr(1)
        Next

        ' A row shown in the error color gets its column 5 text cleared and returns to the normal
        ' color.
        If My.Forms.MainForm.FileList.Items(My.Forms.MainForm.FileList.FocusedItem.Index).ForeColor = My.Forms.MainForm.ErrorCodeColor Then
            My.Forms.MainForm.FileList.Items(My.Forms.MainForm.FileList.FocusedItem.Index).SubItems(5).Text = ""
            My.Forms.MainForm.FileList.Items(My.Forms.MainForm.FileList.FocusedItem.Index).ForeColor = My.Forms.MainForm.NormalTxTColor

        End If
        Me.SubLangSelected.Text = "[?]"
        LanguageBox.ClearSelected()
        ' The form is shown again for the next row, which starts with no language clicked.
        ListClicked = False
    End Sub
End Class
