''' <summary>
''' Holds the program's user-visible strings as shared String properties and fills them in one of
''' two languages. EnglishLang and DanishLang fill the same strings, and also set captions,
''' positions, tooltips and list items on the program's forms through their default instances.
''' Whichever sub ran last decides the language of both the stored strings and the form text. The
''' properties are process-wide state and stay Nothing until one of the subs has run. Both subs
''' append to SettingsInfo and to the combo and list boxes rather than replacing their contents, so
''' those controls must be empty before a call or the entries appear twice.
''' </summary>
Public Class ProgramLanguage

#Region "Col Language"
    ''' <summary>
    ''' Both subs set the online and offline texts to the same words, "Online" and "Offline". A
    ''' comparison against these values therefore behaves the same in either language.
    ''' </summary>
    Public Shared Property NetStatusOnline As String
    Public Shared Property NetStatusOffline As String
    Public Shared Property FormStatus As String
    ''' <summary>
    ''' Forms a progress message around a count when joined with AddTxTFileToList or
    ''' AddTxTFilesToList. For example, "Working... [Adding " &amp; 12 &amp; " files to list]" gives
    ''' "Working... [Adding 12 files to list]". The singular closing half gives "... [Adding 1 file
    ''' to list]".
    ''' </summary>
    Public Shared Property AddTxTWorkingAdding As String
    Public Shared Property AddTxTFileToList As String
    Public Shared Property AddTxTFilesToList As String
    ''' <summary>
    ''' Opens the completion form of the same message and shares the two closing halves above. For
    ''' example, "Done! [Added " &amp; 3 &amp; " files to list]" gives "Done! [Added 3 files to
    ''' list]".
    ''' </summary>
    Public Shared Property AddTxTDoneAdding As String
#End Region

#Region "MainFormText"
    ''' <summary>
    ''' Header texts for the rename list. The subs only fill these strings and set no column header
    ''' directly, so a header shows the new language only where other code reads these values.
    ''' </summary>
    Public Shared Property FilListFileNameCol As String
    Public Shared Property FilListExtCol As String
    Public Shared Property FilListFilePathCol As String
    Public Shared Property FilListNewFileNameCol As String
    Public Shared Property FilListSRTLangCol As String
    Public Shared Property FilListStatusCol As String
    ''' <summary>
    ''' Header texts for the auto move list, stored in the same way as the rename list headers
    ''' above.
    ''' </summary>
    Public Shared Property MoveListTvShowCol As String
    Public Shared Property MoveListFileToMoveCol As String
    Public Shared Property MoveListMoveFromDirCol As String
    Public Shared Property MoveListMoveToDirCol As String
    Public Shared Property MoveListStatusCol As String
    ''' <summary>
    ''' Each file type has two strings. The ...TxT variant is the complete "N/A" placeholder, which
    ''' the subs also write straight to MainForm's FileCount label. The plain variant ends in "| ",
    ''' so appending a number completes it: "AVI Files | " &amp; 7 gives "AVI Files | 7".
    ''' </summary>
    Public Shared Property LangCountAVI As String
    Public Shared Property LangCountAVITxT As String
    Public Shared Property LangCountMKV As String
    Public Shared Property LangCountMKVTxT As String
    Public Shared Property LangCountMP4 As String
    Public Shared Property LangCountMP4TxT As String
    Public Shared Property LangCountSRT As String
    Public Shared Property LangCountSRTTxT As String
    ''' <summary>
    ''' Status texts for the episode lookup. In each language GetTvInfoSubLang holds the same text
    ''' as SRTNoLang, and GetTvInfoOffline holds the same word as NetStatusOffline.
    ''' </summary>
    Public Shared Property GetTvInfoSubLang As String
    Public Shared Property GetTvInfoError As String
    Public Shared Property GetTvInfoNoInfo As String
    Public Shared Property GetTvInfoConnectionOffline As String
    Public Shared Property GetTvInfoNoTitle As String
    Public Shared Property GetTvInfoOffline As String
    ''' <summary>
    ''' Ends with "|", the separator the file dialog Filter format puts between a description and
    ''' its patterns. Appending a pattern list to this text completes one filter entry.
    ''' </summary>
    Public Shared Property ValidFiles As String
    Public Shared Property MSGNewUpdate As String
    ''' <summary>
    ''' Starts in lower case with no leading space in both languages, so it is the tail of a
    ''' sentence. Joining it to a title needs an explicit space. MSGWantToEdit2 is the short
    ''' companion question.
    ''' </summary>
    Public Shared Property MSGWantToEdit1 As String
    Public Shared Property MSGWantToEdit2 As String
#End Region

#Region "SRTRenamerClass"
    ''' <summary>
    ''' Per-file status texts for subtitle renaming. SRTError starts with a "◄" arrow, so when
    ''' placed after other text in a cell it points back at that text.
    ''' </summary>
    Public Shared Property SRTAutoRename As String
    Public Shared Property SRTNoLang As String
    Public Shared Property ReNamedOk As String
    Public Shared Property SRTError As String
#End Region

