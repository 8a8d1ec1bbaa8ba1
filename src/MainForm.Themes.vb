' Applies colour themes to the main window and to the program's other forms, and reads the saved
' language index. Each theme method fills a shared set of colour fields and then calls SetTheme,
' which copies those fields onto named controls. LoadThemes picks one theme method by comparing
' the stored Theme value with the theme names held in ProgramLanguage. Because every theme writes
' into the same fields, the order matters: the fields must be assigned before SetTheme reads them.
' LoadLanguageIndex is independent of the themes and reads one key from Settings.ini through the
' MadMilkman.Ini library.
Imports MadMilkman.Ini
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SetTheme chooses no colours; it only copies the current colour fields onto controls. A
    ''' caller must therefore assign every field first, or the controls get whatever values the
    ''' fields held before. Controls not named here keep their own colours whatever the theme. The
    ''' other forms are reached through Visual Basic default form instances, which are created on
    ''' first access, so a form is coloured before it is ever shown.
    ''' </summary>
    Public Sub SetTheme()
        BackColor = FormBackColor

        MenuStrip1.BackColor = MenuBackColor
        MenuStrip1.ForeColor = MenuForeColor
        FilesToolStripMenuItem.ForeColor = MenuForeColor
        ' The Files menu items are addressed by position, so the Files menu needs at least two
        ' drop-down items or Item(1) throws. Items after the second are never coloured, and
        ' reordering the items in the designer changes which ones get the theme.
        FilesToolStripMenuItem.DropDownItems.Item(0).BackColor = MenuBackColor
        FilesToolStripMenuItem.DropDownItems.Item(0).ForeColor = MenuForeColor
        FilesToolStripMenuItem.DropDownItems.Item(1).BackColor = MenuBackColor
        FilesToolStripMenuItem.DropDownItems.Item(1).ForeColor = MenuForeColor
        ' For these two top-level menu items only the text colour is set here.
        AboutToolStripMenuItem.ForeColor = MenuForeColor
        PatchNotesToolStripMenuItem.ForeColor = MenuForeColor

        ' Both list views share one pair of colours, so a theme cannot give the file list and the
        ' move list different looks.
        FileList.BackColor = ListViewBackColor
        FileList.ForeColor = ListViewForeColor
        MoveList.BackColor = ListViewBackColor
        MoveList.ForeColor = ListViewForeColor

        ' The four count labels use LabelColor, and the panels set just below use PanelColor. Each
        ' label should stay readable against its panel in every theme, e.g. Black on LightYellow
        ' in the normal theme.
        FileCountAVI.ForeColor = LabelColor
        FileCountMKV.ForeColor = LabelColor
        FileCountMP4.ForeColor = LabelColor
        FileCountSRT.ForeColor = LabelColor

        AVIPanel.BackColor = PanelColor
        MKVPanel.BackColor = PanelColor
        MP4Panel.BackColor = PanelColor
        SRTPanel.BackColor = PanelColor

        ' Every button on the main form uses the same back/fore pair. A button added to the form
        ' later must be added here, or it keeps its designer colours.
        BtnOpenFiles.BackColor = BtnBackColor
        BtnOpenFiles.ForeColor = BtnForeColor
        BtnOpenFolder.BackColor = BtnBackColor
        BtnOpenFolder.ForeColor = BtnForeColor
        BtnRename.BackColor = BtnBackColor
        BtnRename.ForeColor = BtnForeColor
        BtnClear.BackColor = BtnBackColor
        BtnClear.ForeColor = BtnForeColor
        BtnMoveList.BackColor = BtnBackColor
        BtnMoveList.ForeColor = BtnForeColor
        BtnRenameList.BackColor = BtnBackColor
        BtnRenameList.ForeColor = BtnForeColor
        BtnAutomaticRun.BackColor = BtnBackColor
        BtnAutomaticRun.ForeColor = BtnForeColor


        ' These status checkboxes use the checkbox pair rather than the label colour, so they
        ' carry a background fill. In the normal theme that fill is OrangeRed.
        FilesLoadedFromDirChkBox.BackColor = ChkBoxBackColor
        FilesLoadedFromDirChkBox.ForeColor = ChkBoxForeColor
        FilesRenamedChkBox.BackColor = ChkBoxBackColor
        FilesRenamedChkBox.ForeColor = ChkBoxForeColor
        AutoMoveListStartetChkBox.BackColor = ChkBoxBackColor
        AutoMoveListStartetChkBox.ForeColor = ChkBoxForeColor
        AllFilesMovedChkBox.BackColor = ChkBoxBackColor
        AllFilesMovedChkBox.ForeColor = ChkBoxForeColor
        ListClearedChkBox.BackColor = ChkBoxBackColor
        ListClearedChkBox.ForeColor = ChkBoxForeColor

        ' The settings form mixes four pairs: labels, combo boxes, text boxes and checkboxes each
        ' take their own fields, and SettingsInfo takes the rich-text pair.
        SettingsForm.BackColor = FormBackColor
        SettingsForm.ChooseLangLabel.ForeColor = LabelColor
        SettingsForm.ChooseLangBox.BackColor = ComboBoxBackColor
        SettingsForm.ChooseLangBox.ForeColor = ComboBoxForeColor
        SettingsForm.ChooseThemeLabel.ForeColor = LabelColor
        SettingsForm.ThemeBox.BackColor = ComboBoxBackColor
        SettingsForm.ThemeBox.ForeColor = ComboBoxForeColor
        SettingsForm.ChooseFilePathLabel.ForeColor = LabelColor
        SettingsForm.OpenFilePath.BackColor = EditBackColor
        SettingsForm.OpenFilePath.ForeColor = EditForeColor
        SettingsForm.ChoosePathLabel.ForeColor = LabelColor
        SettingsForm.OpenFolderPath.BackColor = EditBackColor
        SettingsForm.OpenFolderPath.ForeColor = EditForeColor
        SettingsForm.ActivateAutomaticRenaming.BackColor = ChkBoxBackColor
        SettingsForm.ActivateAutomaticRenaming.ForeColor = ChkBoxForeColor
        SettingsForm.AddSubdir.BackColor = ChkBoxBackColor
        SettingsForm.AddSubdir.ForeColor = ChkBoxForeColor
        SettingsForm.ShowZero.BackColor = ChkBoxBackColor
        SettingsForm.ShowZero.ForeColor = ChkBoxForeColor
        SettingsForm.ShowFilePath.BackColor = ChkBoxBackColor
        SettingsForm.ShowFilePath.ForeColor = ChkBoxForeColor
        SettingsForm.ActivateAutoMove.BackColor = ChkBoxBackColor
        SettingsForm.ActivateAutoMove.ForeColor = ChkBoxForeColor
        SettingsForm.DelDirChk.BackColor = ChkBoxBackColor
        SettingsForm.DelDirChk.ForeColor = ChkBoxForeColor
        SettingsForm.AddSubs.BackColor = ChkBoxBackColor
        SettingsForm.AddSubs.ForeColor = ChkBoxForeColor
        SettingsForm.FilenameSplitLabel.ForeColor = LabelColor
        SettingsForm.SplitDropBox.BackColor = ComboBoxBackColor
        SettingsForm.SplitDropBox.ForeColor = ComboBoxForeColor
        SettingsForm.FilenameTokenLabel.ForeColor = LabelColor
        SettingsForm.TvTitleTokenBox.BackColor = EditBackColor
        SettingsForm.TvTitleTokenBox.ForeColor = EditForeColor
        SettingsForm.SeasonTokenBox.BackColor = EditBackColor
        SettingsForm.SeasonTokenBox.ForeColor = EditForeColor
        SettingsForm.EpisodeTokenBox.BackColor = EditBackColor
        SettingsForm.EpisodeTokenBox.ForeColor = EditForeColor
        SettingsForm.EpisodeTitleTokenBox.BackColor = EditBackColor
        SettingsForm.EpisodeTitleTokenBox.ForeColor = EditForeColor
        SettingsForm.SettingsInfo.BackColor = RichTxTBackColor
        SettingsForm.SettingsInfo.ForeColor = RichTxTForeColor
        SettingsForm.BtnFilePath.BackColor = BtnBackColor
        SettingsForm.BtnFilePath.ForeColor = BtnForeColor
        SettingsForm.BtnFolderPath.BackColor = BtnBackColor
        SettingsForm.BtnFolderPath.ForeColor = BtnForeColor
        SettingsForm.BtnOk.BackColor = BtnBackColor
        SettingsForm.BtnOk.ForeColor = BtnForeColor

        AboutForm.BackColor = FormBackColor
        ' Only LinkColor and ActiveLinkColor are themed on the link labels. Their visited-link
        ' colour is never touched here, so a link that has been clicked may show a colour from
        ' outside the theme.
        AboutForm.Licens.BackColor = RichTxTBackColor
        AboutForm.Licens.ForeColor = RichTxTForeColor
        AboutForm.PrgName.ForeColor = LabelColor
        AboutForm.Version.ForeColor = LabelColor
        AboutForm.LabEmail.ForeColor = LabelColor
        AboutForm.Email.LinkColor = LinkColor
        AboutForm.Email.ActiveLinkColor = LinkActivationColor
        AboutForm.TvMaze.LinkColor = LinkColor
        AboutForm.TvMaze.ActiveLinkColor = LinkActivationColor
        AboutForm.TvMazeApi.LinkColor = LinkColor
        AboutForm.TvMazeApi.ActiveLinkColor = LinkActivationColor
        AboutForm.CCBYSA.LinkColor = LinkColor
        AboutForm.CCBYSA.ActiveLinkColor = LinkActivationColor
        AboutForm.Credit.ForeColor = LabelColor
        AboutForm.MadMilkIni.LinkColor = LinkColor
        AboutForm.MadMilkIni.ActiveLinkColor = LinkActivationColor
        AboutForm.DotUpdater.LinkColor = LinkColor
        AboutForm.DotUpdater.ActiveLinkColor = LinkActivationColor
        AboutForm.Donate.LinkColor = LinkColor
        AboutForm.Donate.ActiveLinkColor = LinkActivationColor
        AboutForm.BtnClose.BackColor = BtnBackColor
        AboutForm.BtnClose.ForeColor = BtnForeColor
        AboutForm.BtnVersionCheck.BackColor = BtnBackColor
        AboutForm.BtnVersionCheck.ForeColor = BtnForeColor

        PatchForm.BackColor = FormBackColor
        PatchForm.Notes.BackColor = RichTxTBackColor
        PatchForm.Notes.ForeColor = RichTxTForeColor

        ' Only the form background and its checked list box are themed on this form.
        SubLangForm.BackColor = FormBackColor

        SubLangForm.LanguageBox.BackColor = ChkListBoxBackColor
        SubLangForm.LanguageBox.ForeColor = ChkListBoxForeColor

        AddFileForm.BackColor = FormBackColor
        AddFileForm.TvShowTitleLabel.ForeColor = LabelColor
        AddFileForm.TVShowTitle.ForeColor = LabelColor
        AddFileForm.AutoCopyToLabel.ForeColor = LabelColor
        AddFileForm.CopyTo.ForeColor = LabelColor
        AddFileForm.NewPath.BackColor = EditBackColor
        AddFileForm.NewPath.ForeColor = EditForeColor
        ' AutoMoveList takes the list-view pair, so it matches the two lists on the main form.
        AddFileForm.AutoMoveList.BackColor = ListViewBackColor
        AddFileForm.AutoMoveList.ForeColor = ListViewForeColor
        AddFileForm.BtnFilePath.BackColor = BtnBackColor
        AddFileForm.BtnFilePath.ForeColor = BtnForeColor
        AddFileForm.BtnEdit.BackColor = BtnBackColor
        AddFileForm.BtnEdit.ForeColor = BtnForeColor
        AddFileForm.BtnDelete.BackColor = BtnBackColor
        AddFileForm.BtnDelete.ForeColor = BtnForeColor
        AddFileForm.BtnNewPath.BackColor = BtnBackColor
        AddFileForm.BtnNewPath.ForeColor = BtnForeColor

        ' On this form only the labels and the move button are themed. Its other controls keep
        ' their designer colours.
        FileMoveForm.BackColor = FormBackColor
        FileMoveForm.FileNameLabel.ForeColor = LabelColor
        FileMoveForm.FileSizeLabel.ForeColor = LabelColor
        FileMoveForm.MoveFromLabel.ForeColor = LabelColor
        FileMoveForm.MoveToLabel.ForeColor = LabelColor

        FileMoveForm.PercentLabel.ForeColor = LabelColor
        FileMoveForm.FileCountLabel.ForeColor = LabelColor
        FileMoveForm.BtnMove.BackColor = BtnBackColor
        FileMoveForm.BtnMove.ForeColor = BtnForeColor

        ' Unlike the other forms, this form's own BackColor is not set here, so only its two lists
        ' change with the theme.
        AutomaticRenamingForm.TaskListBox.BackColor = ChkListBoxBackColor
        AutomaticRenamingForm.TaskListBox.ForeColor = ChkListBoxForeColor
        AutomaticRenamingForm.LogList.BackColor = RichTxTBackColor
        AutomaticRenamingForm.LogList.ForeColor = RichTxTForeColor
    End Sub

    ''' <summary>
    ''' Every theme method has the same shape: it assigns all 21 control colour fields, calls
    ''' SetTheme, and then sets three text colours. A new theme must assign all 21 fields. Any field
    ''' it skips keeps the value left by the previously applied theme, so the result would depend on
    ''' which theme ran before.
    ''' </summary>
    Public Sub NormalTheme()
        BtnBackColor = Color.Snow
        BtnForeColor = Color.Black
        ChkBoxBackColor = Color.OrangeRed
        ChkBoxForeColor = Color.Black
        ChkListBoxBackColor = Color.LightYellow
        ChkListBoxForeColor = Color.Black
        ComboBoxBackColor = Color.LightYellow
        ComboBoxForeColor = Color.Black
        EditBackColor = Color.LightYellow
        EditForeColor = Color.Black
        FormBackColor = Color.Snow
        LabelColor = Color.Black
        LinkColor = Color.Blue
        LinkActivationColor = Color.Red
        ListViewBackColor = Color.LightYellow
        ListViewForeColor = Color.Black
        MenuBackColor = Color.Snow
        MenuForeColor = Color.Black
        PanelColor = Color.LightYellow
        ' The rich-text boxes are coloured in reverse here: Snow text on an OrangeRed fill. In
        ' this theme they take the same fill as the checkboxes.
        RichTxTBackColor = Color.OrangeRed
        RichTxTForeColor = Color.Snow
        SetTheme()
        ' SetTheme does not read these three fields, so assigning them after the call is harmless.
        ' They only take effect where other code reads them.
        NormalTxTColor = Color.Black
        SuccessfulColor = Color.Green
        ErrorCodeColor = Color.Red
    End Sub

    ''' <summary>
    ''' In this theme the form and menu backgrounds are Black, while almost every control is
    ''' DarkOrange with Black text. Links are White so they stand apart from the DarkOrange labels.
    ''' </summary>
    Public Sub BlackTheme()
        BtnBackColor = Color.DarkOrange
        BtnForeColor = Color.Black
        ChkBoxBackColor = Color.DarkOrange
        ChkBoxForeColor = Color.Black
        ChkListBoxBackColor = Color.DarkOrange
        ChkListBoxForeColor = Color.Black
        ComboBoxBackColor = Color.DarkOrange
        ComboBoxForeColor = Color.Black
        EditBackColor = Color.DarkOrange
        EditForeColor = Color.Black
        FormBackColor = Color.Black
        LabelColor = Color.DarkOrange
        LinkColor = Color.White
        LinkActivationColor = Color.Red
        ListViewBackColor = Color.DarkOrange
        ListViewForeColor = Color.Black
        MenuBackColor = Color.Black
        MenuForeColor = Color.DarkOrange
        PanelColor = Color.DarkOrange
        RichTxTBackColor = Color.DarkOrange
        RichTxTForeColor = Color.Black
        SetTheme()
        NormalTxTColor = Color.Black
        ' SuccessfulColor is White here instead of the Green used by several other themes, and
        ' ErrorCodeColor is Brown.
        SuccessfulColor = Color.White
        ErrorCodeColor = Color.Brown
    End Sub

    ''' <summary>
    ''' In this theme the form and menus are DodgerBlue and the controls are the lighter SkyBlue,
    ''' all with Black text.
    ''' </summary>
    Public Sub BlueTheme()
        BtnBackColor = Color.SkyBlue
        BtnForeColor = Color.Black
        ChkBoxBackColor = Color.SkyBlue
        ChkBoxForeColor = Color.Black
        ChkListBoxBackColor = Color.SkyBlue
        ChkListBoxForeColor = Color.Black
        ComboBoxBackColor = Color.SkyBlue
        ComboBoxForeColor = Color.Black
        EditBackColor = Color.SkyBlue
        EditForeColor = Color.Black
        FormBackColor = Color.DodgerBlue
        LabelColor = Color.Black
        LinkColor = Color.Blue
        LinkActivationColor = Color.Yellow
        ListViewBackColor = Color.SkyBlue
        ListViewForeColor = Color.Black
        MenuBackColor = Color.DodgerBlue
        MenuForeColor = Color.Black
        PanelColor = Color.SkyBlue
        RichTxTBackColor = Color.SkyBlue
        RichTxTForeColor = Color.Black
        SetTheme()
        NormalTxTColor = Color.Black
        SuccessfulColor = Color.DarkBlue
        ErrorCodeColor = Color.Red
    End Sub

    ''' <summary>
    ''' The input controls (checkboxes, combo boxes and text boxes) get White backgrounds with
    ''' DarkRed text, the reverse of the buttons and lists, which are DarkRed with White text.
    ''' </summary>
    Public Sub ChristmasTheme()
        BtnBackColor = Color.DarkRed
        BtnForeColor = Color.White
        ChkBoxBackColor = Color.White
        ChkBoxForeColor = Color.DarkRed
        ChkListBoxBackColor = Color.DarkRed
        ChkListBoxForeColor = Color.White
        ComboBoxBackColor = Color.White
        ComboBoxForeColor = Color.DarkRed
        EditBackColor = Color.White
        EditForeColor = Color.DarkRed
        FormBackColor = Color.DarkRed
        LabelColor = Color.White
        LinkColor = Color.White
        LinkActivationColor = Color.Yellow
        ListViewBackColor = Color.DarkRed
        ListViewForeColor = Color.White
        MenuBackColor = Color.DarkRed
        MenuForeColor = Color.White
        PanelColor = Color.DarkRed
        RichTxTBackColor = Color.DarkRed
        RichTxTForeColor = Color.White
        SetTheme()
        ' This theme and the dark theme set NormalTxTColor to White, matching their dark
        ' backgrounds. The other themes use Black.
        NormalTxTColor = Color.White
        SuccessfulColor = Color.Yellow
        ErrorCodeColor = Color.DeepSkyBlue
    End Sub

    ''' <summary>
    ''' Dark surfaces use two greys: DarkSlateGray for the form, menus, buttons and rich text, and
    ''' DimGray for the remaining controls. All text is White.
    ''' </summary>
    Public Sub DarkTheme()
        BtnBackColor = Color.DarkSlateGray
        BtnForeColor = Color.White
        ChkBoxBackColor = Color.DimGray
        ChkBoxForeColor = Color.White
        ChkListBoxBackColor = Color.DimGray
        ChkListBoxForeColor = Color.White
        ComboBoxBackColor = Color.DimGray
        ComboBoxForeColor = Color.White
        EditBackColor = Color.DimGray
        EditForeColor = Color.White
        FormBackColor = Color.DarkSlateGray
        LabelColor = Color.White
        LinkColor = Color.Yellow
        LinkActivationColor = Color.White
        ListViewBackColor = Color.DimGray
        ListViewForeColor = Color.White
        MenuBackColor = Color.DarkSlateGray
        MenuForeColor = Color.White
        PanelColor = Color.DimGray
        RichTxTBackColor = Color.DarkSlateGray
        RichTxTForeColor = Color.White
        SetTheme()
        NormalTxTColor = Color.White
        SuccessfulColor = Color.Blue
        ErrorCodeColor = Color.DarkRed
    End Sub

    ''' <summary>
    ''' In this theme the form, menus and rich text are OliveDrab, and the other controls are
    ''' DarkKhaki. The three text colours match the normal theme.
    ''' </summary>
    Public Sub MilitaryTheme()
        BtnBackColor = Color.DarkKhaki
        BtnForeColor = Color.Black
        ChkBoxBackColor = Color.DarkKhaki
        ChkBoxForeColor = Color.Black
        ChkListBoxBackColor = Color.DarkKhaki
        ChkListBoxForeColor = Color.Black
        ComboBoxBackColor = Color.DarkKhaki
        ComboBoxForeColor = Color.Black
        EditBackColor = Color.DarkKhaki
        EditForeColor = Color.Black
        FormBackColor = Color.OliveDrab
        LabelColor = Color.Black
        LinkColor = Color.Blue
        LinkActivationColor = Color.Red
        ListViewBackColor = Color.DarkKhaki
        ListViewForeColor = Color.Black
        MenuBackColor = Color.OliveDrab
        MenuForeColor = Color.Black
        PanelColor = Color.DarkKhaki
        RichTxTBackColor = Color.OliveDrab
        RichTxTForeColor = Color.Black
        SetTheme()
        NormalTxTColor = Color.Black
        SuccessfulColor = Color.Green
        ErrorCodeColor = Color.Red
    End Sub

    ''' <summary>
    ''' In this theme the form and menus are MediumVioletRed, the controls are HotPink, and all
    ''' control text is White. NormalTxTColor stays Black, unlike the White control text.
    ''' </summary>
    Public Sub PinkTheme()
        BtnBackColor = Color.HotPink
        BtnForeColor = Color.White
        ChkBoxBackColor = Color.HotPink
        ChkBoxForeColor = Color.White
        ChkListBoxBackColor = Color.HotPink
        ChkListBoxForeColor = Color.White
        ComboBoxBackColor = Color.HotPink
        ComboBoxForeColor = Color.White
        EditBackColor = Color.HotPink
        EditForeColor = Color.White
        FormBackColor = Color.MediumVioletRed
        LabelColor = Color.White
        LinkColor = Color.Yellow
        LinkActivationColor = Color.Red
        ListViewBackColor = Color.HotPink
        ListViewForeColor = Color.White
        MenuBackColor = Color.MediumVioletRed
        MenuForeColor = Color.White
        PanelColor = Color.HotPink
        RichTxTBackColor = Color.HotPink
        RichTxTForeColor = Color.White
        SetTheme()
        NormalTxTColor = Color.Black
        SuccessfulColor = Color.Green
        ErrorCodeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Theme is compared in turn with the seven theme names in ProgramLanguage, and the first match
    ''' runs its theme method. For example, if Theme equals TemaBoxTxTDark, DarkTheme assigns its 21
    ''' fields and calls SetTheme. If Theme matches none of the names, nothing runs and every
    ''' control keeps its current colours. The ProgramLanguage names must already be loaded before
    ''' this is called, or the comparisons run against whatever those fields hold.
    ''' </summary>
    Public Sub LoadThemes()
        If Theme = ProgramLanguage.TemaBoxTxTNormal Then
            NormalTheme()
        ElseIf Theme = ProgramLanguage.TemaBoxTxTBlue Then
            BlueTheme()
        ElseIf Theme = ProgramLanguage.TemaBoxTxTChristmas Then
            ChristmasTheme()
        ElseIf Theme = ProgramLanguage.TemaBoxTxTDark Then
            DarkTheme()
        ElseIf Theme = ProgramLanguage.TemaBoxTxTMilitary Then
            MilitaryTheme()
        ElseIf Theme = ProgramLanguage.TemaBoxTxTBlack Then
            BlackTheme()
        ElseIf Theme = ProgramLanguage.TemaBoxTxTPink Then
            PinkTheme()
        End If
    End Sub

    Public Sub LoadLanguageIndex()
        ' The IniOptions set UTF-8 encoding, so the file is decoded as UTF-8 whatever encoding it
        ' was saved in.
        Dim Config = New IniFile(New IniOptions With {.Encoding = System.Text.Encoding.UTF8})
        ' Settings.ini is read from the program's own folder, whatever the current directory.
        Config.Load(appPath & "\Settings.ini")

        ' The section is chosen by position, not by name. The file must hold at least two
        ' sections, and the wanted key must sit in the second one; reordering the sections in the
        ' file makes this read the wrong section.
        Dim SettingsSection = Config.Sections(1)

        ' The Boolean result of TryParseValue is ignored, so a value that cannot be parsed raises
        ' no error here.
        SettingsSection.Keys("Language Index").TryParseValue(LanguageIndex)
    End Sub
End Class
