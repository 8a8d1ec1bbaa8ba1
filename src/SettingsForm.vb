' A settings dialog for language, theme, filename split and token patterns, default paths and the
' automatic rename and move options. Most checkbox and text handlers write their value to
' Settings.ini beside the executable, through modINI.writeIni, as soon as the control changes.
' Language and theme are held in fields instead and written only when OK is clicked, by loading
' the same file into an Ini.IniFile and setting keys by section and key position. Picking a
' language or theme also restyles or rebuilds MainForm's file list at once. Handlers raise the
' Changed flag, and OK restarts the application when it is set.
Imports MadMilkman

Public Class SettingsForm
    ''' <summary>
    ''' Separator chosen in SplitDropBox and shown in the two example labels. The ini stores the
    ''' dropdown text, not this string.
    ''' </summary>
    Private FileSpl As String

    Private ProgramLangName As String
    Private ThemeName As String

    ''' <summary>
    ''' Language 0 is English and 1 is Danish. Theme indexes 0 to 6 run Black, Blue, Christmas,
    ''' Dark, Military, Normal, Pink, the order CheckTheme and ThemeBox_TextChanged both use.
    ''' </summary>
    Dim ProgramLangIndex As Integer
    Dim ProgramThemeIndex As Integer
    ''' <summary>
    ''' Changed makes BtnOk restart the program. LanguageChanged and ThemeChanged choose which ini
    ''' keys BtnOk rewrites.
    ''' </summary>
    Dim Changed As Boolean
    Dim LanguageChanged As Boolean
    Dim ThemeChanged As Boolean

    Dim File As String = Application.StartupPath + "\Settings.ini"
    ''' <summary>
    ''' UTF-8 encoding lets the Danish theme names with å and ø survive a load and save. Only BtnOk
    ''' uses this object.
    ''' </summary>
    Dim Settingsini As New Ini.IniFile(New Ini.IniOptions With {.Encoding = System.Text.Encoding.UTF8})

    Public Sub ComboBoxEng()
        ThemeBox.Items.Add("Black Theme")
        ThemeBox.Items.Add("Blue Theme")
        ThemeBox.Items.Add("Christmas Theme")
        ThemeBox.Items.Add("Dark Theme")
        ThemeBox.Items.Add("Military Theme")
        ThemeBox.Items.Add("Normal Theme")
        ThemeBox.Items.Add("Pink Theme")
    End Sub
    ''' <summary>
    ''' Items are in alphabetical order, so a list position here is not the theme index; themes are
    ''' matched by text.
    ''' </summary>
    Public Sub ComboBoxDK()
        ThemeBox.Items.Add("Sort Tema")
        ThemeBox.Items.Add("Blåt Tema")
        ThemeBox.Items.Add("Jule Tema")
        ThemeBox.Items.Add("Lyserød Tema")
        ThemeBox.Items.Add("Militær Tema")
        ThemeBox.Items.Add("Mørk Tema")
        ThemeBox.Items.Add("Normal Tema")
    End Sub
    ''' <summary>
    ''' Called after each split choice so both examples show the new separator.
    ''' </summary>
    Public Sub SplitChange()
        SplitExample1.Text = FileSpl
        SplitExample2.Text = FileSpl
    End Sub
    ''' <summary>
    ''' Maps MainForm.ThemeIndex to its name in the language given by ProgramLangIndex, e.g. index 3
    ''' with Danish gives "Mørk Tema". An index outside 0 to 6, or a language other than 0 or 1,
    ''' leaves ThemeName as it was.
    ''' </summary>
    Sub CheckTheme()
        If ProgramLangIndex = 0 Then '// If english is the program language then go into this if
            If MainForm.ThemeIndex = 0 Then
                ThemeName = "Black Theme"
            ElseIf MainForm.ThemeIndex = 1 Then
                ThemeName = "Blue Theme"
            ElseIf MainForm.ThemeIndex = 2 Then
                ThemeName = "Christmas Theme"
            ElseIf MainForm.ThemeIndex = 3 Then
                ThemeName = "Dark Theme"
            ElseIf MainForm.ThemeIndex = 4 Then
                ThemeName = "Military Theme"
            ElseIf MainForm.ThemeIndex = 5 Then
                ThemeName = "Normal Theme"
            ElseIf MainForm.ThemeIndex = 6 Then
                ThemeName = "Pink Theme"
            End If

        ElseIf ProgramLangIndex = 1 Then '// Else if danish is the program language then go into this else if
            If MainForm.ThemeIndex = 0 Then
                ThemeName = "Sort Tema"
            ElseIf MainForm.ThemeIndex = 1 Then
                ThemeName = "Blåt Tema"
            ElseIf MainForm.ThemeIndex = 2 Then
                ThemeName = "Jule Tema"
            ElseIf MainForm.ThemeIndex = 3 Then
                ThemeName = "Mørk Tema"
            ElseIf MainForm.ThemeIndex = 4 Then
                ThemeName = "Militær Tema"
            ElseIf MainForm.ThemeIndex = 5 Then
                ThemeName = "Normal Tema"
            ElseIf MainForm.ThemeIndex = 6 Then
                ThemeName = "Lyserød Tema"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Settings are reloaded through MainForm before the flags are cleared, so any handler that
    ''' fires while controls are filled does not count as a user change.
    ''' </summary>
    Private Sub SettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MainForm.LoadIniFile()
        Changed = False
        LanguageChanged = False
        ThemeChanged = False

        ' Split and token controls are editable only while MainForm.FileList is empty; with any
        ' file listed they are locked.
        If MainForm.FileList.Items.Count = 0 Then
            SplitDropBox.Enabled = True
            TvTitleTokenBox.Enabled = True
            SeasonTokenBox.Enabled = True
            EpisodeTokenBox.Enabled = True
            EpisodeTitleTokenBox.Enabled = True
        Else
            SplitDropBox.Enabled = False
            TvTitleTokenBox.Enabled = False
            SeasonTokenBox.Enabled = False
            EpisodeTokenBox.Enabled = False
            EpisodeTitleTokenBox.Enabled = False
        End If

        ' DelDirChk follows ActivateAutoMove, as in ActivateAutoMove_CheckedChanged.
        If Not ActivateAutoMove.Checked Then
            DelDirChk.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The theme list is rebuilt in the new language, then CheckTheme finds the current theme's
    ''' name so ThemeBox shows the same theme in that language. Setting ThemeBox.Text also fires
    ''' ThemeBox_TextChanged.
    ''' </summary>
    Private Sub ChooseLangBox_TextChanged(sender As Object, e As EventArgs) Handles ChooseLangBox.TextChanged
        If ChooseLangBox.Text = ProgramLanguage.LangBoxTxTEnglish Then
            ProgramLangIndex = 0
            ProgramLangName = "English"
            ThemeBox.Items.Clear()
            ComboBoxEng()
            CheckTheme()
            ThemeBox.Text = ThemeName
            MainForm.FileList.Clear()
            MainForm.ListCol()

        ElseIf ChooseLangBox.Text = ProgramLanguage.LangBoxTxTDanish Then
            ProgramLangIndex = 1
            ProgramLangName = "Dansk"
            ThemeBox.Items.Clear()
            ComboBoxDK()
            CheckTheme()
            ThemeBox.Text = ThemeName
            MainForm.FileList.Clear()
            MainForm.ListCol()
        End If

        ' Both flags are set even when the text matched neither language label.
        LanguageChanged = True
        Changed = True

    End Sub

    ''' <summary>
    ''' The text is matched against ProgramLanguage's theme labels. On a match the theme is applied
    ''' to MainForm at once and its fixed index is recorded for BtnOk.
    ''' </summary>
    Private Sub ThemeBox_TextChanged(sender As Object, e As EventArgs) Handles ThemeBox.TextChanged
        If ThemeBox.Text = ProgramLanguage.TemaBoxTxTBlack Then
            ThemeName = ThemeBox.Text
            MainForm.BlackTheme()
            ProgramThemeIndex = 0
            MainForm.FileList.Clear()
            MainForm.ListCol()

        ElseIf ThemeBox.Text = ProgramLanguage.TemaBoxTxTBlue Then
            ThemeName = ThemeBox.Text
            MainForm.BlueTheme()
            ProgramThemeIndex = 1
            MainForm.FileList.Clear()
            MainForm.ListCol()

        ElseIf ThemeBox.Text = ProgramLanguage.TemaBoxTxTChristmas Then
            ThemeName = ThemeBox.Text
            MainForm.ChristmasTheme()
            ProgramThemeIndex = 2
            MainForm.FileList.Clear()
            MainForm.ListCol()

        ElseIf ThemeBox.Text = ProgramLanguage.TemaBoxTxTDark Then
            ThemeName = ThemeBox.Text
            MainForm.DarkTheme()
            ProgramThemeIndex = 3
            MainForm.FileList.Clear()
            MainForm.ListCol()

        ElseIf ThemeBox.Text = ProgramLanguage.TemaBoxTxTMilitary Then
            ThemeName = ThemeBox.Text
            MainForm.MilitaryTheme()
            ProgramThemeIndex = 4
            MainForm.FileList.Clear()
            MainForm.ListCol()

        ElseIf ThemeBox.Text = ProgramLanguage.TemaBoxTxTNormal Then
            ThemeName = ThemeBox.Text
            MainForm.NormalTheme()
            ProgramThemeIndex = 5
            MainForm.FileList.Clear()
            MainForm.ListCol()

        ElseIf ThemeBox.Text = ProgramLanguage.TemaBoxTxTPink Then
            ThemeName = ThemeBox.Text
            MainForm.PinkTheme()
            ProgramThemeIndex = 6
            MainForm.FileList.Clear()
            MainForm.ListCol()
        End If

        ' Set even when nothing matched; BtnOk then writes the last stored name and index. Changed
        ' is not set here, so a theme change alone closes without a restart.
        ThemeChanged = True
    End Sub

    ''' <summary>
    ''' Written on every text change, so each keystroke rewrites the key.
    ''' </summary>
    Private Sub OpenFilePath_TextChanged(sender As Object, e As EventArgs) Handles OpenFilePath.TextChanged
        modINI.writeIni(File, "FILE AND FOLDER PATH", "Open Files Path", OpenFilePath.Text)
    End Sub

    Private Sub OpenFolderPath_TextChanged(sender As Object, e As EventArgs) Handles OpenFolderPath.TextChanged
        modINI.writeIni(File, "FILE AND FOLDER PATH", "Open Folder Path", OpenFolderPath.Text)
    End Sub

    ''' <summary>
    ''' Automatic renaming needs a folder path. With OpenFolderPath empty the box is forced off and
    ''' the user is sent to the folder button.
    ''' </summary>
    Private Sub ActivateAutomaticRenaming_CheckedChanged(sender As Object, e As EventArgs) Handles ActivateAutomaticRenaming.CheckedChanged
        If OpenFolderPath.Text = "" Then
            ' Unchecking here re-enters this handler with the box off, which shows nothing.
            If ActivateAutomaticRenaming.Checked Then
                ActivateAutomaticRenaming.Checked = False
                BtnFolderPath.Focus()
                MsgBox(ProgramLanguage.ActivateAutoRunMsg)
            End If
        Else
            If ActivateAutomaticRenaming.Checked = True Then
                ' Turning renaming on turns auto move on, and its handler then checks and enables
                ' DelDirChk.
                ActivateAutoMove.Checked = True
                writeIni(File, "SYSTEM", "Activate Automatic Renaming", "True")
            Else
                writeIni(File, "SYSTEM", "Activate Automatic Renaming", "False")
            End If
            Changed = True
        End If
    End Sub

    ''' <summary>
    ''' Written at once; Changed is not set, so no restart follows.
    ''' </summary>
    Private Sub AddSubdir_CheckedChanged(sender As Object, e As EventArgs) Handles AddSubdir.CheckedChanged
        If AddSubdir.Checked = True Then
            modINI.writeIni(File, "FILE AND FOLDER PATH", "Scan Subdirectory", "True")
        Else
            modINI.writeIni(File, "FILE AND FOLDER PATH", "Scan Subdirectory", "False")
        End If
    End Sub

    ''' <summary>
    ''' Written at once without setting Changed.
    ''' </summary>
    Private Sub ShowZero_CheckedChanged(sender As Object, e As EventArgs) Handles ShowZero.CheckedChanged
        If ShowZero.Checked = True Then
            modINI.writeIni(File, "TV SHOW INFO", "Show Zero", "True")
        Else
            modINI.writeIni(File, "TV SHOW INFO", "Show Zero", "False")
        End If
    End Sub

    Private Sub ShowFilePath_CheckedChanged(sender As Object, e As EventArgs) Handles ShowFilePath.CheckedChanged
        If ShowFilePath.Checked = True Then
            writeIni(File, "FILE AND FOLDER PATH", "Show FilePath", "True")
        Else
            writeIni(File, "FILE AND FOLDER PATH", "Show FilePath", "False")
        End If
        Changed = True
    End Sub

    ''' <summary>
    ''' Auto move and DelDirChk switch on and off together.
    ''' </summary>
    Private Sub ActivateAutoMove_CheckedChanged(sender As Object, e As EventArgs) Handles ActivateAutoMove.CheckedChanged
        If ActivateAutoMove.Checked = True Then
            writeIni(File, "FILE AND FOLDER PATH", "Activate Auto Move", "True")
            DelDirChk.Checked = True
            DelDirChk.Enabled = True
        Else
            writeIni(File, "FILE AND FOLDER PATH", "Activate Auto Move", "False")
            DelDirChk.Checked = False
            DelDirChk.Enabled = False
            ' Renaming depends on auto move, so it is switched off too; that re-enters the
            ' renaming handler, which writes False.
            If ActivateAutomaticRenaming.Checked = True Then
                ActivateAutomaticRenaming.Checked = False
            End If
        End If
        Changed = True
    End Sub

    Private Sub DelDirChk_CheckedChanged(sender As Object, e As EventArgs) Handles DelDirChk.CheckedChanged
        If DelDirChk.Checked = True Then
            writeIni(File, "FILE AND FOLDER PATH", "Delete Folder", "True")
        Else
            writeIni(File, "FILE AND FOLDER PATH", "Delete Folder", "False")
        End If
        Changed = True
    End Sub

    Private Sub AddSubs_CheckedChanged(sender As Object, e As EventArgs) Handles AddSubs.CheckedChanged
        If AddSubs.Checked = True Then
            writeIni(File, "FILE AND FOLDER PATH", "Add SRT Files", "True")
        Else
            writeIni(File, "FILE AND FOLDER PATH", "Add SRT Files", "False")
        End If
        Changed = True
    End Sub

    ''' <summary>
    ''' Each localized label maps to one separator, e.g. SplitByLineSpace gives " - ". The label
    ''' text is written even when it matched none of them.
    ''' </summary>
    Private Sub SplitDropBox_TextChanged(sender As Object, e As EventArgs) Handles SplitDropBox.TextChanged
        If SplitDropBox.Text = ProgramLanguage.SplitByLine Then
            FileSpl = "-"
            SplitChange()
        ElseIf SplitDropBox.Text = ProgramLanguage.SplitByLineSpace Then
            FileSpl = " - "
            SplitChange()
        ElseIf SplitDropBox.Text = ProgramLanguage.SplitByDotSpace Then
            FileSpl = " . "
            SplitChange()
        ElseIf SplitDropBox.Text = ProgramLanguage.SplitByDot Then
            FileSpl = "."
            SplitChange()
        ElseIf SplitDropBox.Text = ProgramLanguage.SplitBySpace Then
            FileSpl = " "
            SplitChange()
        End If
        ' Stores the label, so reading it back depends on matching the same language's labels.
        writeIni(File, "TV SHOW INFO", "Filename Split", SplitDropBox.Text)
    End Sub

    ''' <summary>
    ''' Only an empty box or the exact token is saved, so partial typing such as "TT" leaves the
    ''' last valid value in the ini.
    ''' </summary>
    Private Sub TvTitleTokenBox_TextChanged(sender As Object, e As EventArgs) Handles TvTitleTokenBox.TextChanged
        If TvTitleTokenBox.Text = "" Or TvTitleTokenBox.Text = "TT$" Then
            writeIni(File, "TV SHOW INFO", "Tv Title", TvTitleTokenBox.Text)
        End If
    End Sub

    Private Sub SeasonTokenBox_TextChanged(sender As Object, e As EventArgs) Handles SeasonTokenBox.TextChanged
        ' Two tokens are accepted, as the settings help text lists them: SU$ for an upper-case
        ' season and sl$ for a lower-case one.
        If SeasonTokenBox.Text = "" Or SeasonTokenBox.Text = "SU$" Or SeasonTokenBox.Text = "sl$" Then
            writeIni(File, "TV SHOW INFO", "Season", SeasonTokenBox.Text)
        End If
    End Sub

    Private Sub EpisodeTokenBox_TextChanged(sender As Object, e As EventArgs) Handles EpisodeTokenBox.TextChanged
        ' Same rule as the season box: EU$ for upper case or el$ for lower case.
        If EpisodeTokenBox.Text = "" Or EpisodeTokenBox.Text = "EU$" Or EpisodeTokenBox.Text = "el$" Then
            writeIni(File, "TV SHOW INFO", "Episode", EpisodeTokenBox.Text)
        End If
    End Sub

    Private Sub EpisodeTitleTokenBox_TextChanged(sender As Object, e As EventArgs) Handles EpisodeTitleTokenBox.TextChanged
        ' Only an empty box or the exact ET$ token is saved.
        If EpisodeTitleTokenBox.Text = "" Or EpisodeTitleTokenBox.Text = "ET$" Then
            writeIni(File, "TV SHOW INFO", "Episode Title", EpisodeTitleTokenBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' This button also opens a folder browser. Setting the text fires OpenFilePath_TextChanged,
    ''' which writes the ini; Cancel changes nothing.
    ''' </summary>
    Private Sub BtnFilePath_Click(sender As Object, e As EventArgs) Handles BtnFilePath.Click

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            OpenFilePath.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub BtnFolderPath_Click(sender As Object, e As EventArgs) Handles BtnFolderPath.Click

        ' Setting the text fires OpenFolderPath_TextChanged, which saves the path and also makes
        ' automatic renaming allowed.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            OpenFolderPath.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' The same file under Application.StartupPath that the per-control writes go to.
        Settingsini.Load(File)

        If ThemeChanged = True Then
            ' Keys are reached by position: section 2, key 0 holds the theme name and key 1 its
            ' index. Reordering the ini file breaks this.
            Settingsini.Sections(2).Keys(0).Value = ThemeName
            Settingsini.Sections(2).Keys(1).Value = ProgramThemeIndex
        End If


        If LanguageChanged = True Then
            ' Section 1 holds the language name at key 0 and its index at key 1.
            Settingsini.Sections(1).Keys(0).Value = ProgramLangName
            Settingsini.Sections(1).Keys(1).Value = ProgramLangIndex

            ' The theme name is rewritten because the same theme now has a name in the other
            ' language; its index is unchanged.
            Settingsini.Sections(2).Keys(0).Value = ThemeName

        End If

        ' The file was loaded just before, so values written by the other handlers are kept when
        ' it is saved.
        Settingsini.Save(File)

        ' A new instance is started before this one exits, so it reads the saved settings at
        ' startup.
        If Changed = True Then
            System.Diagnostics.Process.Start(Application.ExecutablePath)
            Application.Exit()
        End If

        Close()
    End Sub
End Class