#Region "SettingsForm"
    Public Shared Property SettingsInfoTxT As String
    ''' <summary>
    ''' Each of these holds the same text that is added to SettingsForm.ChooseLangBox, so the
    ''' selected item can be matched against the property in the active language. In Danish the
    ''' English entry reads "Engelsk".
    ''' </summary>
    Public Shared Property LangBoxTxTDanish As String
    Public Shared Property LangBoxTxTEnglish As String
    ''' <summary>
    ''' Like the language names, each theme property stores exactly the text of its ThemeBox entry.
    ''' The order in which the entries are added differs between the two subs, so only the text
    ''' identifies a theme in both languages.
    ''' </summary>
    Public Shared Property TemaBoxTxTBlack As String
    Public Shared Property TemaBoxTxTBlue As String
    Public Shared Property TemaBoxTxTChristmas As String
    Public Shared Property TemaBoxTxTDark As String
    Public Shared Property TemaBoxTxTMilitary As String
    Public Shared Property TemaBoxTxTNormal As String
    Public Shared Property TemaBoxTxTPink As String
    ''' <summary>
    ''' The four symbolic split patterns are identical in both languages. Only SplitBySpace changes,
    ''' between "[SPACE]" and "[MELLEMRUM]", so a stored value matches it only under the language
    ''' that wrote it.
    ''' </summary>
    Public Shared Property SplitByLine As String
    Public Shared Property SplitByLineSpace As String
    Public Shared Property SplitByDotSpace As String
    Public Shared Property SplitByDot As String
    Public Shared Property SplitBySpace As String
    Public Shared Property ActivateAutoRunMsg As String
#End Region

#Region "AboutForm"
    ''' <summary>
    ''' A prefix ending in ": ", with a version number appended after it.
    ''' </summary>
    Public Shared Property PrgVersionTxT As String
    ''' <summary>
    ''' Two captions for the same button. BtnVerCheck is also written to AboutForm.BtnVersionCheck
    ''' when a language is applied, and BtnVerCheckNew is the alternative caption.
    ''' </summary>
    Public Shared Property BtnVerCheck As String
    Public Shared Property BtnVerCheckNew As String
    Public Shared Property NewestVersion As String
    ''' <summary>
    ''' Ends with "causes : ", and Error1 and Error2 supply the numbered causes "1) ..." and "2)
    ''' ..." that follow it.
    ''' </summary>
    Public Shared Property AnErrorOccurred As String
    Public Shared Property ErrorTxT As String
    Public Shared Property Error1 As String
    Public Shared Property Error2 As String
#End Region

#Region "SubLangForm"
    ''' <summary>
    ''' Inside this class, an unqualified MsgBox refers to this String property and not to the
    ''' Interaction.MsgBox function.
    ''' </summary>
    Public Shared Property MsgBox As String
    Public Shared Property SubLang As String
    ''' <summary>
    ''' Starts in lower case, so it reads as the tail of a sentence that follows a subtitle language
    ''' name.
    ''' </summary>
    Public Shared Property HasAllReady As String
#End Region

#Region "AddFileForm"
    ''' <summary>
    ''' A bracketed placeholder for a path that has not been chosen yet.
    ''' </summary>
    Public Shared Property NoDirChosen As String
    Public Shared Property TVShowCol As String
    Public Shared Property MoveToPathCol As String
    Public Shared Property MsgBoxWarning As String
    Public Shared Property NotTheSameFolder As String
    Public Shared Property Question As String
    ''' <summary>
    ''' WantToDel and FromTheList carry no surrounding spaces, so they wrap a show name into one
    ''' question only when spaces are inserted. For example, WantToDel &amp; " X " &amp; FromTheList
    ''' gives "You want to delete the show X from the list?".
    ''' </summary>
    Public Shared Property WantToDel As String
    Public Shared Property FromTheList As String
    ''' <summary>
    ''' Two captions for the edit button. BtnEditTxT1 matches the caption the subs give
    ''' AddFileForm.BtnEdit, and BtnEditTxT2 is the cancel caption.
    ''' </summary>
    Public Shared Property BtnEditTxT1 As String
    Public Shared Property BtnEditTxT2 As String
#End Region

#Region "FileMoveForm"
    ''' <summary>
    ''' Each label has a pair of strings. The TxT1 variant is the full "[NO DATA]" text, and the
    ''' TxT2 variant is the bare prefix, such as "File Name : ", that a real value is appended to.
    ''' </summary>
    Public Shared Property FileNameLabelTxT1 As String
    Public Shared Property FileNameLabelTxT2 As String
    Public Shared Property FileSizeLabelTxT1 As String
    Public Shared Property FileSizeLabelTxT2 As String
    Public Shared Property MoveFromLabelTxT1 As String
    Public Shared Property MoveFromLabelTxT2 As String
    Public Shared Property MoveToLabelTxT1 As String
    Public Shared Property MoveToLabelTxT2 As String
    ''' <summary>
    ''' The starting text for the progress label, at 0%.
    ''' </summary>
    Public Shared Property PercentLabelTxT As String
    ''' <summary>
    ''' Opens a bracket after a zero count, "Files moved [ 0 / ", which leaves the total and the
    ''' closing bracket to be appended.
    ''' </summary>
    Public Shared Property FileCountLabelTxT1 As String
    Public Shared Property FileCountLabelTxT2 As String
    Public Shared Property OKStatusTxT As String
#End Region

#Region "AutomaticRenamingForm"
    ''' <summary>
    ''' Status lines for the automatic run, padded with dots before "[OK]". They follow the same
    ''' order as the five task list items and the five MainForm check boxes the subs caption, plus a
    ''' final AllDoneTxT.
    ''' </summary>
    Public Shared Property OpenfolderTxT As String
    Public Shared Property RenamingTxT As String
    Public Shared Property MovingTxT As String
    Public Shared Property AllFilesMoveTxT As String
    Public Shared Property ListClearedTxT As String
    Public Shared Property AllDoneTxT As String
#End Region

#Region "English Language"
    ''' <summary>
    ''' Applies the English strings by writing the ProgramLanguage properties and by writing
    ''' directly to controls on MainForm, SettingsForm, AboutForm, PatchForm, SubLangForm,
    ''' AddFileForm, FileMoveForm and AutomaticRenamingForm. It reaches these forms through their VB
    ''' default instances, so touching one creates it if none exists yet. A separately constructed
    ''' New SettingsForm would not receive this text.
    ''' </summary>
    Public Shared Sub EnglishLang()
        ProgramLanguage.FormStatus = "Status"
        ProgramLanguage.AddTxTWorkingAdding = "Working... [Adding "
        ProgramLanguage.AddTxTFileToList = " file to list]"
        ProgramLanguage.AddTxTFilesToList = " files to list]"
        ProgramLanguage.AddTxTDoneAdding = "Done! [Added "
        ' Menu captions are written straight to MainForm and are not stored in properties, so
        ' nothing here keeps them for later reuse.
        MainForm.FilesToolStripMenuItem.Text = "Files"
        MainForm.AboutToolStripMenuItem.Text = "About"
        MainForm.PatchNotesToolStripMenuItem.Text = "Patch Notes"
        MainForm.SettingsToolStripMenuItem.Text = "Settings"
        MainForm.ExitToolStripMenuItem.Text = "Exit"
        ProgramLanguage.FilListFileNameCol = "FileName"
        ProgramLanguage.FilListExtCol = "EXT"
        ProgramLanguage.FilListFilePathCol = "FilePath"
        ProgramLanguage.FilListNewFileNameCol = "New FileName"
        ProgramLanguage.FilListSRTLangCol = "SRT Lang."
        ProgramLanguage.FilListStatusCol = "Status"
        ProgramLanguage.MoveListTvShowCol = "TV Show"
        ProgramLanguage.MoveListFileToMoveCol = "File To Move"
        ProgramLanguage.MoveListMoveFromDirCol = "Move From Dir"
        ProgramLanguage.MoveListMoveToDirCol = "Move To Dir"
        ProgramLanguage.MoveListStatusCol = "Status"
        ProgramLanguage.GetTvInfoSubLang = "No Language Selected!"
        ProgramLanguage.GetTvInfoError = "Show / Episode Don't Exsist in TVMAZE DB!"
        ProgramLanguage.GetTvInfoNoInfo = "No information!"
        ProgramLanguage.GetTvInfoConnectionOffline = "Connection Status : OFFLINE!"
        ProgramLanguage.GetTvInfoNoTitle = "No Titel Found"
        ProgramLanguage.GetTvInfoOffline = "Offline"
        ProgramLanguage.NetStatusOnline = "Online"
        ProgramLanguage.NetStatusOffline = "Offline"
        ' Sets the label to the placeholder at once. The same placeholder is kept in
        ' LangCountAVITxT, which lets the label be reset later without knowing the language. The
        ' trailing "| " prefix is kept for use with a count.
        MainForm.FileCountAVI.Text = "AVI Files | N/A"
        ProgramLanguage.LangCountAVITxT = "AVI Files | N/A"
        ProgramLanguage.LangCountAVI = "AVI Files | "
        MainForm.FileCountMKV.Text = "MKV Files | N/A"
        ProgramLanguage.LangCountMKVTxT = "MKV Files | N/A"
        ProgramLanguage.LangCountMKV = "MKV Files | "
        MainForm.FileCountMP4.Text = "MP4 Files | N/A"
        ProgramLanguage.LangCountMP4TxT = "MP4 Files | N/A"
        ProgramLanguage.LangCountMP4 = "MP4 Files | "
        MainForm.FileCountSRT.Text = "SRT Files | N/A"
        ProgramLanguage.LangCountSRTTxT = "SRT Files | N/A"
        ProgramLanguage.LangCountSRT = "SRT Files | "
        ProgramLanguage.ValidFiles = "Valid files|"
        ProgramLanguage.MSGNewUpdate = "New update available! - To update got to the menu >>ABOUT<< "
        ProgramLanguage.MSGWantToEdit1 = "is allready in the auto move list, want to edit it?"
        ProgramLanguage.MSGWantToEdit2 = "Want to Edit AutoMove info?"
        ' Button and check box captions on MainForm. The five check box texts match, in order, the
        ' automatic run steps listed further down.
        MainForm.BtnOpenFiles.Text = "Open Files"
        MainForm.BtnOpenFolder.Text = "Open Folder"
        MainForm.BtnRename.Text = "Rename Files"
        MainForm.BtnClear.Text = "Clear List"
        MainForm.BtnMoveList.Text = "Go To Auto Move List"
        MainForm.BtnRenameList.Text = "Back To Rename List"
        MainForm.BtnAutomaticRun.Text = "Automatic Run"
        MainForm.FilesLoadedFromDirChkBox.Text = "Files Loaded From Dir!"
        MainForm.FilesRenamedChkBox.Text = "Files Renamed!"
        MainForm.AutoMoveListStartetChkBox.Text = "Auto Move List Startet!"
        MainForm.AllFilesMovedChkBox.Text = "All Files Moved!"
        MainForm.ListClearedChkBox.Text = "List Cleared!"
        ProgramLanguage.SRTAutoRename = "Auto Renamed!"
        ProgramLanguage.SRTNoLang = "No Language Selected!"
        ProgramLanguage.ReNamedOk = "Renamed [OK]"
        ProgramLanguage.SRTError = "◄ ERROR!"
        SettingsForm.Text = "T:R:S - Settings"
        ' The help text is built with AppendText, and every piece ends in vbNewLine. The leading
        ' blank line separates this text from anything already in the box. Because nothing is
        ' cleared first, a second call would add a second copy of the whole block.
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("FILENAME TOKENS LIST" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("Shows the following in the filename :" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("TT$ = Shows Tv Title." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("SU$ / sl$ = SU$ : Stands for season uppercase : S." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("sl$ : Stands for season lowercase : s." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("EU$ / el$ = EU$ : Stands for episode uppercase : E." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("el$ : Stands for episode lowercase : e." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("ET$ = Shows the episode title." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("If any field is BLANK then it won't show the content." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("If you change any settings it will be saved automatically!" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("- Theme, File Path, Folder Path and Subdir settings changes instantly." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("NOTE!: " + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("- If you change the THEME, it will clear the file list! and so will the SHOW 0 option!" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("Changeing the following options will reload the program :" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("Show SRT, Show Filepath column and Delete folder after file move." + vbNewLine)
        ' Each label and its combo box are positioned in pairs for each language. Here the label
        ' sits at x 12 and the box at x 139, while DanishLang uses x 31 and x 120 for its shorter
        ' label.
        SettingsForm.ChooseLangBox.Location = New Point(139, 8)
        ' Each item's text is added to the box and stored in the matching property, so the two
        ' always hold the same string within one language.
        SettingsForm.ChooseLangBox.Items.Add("Danish")
        ProgramLanguage.LangBoxTxTDanish = "Danish"
        SettingsForm.ChooseLangBox.Items.Add("English")
        ProgramLanguage.LangBoxTxTEnglish = "English"
        ' English adds the themes in alphabetical order, placing Dark at index 3 and Pink at index
        ' 6. DanishLang puts Lyserød (Pink) at index 3, so a position in this box does not name
        ' the same theme in both languages.
        SettingsForm.ThemeBox.Location = New Point(151, 42)
        SettingsForm.ThemeBox.Items.Add("Black Theme")
        ProgramLanguage.TemaBoxTxTBlack = "Black Theme"
        SettingsForm.ThemeBox.Items.Add("Blue Theme")
        ProgramLanguage.TemaBoxTxTBlue = "Blue Theme"
        SettingsForm.ThemeBox.Items.Add("Christmas Theme")
        ProgramLanguage.TemaBoxTxTChristmas = "Christmas Theme"
        SettingsForm.ThemeBox.Items.Add("Dark Theme")
        ProgramLanguage.TemaBoxTxTDark = "Dark Theme"
        SettingsForm.ThemeBox.Items.Add("Military Theme")
        ProgramLanguage.TemaBoxTxTMilitary = "Military Theme"
        SettingsForm.ThemeBox.Items.Add("Normal Theme")
        ProgramLanguage.TemaBoxTxTNormal = "Normal Theme"
        SettingsForm.ThemeBox.Items.Add("Pink Theme")
        ProgramLanguage.TemaBoxTxTPink = "Pink Theme"
        SettingsForm.ChooseLangLabel.Text = "Choose Language :"
        SettingsForm.ChooseLangLabel.Location = New Point(12, 9)
        SettingsForm.ChooseThemeLabel.Text = "Choose Theme :"
        SettingsForm.ChooseThemeLabel.Location = New Point(42, 43)
        SettingsForm.ChooseFilePathLabel.Text = "Choose 'Open File' path :"
        SettingsForm.ChoosePathLabel.Text = "Choose 'Open Folder' path :"
        SettingsForm.FilenameSplitLabel.Text = "Filename Split :"
        SettingsForm.FilenameSplitLabel.Location = New Point(36, 390)
        SettingsForm.FilenameTokenLabel.Text = "Filename Tokens :"
        ' Tooltips are attached through ToolTip1.SetToolTip. Setting a tooltip again for the same
        ' control replaces its text instead of adding a second one.
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.OpenFilePath, "If this field Is left blank Then you will see the List Of your drives, when you use the 'Open Files' button.")
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.OpenFolderPath, "If this field is left blank then you will see the list of your drives, when you use the 'Open Folder' button.")
        SettingsForm.ActivateAutomaticRenaming.Text = "Activate Automatic Renaming?"
        SettingsForm.ActivateAutomaticRenaming.Location = New Point(37, 200)
        SettingsForm.AddSubdir.Text = "Add files from subdirectories?"
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.AddSubdir, "When you open a folder then it will also scan subdirectories for files.")
        SettingsForm.ShowZero.Text = "Show '0' in season and episode"
        SettingsForm.ShowZero.Location = New Point(34, 250)
        ' The vbCrLf splits the tooltip into two lines, one for the zero-padded form and one for
        ' the short form.
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.ShowZero, "It means that you wont see the 0 in Season and Episode like this :S0xE0x._" & vbCrLf & "It will be shown like this : SxEx")
        SettingsForm.ShowFilePath.Text = "Show filepath column?"
        SettingsForm.ShowFilePath.Location = New Point(65, 274)
        SettingsForm.ActivateAutoMove.Text = "Activate file auto move?"
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.ActivateAutoMove, "Activates auto moving files function.")
        SettingsForm.ActivateAutoMove.Location = New Point(60, 298)
        SettingsForm.DelDirChk.Text = "Delete folder after file move?"
        SettingsForm.DelDirChk.Location = New Point(42, 323)
        SettingsForm.AddSubs.Text = "Show SRT sub files?"
        SettingsForm.AddSubs.Location = New Point(68, 349)
        ' The split patterns are added in the same order in both subs, so an index in SplitDropBox
        ' means the same pattern in either language. Only the [SPACE] entry's text differs.
        SettingsForm.SplitDropBox.Items.Add("*-*")
        ProgramLanguage.SplitByLine = "*-*"
        SettingsForm.SplitDropBox.Items.Add("* - *")
        ProgramLanguage.SplitByLineSpace = "* - *"
        SettingsForm.SplitDropBox.Items.Add("* . *")
        ProgramLanguage.SplitByDotSpace = "* . *"
        SettingsForm.SplitDropBox.Items.Add("*.*")
        ProgramLanguage.SplitByDot = "*.*"
        SettingsForm.SplitDropBox.Items.Add("[SPACE]")
        ProgramLanguage.SplitBySpace = "[SPACE]"
        SettingsForm.SplitDropBox.Location = New Point(143, 388)
        ' Both subs store this message for the automatic run setting, and the Danish text also
        ' mentions enabling auto move.
        ProgramLanguage.ActivateAutoRunMsg = "You need to set a folder path!"
        SettingsForm.BtnOk.Text = "Ok"
        AboutForm.Text = "T:R:S - About"
        ' The About form's static captions are written directly. The version texts and error texts
        ' are only stored, for use when the version check runs.
        ProgramLanguage.PrgVersionTxT = "Version : "
        AboutForm.LabEmail.Text = "Email :"
        AboutForm.Credit.Text = "Credit to these plugins : "
        AboutForm.Donate.Text = "Support The App (If you like)"
        ProgramLanguage.NewestVersion = "You got the newest version!"
        ProgramLanguage.AnErrorOccurred = "An error occurred while downloading file. Possibe causes : "
        ProgramLanguage.ErrorTxT = "Error"
        ProgramLanguage.Error1 = "1) File doesn't exist"
        ProgramLanguage.Error2 = "2) Remote server error"
        AboutForm.BtnVersionCheck.Text = "Check for new update"
        ProgramLanguage.BtnVerCheck = "Check for new update"
        ProgramLanguage.BtnVerCheckNew = "Get new update!"
        AboutForm.BtnClose.Text = "Ok"
        ' Only the caption of PatchForm is localized here.
        PatchForm.Text = "T:R:S - Patch Notes"
        SubLangForm.Text = "Sub Language"
        ProgramLanguage.MsgBox = "Subtitle Language Message"
        ProgramLanguage.SubLang = "Subtitle language"
        ProgramLanguage.HasAllReady = "has allready been chosen for another SRT file"
        ' Both subs add the same sixteen languages in the same order, so an index names the same
        ' language in either language. The bracketed codes differ for several entries, such as
        ' [DCH] here against [HOL] in DanishLang, so any text taken from inside the brackets
        ' depends on the active language.
        SubLangForm.LanguageBox.Items.Add("Danish [DA]")
        SubLangForm.LanguageBox.Items.Add("Dutch [DCH]")
        SubLangForm.LanguageBox.Items.Add("English [ENG]")
        SubLangForm.LanguageBox.Items.Add("Estonian [EST]")
        SubLangForm.LanguageBox.Items.Add("Finnish [FIN]")
        SubLangForm.LanguageBox.Items.Add("French [FR]")
        SubLangForm.LanguageBox.Items.Add("German [GER]")
        SubLangForm.LanguageBox.Items.Add("Greek [GRK]")
        SubLangForm.LanguageBox.Items.Add("Hungarian [HUG]")
        SubLangForm.LanguageBox.Items.Add("Icelandic [ICE]")
        SubLangForm.LanguageBox.Items.Add("Italian [ITA]")
        SubLangForm.LanguageBox.Items.Add("Norwegion [NOR]")
        SubLangForm.LanguageBox.Items.Add("Polish [POL]")
        SubLangForm.LanguageBox.Items.Add("Russian [RUS]")
        SubLangForm.LanguageBox.Items.Add("Spanish [ESP]")
        SubLangForm.LanguageBox.Items.Add("Swedish [SWE]")
        ' AddFileForm's captions are written directly. Its column headers and dialog texts go into
        ' the properties stored just below.
        AddFileForm.Text = "T:S:R - Add File To Auto Move List"
        AddFileForm.TvShowTitleLabel.Text = "TV show title :"
        AddFileForm.AutoCopyToLabel.Text = "Auto move to :"
        ProgramLanguage.TVShowCol = "TV Show"
        ProgramLanguage.MoveToPathCol = "Move To Path"
        ProgramLanguage.MsgBoxWarning = "Warning"
        ProgramLanguage.NotTheSameFolder = "You can't choose the same folder!"
        ProgramLanguage.Question = "Question?"
        ProgramLanguage.WantToDel = "You want to delete the show"
        ProgramLanguage.FromTheList = "from the list?"
        ProgramLanguage.NoDirChosen = "[No dir choosen]"
        AddFileForm.BtnFilePath.Text = "Choose file path and add"
        AddFileForm.BtnEdit.Text = "Edit path / dir"
        ProgramLanguage.BtnEditTxT1 = "Edit path / dir"
        ProgramLanguage.BtnEditTxT2 = "Cancel Edit"
        AddFileForm.BtnDelete.Text = "Delete Show from the list"
        AddFileForm.BtnNewPath.Text = "Choose new path"
        ' FileMoveForm's caption and button are set here. Its labels take their text at run time
        ' from the TxT1 and TxT2 pairs that follow.
        FileMoveForm.Text = "T:S:R - File Move Progress"
        ProgramLanguage.FileNameLabelTxT1 = "File Name : [NO DATA]"
        ProgramLanguage.FileNameLabelTxT2 = "File Name : "
        ProgramLanguage.FileSizeLabelTxT1 = "File Size : [NO DATA]"
        ProgramLanguage.FileSizeLabelTxT2 = "File Size : "
        ProgramLanguage.MoveFromLabelTxT1 = "Move From : [NO DATA]"
        ProgramLanguage.MoveFromLabelTxT2 = "Move From : "
        ProgramLanguage.MoveToLabelTxT1 = "Move To : [NO DATA]"
        ProgramLanguage.MoveToLabelTxT2 = "Move To : "
        ProgramLanguage.PercentLabelTxT = "0% Completet"
        ProgramLanguage.FileCountLabelTxT1 = "Files moved [ 0 / "
        ProgramLanguage.FileCountLabelTxT2 = "Files moved"
        ProgramLanguage.OKStatusTxT = "File Moved!"
        FileMoveForm.BtnMove.Text = "Move files in list"
        ' These five steps are appended in the same order as the OpenfolderTxT through
        ' ListClearedTxT lines below. Calling a language sub again appends another five steps.
        AutomaticRenamingForm.TaskListBox.Items.Add("Loading files from folder!")
        AutomaticRenamingForm.TaskListBox.Items.Add("Renaming!")
        AutomaticRenamingForm.TaskListBox.Items.Add("Switching to the Auto Move list!")
        AutomaticRenamingForm.TaskListBox.Items.Add("Moving Files!")
        AutomaticRenamingForm.TaskListBox.Items.Add("Clearing List!")
        ' The dots pad each step name so that "[OK]" ends the line. DanishLang uses different dot
        ' counts for its longer or shorter step names.
        ProgramLanguage.OpenfolderTxT = "Files Loaded From Dir...................[OK]"
        ProgramLanguage.RenamingTxT = "Files Renamed...........................[OK]"
        ProgramLanguage.MovingTxT = "Auto Move List Startet..................[OK]"
        ProgramLanguage.AllFilesMoveTxT = "All Files Moved.........................[OK]"
        ProgramLanguage.ListClearedTxT = "List Cleared............................[OK]"
        ProgramLanguage.AllDoneTxT = "DONE!...................................[OK]"
    End Sub
#End Region

#Region "Danish Language"
    ''' <summary>
    ''' Danish counterpart of EnglishLang, under the same rule that the help text and combo lists
    ''' are appended to, never replaced. Like EnglishLang, it also fills AutomaticRenamingForm's task
    ''' list and sets the automatic-run status texts.
    ''' </summary>
    Public Shared Sub DanishLang()
        ' Fills the same properties and controls as EnglishLang, mostly in the same order. Only
        ' the values and positions change, so a property added to one sub needs a matching line
        ' here.
        ProgramLanguage.FormStatus = "Status"
        ProgramLanguage.AddTxTWorkingAdding = "Arbejder... [Tilføjer "
        ProgramLanguage.AddTxTFileToList = " fil til listen]"
        ProgramLanguage.AddTxTFilesToList = " filer til listen]"
        ProgramLanguage.AddTxTDoneAdding = "Udført! [Tilføjede "
        MainForm.FilesToolStripMenuItem.Text = "Filer"
        MainForm.AboutToolStripMenuItem.Text = "Om"
        MainForm.PatchNotesToolStripMenuItem.Text = "Opdaterings Info"
        MainForm.SettingsToolStripMenuItem.Text = "Indstillinger"
        MainForm.ExitToolStripMenuItem.Text = "Afslut"
        ProgramLanguage.FilListFileNameCol = "FilNavn"
        ProgramLanguage.FilListExtCol = "TYPE"
        ProgramLanguage.FilListFilePathCol = "FilSti"
        ProgramLanguage.FilListNewFileNameCol = "Nyt FilNavn"
        ProgramLanguage.FilListSRTLangCol = "SRT Sprog"
        ProgramLanguage.FilListStatusCol = "Status"
        ProgramLanguage.MoveListTvShowCol = "TV Serie"
        ProgramLanguage.MoveListFileToMoveCol = "Fil Der Flyttes"
        ProgramLanguage.MoveListMoveFromDirCol = "Flyt Fra Mappe"
        ProgramLanguage.MoveListMoveToDirCol = "Flyt Til Mappe"
        ProgramLanguage.MoveListStatusCol = "Status"
        ProgramLanguage.GetTvInfoSubLang = "Intet Sprog Valgt!"
        ProgramLanguage.GetTvInfoError = "Serie / Afsnit Findes ikke i TVMAZE DB!"
        ProgramLanguage.GetTvInfoNoInfo = "Ingen Information!"
        ProgramLanguage.GetTvInfoConnectionOffline = "Forbindelse Status : Offline!"
        ProgramLanguage.GetTvInfoNoTitle = "Ingen Title Fundet"
        ProgramLanguage.GetTvInfoOffline = "Offline"
        ProgramLanguage.NetStatusOnline = "Online"
        ProgramLanguage.NetStatusOffline = "Offline"
        ' Each count label again gets its placeholder, and the stored prefix still ends in "| "
        ' for a number to follow.
        MainForm.FileCountAVI.Text = "AVI Filer | N/A"
        ProgramLanguage.LangCountAVITxT = "AVI Filer | N/A"
        ProgramLanguage.LangCountAVI = "AVI Filer | "
        MainForm.FileCountMKV.Text = "MKV Filer | N/A"
        ProgramLanguage.LangCountMKVTxT = "MKV Filer | N/A"
        ProgramLanguage.LangCountMKV = "MKV Filer | "
        MainForm.FileCountMP4.Text = "MP4 Filer | N/A"
        ProgramLanguage.LangCountMP4TxT = "MP4 Filer | N/A"
        ProgramLanguage.LangCountMP4 = "MP4 Filer | "
        MainForm.FileCountSRT.Text = "SRT Filer | N/A"
        ProgramLanguage.LangCountSRTTxT = "SRT Filer | N/A"
        ProgramLanguage.LangCountSRT = "SRT Filer | "
        ProgramLanguage.ValidFiles = "Tilladte Filtyper|"
        ProgramLanguage.MSGNewUpdate = "Ny opdatering tilgængelig! - For at opdatere gå til menu >>OM<< "
        ProgramLanguage.MSGWantToEdit1 = "er allerede i auto flyt listen, vil du redigere den?"
        ProgramLanguage.MSGWantToEdit2 = "Vil du editere AutoFlyt information?"
        MainForm.BtnOpenFiles.Text = "Åben Filer"
        MainForm.BtnOpenFolder.Text = "Åben Mappe"
        MainForm.BtnRename.Text = "Omdøb Filer"
        MainForm.BtnClear.Text = "Ryd Liste"
        MainForm.BtnMoveList.Text = "Gå Til Auto Flyt Listen"
        MainForm.BtnRenameList.Text = "Tilbage Til Omdøb Listen"
        MainForm.BtnAutomaticRun.Text = "Automatisk Kørsel"
        MainForm.FilesLoadedFromDirChkBox.Text = "Filer Hentet Fra Mappe!"
        MainForm.FilesRenamedChkBox.Text = "Filer Omdøbt!"
        MainForm.AutoMoveListStartetChkBox.Text = "Auto Flytnings Liste Startet!"
        MainForm.AllFilesMovedChkBox.Text = "Alle Filer Er Flyttet!"
        MainForm.ListClearedChkBox.Text = "Liste Ryddet!"
        ProgramLanguage.SRTAutoRename = "Auto Omdøbt!"
        ProgramLanguage.SRTNoLang = "Intet Sprog Valgt!"
        ProgramLanguage.ReNamedOk = "Omdøbt [OK]"
        ProgramLanguage.SRTError = "◄ FEJL!"
        SettingsForm.Text = "T:R:S - Indstillinger"
        ' Appends the Danish help text, and like the English block it clears nothing first.
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("FILNAVN TOKENS LISTE" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("Viser følgende i filenavnet :" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("TT$ = Viser Tv Titel" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("SU$ / sl$ = SU$ : Står for sæson stort : S." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("sl$ : Står for sæson lille : s." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("EU$ / el$ = EU$ : Står for episode stort : E." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("el$ : Står for episode lille : e." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("ET$ = Viser episode title." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("Hvis nogen af felterne er blanke, så vises indholdet ikke." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("Når du ændre en indstilling bliver den gemt automatisk." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("- Tema, Fil sti, Mappe sti og undermappe indstillinger skiftes med det samme." + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("NOTE!: " + vbNewLine)
        SettingsForm.SettingsInfo.AppendText("- Hvis du ændre TEMA, så bliver listen ryddet! og det samme sker ved VIS 0 indstillingen!" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("Hvis 1 af følgende indstillinger bliver ændret så genstarter programmet :" + vbNewLine)
        SettingsForm.SettingsInfo.AppendText(vbNewLine)
        SettingsForm.SettingsInfo.AppendText("Vis SRT, Vis Filsti kolonne og Slet mappe efter flytning af fil." + vbNewLine)
        ' The box and label positions differ from English: the box sits at x 120 and the label at
        ' x 31.
        SettingsForm.ChooseLangBox.Location = New Point(120, 8)
        SettingsForm.ChooseLangBox.Items.Add("Dansk")
        ProgramLanguage.LangBoxTxTDanish = "Dansk"
        SettingsForm.ChooseLangBox.Items.Add("Engelsk")
        ProgramLanguage.LangBoxTxTEnglish = "Engelsk"
        SettingsForm.ThemeBox.Location = New Point(140, 42)
        ' The Danish themes are added in a different order from EnglishLang, placing Lyserød
        ' (Pink) at index 3 and Mørk (Dark) at index 5.
        SettingsForm.ThemeBox.Items.Add("Sort Tema")
        ProgramLanguage.TemaBoxTxTBlack = "Sort Tema"
        SettingsForm.ThemeBox.Items.Add("Blåt Tema")
        ProgramLanguage.TemaBoxTxTBlue = "Blåt Tema"
        SettingsForm.ThemeBox.Items.Add("Jule Tema")
        ProgramLanguage.TemaBoxTxTChristmas = "Jule Tema"
        SettingsForm.ThemeBox.Items.Add("Lyserød Tema")
        ProgramLanguage.TemaBoxTxTPink = "Lyserød Tema"
        SettingsForm.ThemeBox.Items.Add("Militær Tema")
        ProgramLanguage.TemaBoxTxTMilitary = "Militær Tema"
        SettingsForm.ThemeBox.Items.Add("Mørk Tema")
        ProgramLanguage.TemaBoxTxTDark = "Mørk Tema"
        SettingsForm.ThemeBox.Items.Add("Normal Tema")
        ProgramLanguage.TemaBoxTxTNormal = "Normal Tema"
        SettingsForm.ChooseLangLabel.Text = "Vælg Sprog :"
        SettingsForm.ChooseLangLabel.Location = New Point(31, 9)
        SettingsForm.ChooseThemeLabel.Text = "Vælg Tema :"
        SettingsForm.ChooseThemeLabel.Location = New Point(54, 43)
        SettingsForm.ChooseFilePathLabel.Text = "Vælg 'Åben Fil' sti :"
        SettingsForm.ChoosePathLabel.Text = "Vælg 'Åben Mappe' sti :"
        SettingsForm.FilenameSplitLabel.Text = "Filnavn Opdeling :"
        SettingsForm.FilenameSplitLabel.Location = New Point(26, 390)
        SettingsForm.FilenameTokenLabel.Text = "Filnavn Koder :"
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.OpenFilePath, "Hvis dette felt er tomt så vil du se din drev liste, når du bruger 'Åben Fil' knappen.")
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.OpenFolderPath, "Hvis dette felt er tomt så vil du se din drev liste, når du bruger 'Åben Mappe' knappen.")
        SettingsForm.ActivateAutomaticRenaming.Text = "Aktiver Automatisk Kørsel?"
        SettingsForm.ActivateAutomaticRenaming.Location = New Point(40, 200)
        SettingsForm.AddSubdir.Text = "Tilføj filer fra undermapper?"
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.AddSubdir, "Når du åbner en mappe, så vil undermapper også blive skannet for filer.")
        SettingsForm.ShowZero.Text = "Vis '0' i sæson og episode"
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.ShowZero, "Det betyder at du ikke vil se '0' i Sæson og Episode sådan her : S0xE0x." + vbCrLf + "Det vil blive vist sådan her : SxEx")
        SettingsForm.ShowZero.Location = New Point(51, 250)
        SettingsForm.ShowFilePath.Text = "Vis Filesti kolonne?"
        SettingsForm.ShowFilePath.Location = New Point(70, 274)
        SettingsForm.ActivateAutoMove.Text = "Aktiver auto flyt af filer?"
        SettingsForm.ToolTip1.SetToolTip(SettingsForm.ActivateAutoMove, "Aktivere auto flytning af filer funktionen.")
        SettingsForm.ActivateAutoMove.Location = New Point(50, 298)
        SettingsForm.DelDirChk.Text = "Slet mappe efter fil flytning?"
        SettingsForm.DelDirChk.Location = New Point(40, 323)
        SettingsForm.AddSubs.Text = "Vis SRT undertekst filer?"
        SettingsForm.AddSubs.Location = New Point(51, 349)
        ' The same four symbolic patterns are added in the same order as in English. Only the
        ' space entry is translated, to "[MELLEMRUM]".
        SettingsForm.SplitDropBox.Items.Add("*-*")
        ProgramLanguage.SplitByLine = "*-*"
        SettingsForm.SplitDropBox.Items.Add("* - *")
        ProgramLanguage.SplitByLineSpace = "* - *"
        SettingsForm.SplitDropBox.Items.Add("* . *")
        ProgramLanguage.SplitByDotSpace = "* . *"
        SettingsForm.SplitDropBox.Items.Add("*.*")
        ProgramLanguage.SplitByDot = "*.*"
        SettingsForm.SplitDropBox.Items.Add("[MELLEMRUM]")
        ProgramLanguage.SplitBySpace = "[MELLEMRUM]"
        SettingsForm.SplitDropBox.Location = New Point(148, 388)
        ProgramLanguage.ActivateAutoRunMsg = "Du skal vælge en mappe sti og aktiver [ Auto flyt filer ]"
        SettingsForm.BtnOk.Text = "Ok"
        AboutForm.Text = "T:R:S - Om"
        ProgramLanguage.PrgVersionTxT = "Version : "
        AboutForm.LabEmail.Text = "Email : "
        AboutForm.Credit.Text = "Kreditering til disse plugins : "
        AboutForm.Donate.Text = "Støt mig (Hvis du har lyst)"
        ProgramLanguage.NewestVersion = "Du har allerede den nyeste version!"
        ProgramLanguage.AnErrorOccurred = "Der opstod en fejl under download af filen. Mulige årsagr : "
        ProgramLanguage.ErrorTxT = "Fejl"
        ProgramLanguage.Error1 = "1) Filen eksistere ikke"
        ProgramLanguage.Error2 = "2) Serveren er nede"
        AboutForm.BtnVersionCheck.Text = "Tjek for ny opdatering"
        ProgramLanguage.BtnVerCheck = "Tjek for ny opdatering"
        ProgramLanguage.BtnVerCheckNew = "Ny opdatering!"
        AboutForm.BtnClose.Text = "Ok"
        PatchForm.Text = "T:R:S - Opdaterings Info"
        SubLangForm.Text = "Undertekster"
        ProgramLanguage.MsgBox = "Undertekst Sprog Besked"
        ProgramLanguage.SubLang = "Undertekst sprog"
        ProgramLanguage.HasAllReady = "er allerede blevet valgt til en anden SRT fil"
        ' The languages keep the English order, but several bracketed codes change, such as [HOL],
        ' [UNG], [ISE], [SPAN] and [SVE].
        SubLangForm.LanguageBox.Items.Add("Dansk [DA]")
        SubLangForm.LanguageBox.Items.Add("Hollandsk [HOL]")
        SubLangForm.LanguageBox.Items.Add("Engelsk [ENG]")
        SubLangForm.LanguageBox.Items.Add("Estisk [EST]")
        SubLangForm.LanguageBox.Items.Add("Finsk [FIN]")
        SubLangForm.LanguageBox.Items.Add("Fransk [FR]")
        SubLangForm.LanguageBox.Items.Add("Tysk [GER]")
        SubLangForm.LanguageBox.Items.Add("Græsk [GRK]")
        SubLangForm.LanguageBox.Items.Add("Ungarsk [UNG]")
        SubLangForm.LanguageBox.Items.Add("Islandsk [ISE]")
        SubLangForm.LanguageBox.Items.Add("Italiensk [ITA]")
        SubLangForm.LanguageBox.Items.Add("Norsk [NOR]")
        SubLangForm.LanguageBox.Items.Add("Poslsk [POL]")
        SubLangForm.LanguageBox.Items.Add("Russisk [RUS]")
        SubLangForm.LanguageBox.Items.Add("Spansk [SPAN]")
        SubLangForm.LanguageBox.Items.Add("Svensk [SVE]")
        AddFileForm.Text = "T:S:R - Tilføj Fil til Auto Flyt Listen"
        AddFileForm.TvShowTitleLabel.Text = "TV seri titel :"
        AddFileForm.AutoCopyToLabel.Text = "Auto flyt til :"
        ProgramLanguage.TVShowCol = "TV Title"
        ProgramLanguage.MoveToPathCol = "Flyt Til Sti"
        ProgramLanguage.MsgBoxWarning = "Advarsel"
        ProgramLanguage.NotTheSameFolder = "Du can ikke vælge den samme mappe!"
        ProgramLanguage.Question = "Spørgsmål?"
        ProgramLanguage.WantToDel = "Vil du slette følgende TV Serie"
        ProgramLanguage.FromTheList = "fra listen?"
        ProgramLanguage.NoDirChosen = "[Ingen sti valgt]"
        AddFileForm.BtnFilePath.Text = "Vælg fil sti og tilføj"
        AddFileForm.BtnEdit.Text = "Editer sti / mappe"
        ProgramLanguage.BtnEditTxT1 = "Editer sti / mappe"
        ProgramLanguage.BtnEditTxT2 = "Afbryd Editering"
        AddFileForm.BtnDelete.Text = "Slet Serie fra listen"
        AddFileForm.BtnNewPath.Text = "Vælg ny sti"
        FileMoveForm.Text = "T:S:R - Fil Flytning"
        ProgramLanguage.FileNameLabelTxT1 = "Fil Navn : [INGEN DATA]"
        ProgramLanguage.FileNameLabelTxT2 = "Fil Navn : "
        ProgramLanguage.FileSizeLabelTxT1 = "Fil Størrelse : [INGEN DATA]"
        ProgramLanguage.FileSizeLabelTxT2 = "Fil Størrelse : "
        ProgramLanguage.MoveFromLabelTxT1 = "Flyt Fra : [INGEN DATA]"
        ProgramLanguage.MoveFromLabelTxT2 = "Flyt Fra : "
        ProgramLanguage.MoveToLabelTxT1 = "Flyt Til : [INGEN DATA]"
        ProgramLanguage.MoveToLabelTxT2 = "Flyt Til : "
        ProgramLanguage.PercentLabelTxT = "0% Færdig"
        ProgramLanguage.FileCountLabelTxT1 = "Filer flyttet [ 0 / "
        ProgramLanguage.FileCountLabelTxT2 = "Filer flyttet"
        ProgramLanguage.OKStatusTxT = "Fil Flyttet!"
        FileMoveForm.BtnMove.Text = "Flyt filer i listen"
        ' The Danish steps are added in the same order as in English, so each step stays paired
        ' with the same status line below.
        AutomaticRenamingForm.TaskListBox.Items.Add("Henter filer fra mappe!")
        AutomaticRenamingForm.TaskListBox.Items.Add("Omdøber!")
        AutomaticRenamingForm.TaskListBox.Items.Add("Skifter til Auto Flyt listen!")
        AutomaticRenamingForm.TaskListBox.Items.Add("Flytter Filer!")
        AutomaticRenamingForm.TaskListBox.Items.Add("Rydder Liste!")
        ProgramLanguage.OpenfolderTxT = "Filer Hentet Fra Mappe....................[OK]"
        ProgramLanguage.RenamingTxT = "Filer Omdøbt......................................[OK]"
        ProgramLanguage.MovingTxT = "Auto Flytnings Liste Startet..............[OK]"
        ProgramLanguage.AllFilesMoveTxT = "Alle Filer Flyttet.................................[OK]"
        ProgramLanguage.ListClearedTxT = "Liste Ryddet.......................................[OK]"
        ProgramLanguage.AllDoneTxT = "FÆRDIG!..........................................[OK]"
    End Sub
#End Region

End Class
