<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.ThemeBox = New System.Windows.Forms.ComboBox()
        Me.ChooseThemeLabel = New System.Windows.Forms.Label()
        Me.TvTitleTokenBox = New System.Windows.Forms.TextBox()
        Me.SeasonTokenBox = New System.Windows.Forms.TextBox()
        Me.SplitExample1 = New System.Windows.Forms.Label()
        Me.SettingsInfo = New System.Windows.Forms.RichTextBox()
        Me.SplitExample2 = New System.Windows.Forms.Label()
        Me.EpisodeTokenBox = New System.Windows.Forms.TextBox()
        Me.EpisodeTitleTokenBox = New System.Windows.Forms.TextBox()
        Me.ShowZero = New System.Windows.Forms.CheckBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.FilenameSplitLabel = New System.Windows.Forms.Label()
        Me.SplitDropBox = New System.Windows.Forms.ComboBox()
        Me.OpenFilePath = New System.Windows.Forms.TextBox()
        Me.ChooseFilePathLabel = New System.Windows.Forms.Label()
        Me.BtnFilePath = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFolderPath = New System.Windows.Forms.TextBox()
        Me.AddSubdir = New System.Windows.Forms.CheckBox()
        Me.ActivateAutoMove = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BtnFolderPath = New System.Windows.Forms.Button()
        Me.ChoosePathLabel = New System.Windows.Forms.Label()
        Me.FilenameTokenLabel = New System.Windows.Forms.Label()
        Me.AddSubs = New System.Windows.Forms.CheckBox()
        Me.ShowFilePath = New System.Windows.Forms.CheckBox()
        Me.DelDirChk = New System.Windows.Forms.CheckBox()
        Me.ChooseLangLabel = New System.Windows.Forms.Label()
        Me.ChooseLangBox = New System.Windows.Forms.ComboBox()
        Me.ActivateAutomaticRenaming = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ThemeBox
        '
        Me.ThemeBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemeBox.FormattingEnabled = True
        Me.ThemeBox.IntegralHeight = False
        Me.ThemeBox.Location = New System.Drawing.Point(151, 42)
        Me.ThemeBox.MaxDropDownItems = 10
        Me.ThemeBox.Name = "ThemeBox"
        Me.ThemeBox.Size = New System.Drawing.Size(98, 24)
        Me.ThemeBox.Sorted = True
        Me.ThemeBox.TabIndex = 0
        '
        'ChooseThemeLabel
        '
        Me.ChooseThemeLabel.AutoSize = True
        Me.ChooseThemeLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChooseThemeLabel.Location = New System.Drawing.Point(42, 43)
        Me.ChooseThemeLabel.Name = "ChooseThemeLabel"
        Me.ChooseThemeLabel.Size = New System.Drawing.Size(108, 17)
        Me.ChooseThemeLabel.TabIndex = 1
        Me.ChooseThemeLabel.Text = "Choose Theme :"
        '
        'TvTitleTokenBox
        '
        Me.TvTitleTokenBox.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TvTitleTokenBox.Location = New System.Drawing.Point(51, 439)
        Me.TvTitleTokenBox.Name = "TvTitleTokenBox"
        Me.TvTitleTokenBox.Size = New System.Drawing.Size(35, 24)
        Me.TvTitleTokenBox.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.TvTitleTokenBox, "If left blank it won't show TvTitle / Show name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the new file name, it will be shown like t" &
        "his :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SxxExx - Episode Title")
        '
        'SeasonTokenBox
        '
        Me.SeasonTokenBox.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeasonTokenBox.Location = New System.Drawing.Point(109, 439)
        Me.SeasonTokenBox.Name = "SeasonTokenBox"
        Me.SeasonTokenBox.Size = New System.Drawing.Size(35, 24)
        Me.SeasonTokenBox.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.SeasonTokenBox, "If left blank it won't show the season number" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the new file name, it will be showen li" &
        "ke this :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tv Title - Exx - Episode Title" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'SplitExample1
        '
        Me.SplitExample1.AutoSize = True
        Me.SplitExample1.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitExample1.Location = New System.Drawing.Point(88, 442)
        Me.SplitExample1.Name = "SplitExample1"
        Me.SplitExample1.Size = New System.Drawing.Size(21, 17)
        Me.SplitExample1.TabIndex = 5
        Me.SplitExample1.Text = " - "
        '
        'SettingsInfo
        '
        Me.SettingsInfo.BackColor = System.Drawing.SystemColors.Menu
        Me.SettingsInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SettingsInfo.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsInfo.Location = New System.Drawing.Point(298, 0)
        Me.SettingsInfo.Name = "SettingsInfo"
        Me.SettingsInfo.ReadOnly = True
        Me.SettingsInfo.Size = New System.Drawing.Size(294, 527)
        Me.SettingsInfo.TabIndex = 6
        Me.SettingsInfo.Text = ""
        '
        'SplitExample2
        '
        Me.SplitExample2.AutoSize = True
        Me.SplitExample2.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitExample2.Location = New System.Drawing.Point(181, 442)
        Me.SplitExample2.Name = "SplitExample2"
        Me.SplitExample2.Size = New System.Drawing.Size(21, 17)
        Me.SplitExample2.TabIndex = 8
        Me.SplitExample2.Text = " - "
        '
        'EpisodeTokenBox
        '
        Me.EpisodeTokenBox.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EpisodeTokenBox.Location = New System.Drawing.Point(145, 439)
        Me.EpisodeTokenBox.Name = "EpisodeTokenBox"
        Me.EpisodeTokenBox.Size = New System.Drawing.Size(35, 24)
        Me.EpisodeTokenBox.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.EpisodeTokenBox, "If left blank it won't show episode name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the new file name, it will be shown like t" &
        "his :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tv Title - Sxx - Episode Title" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'EpisodeTitleTokenBox
        '
        Me.EpisodeTitleTokenBox.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EpisodeTitleTokenBox.Location = New System.Drawing.Point(202, 439)
        Me.EpisodeTitleTokenBox.Name = "EpisodeTitleTokenBox"
        Me.EpisodeTitleTokenBox.Size = New System.Drawing.Size(35, 24)
        Me.EpisodeTitleTokenBox.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.EpisodeTitleTokenBox, "If left blank it won't show Episode Title" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the new file name, it will be shown like t" &
        "his :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tv Title - SxxExx")
        '
        'ShowZero
        '
        Me.ShowZero.AutoSize = True
        Me.ShowZero.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowZero.Location = New System.Drawing.Point(34, 250)
        Me.ShowZero.Name = "ShowZero"
        Me.ShowZero.Size = New System.Drawing.Size(222, 21)
        Me.ShowZero.TabIndex = 4
        Me.ShowZero.Text = "Show ""0"" in season and episode"
        Me.ToolTip1.SetToolTip(Me.ShowZero, "It means that you wont see the 0 in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Season and Episode like this : S0xE0x. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I" &
        "t will be shown like this : SxEx")
        Me.ShowZero.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOk.Location = New System.Drawing.Point(97, 487)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(96, 27)
        Me.BtnOk.TabIndex = 14
        Me.BtnOk.Text = "Ok"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'FilenameSplitLabel
        '
        Me.FilenameSplitLabel.AutoSize = True
        Me.FilenameSplitLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilenameSplitLabel.Location = New System.Drawing.Point(36, 390)
        Me.FilenameSplitLabel.Name = "FilenameSplitLabel"
        Me.FilenameSplitLabel.Size = New System.Drawing.Size(106, 17)
        Me.FilenameSplitLabel.TabIndex = 16
        Me.FilenameSplitLabel.Text = "Filename Split :"
        '
        'SplitDropBox
        '
        Me.SplitDropBox.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitDropBox.FormattingEnabled = True
        Me.SplitDropBox.Location = New System.Drawing.Point(143, 388)
        Me.SplitDropBox.Name = "SplitDropBox"
        Me.SplitDropBox.Size = New System.Drawing.Size(112, 23)
        Me.SplitDropBox.Sorted = True
        Me.SplitDropBox.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.SplitDropBox, "Choose what kind of split you want" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the NEW filename :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" &
        "vTitle - SxxExx - ")
        '
        'OpenFilePath
        '
        Me.OpenFilePath.Enabled = False
        Me.OpenFilePath.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenFilePath.Location = New System.Drawing.Point(4, 100)
        Me.OpenFilePath.Name = "OpenFilePath"
        Me.OpenFilePath.Size = New System.Drawing.Size(245, 23)
        Me.OpenFilePath.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.OpenFilePath, "If this field is left blank then you will see" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the list of your drives, when you use" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the ""Open Files""" &
        " button.")
        '
        'ChooseFilePathLabel
        '
        Me.ChooseFilePathLabel.AutoSize = True
        Me.ChooseFilePathLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChooseFilePathLabel.Location = New System.Drawing.Point(57, 80)
        Me.ChooseFilePathLabel.Name = "ChooseFilePathLabel"
        Me.ChooseFilePathLabel.Size = New System.Drawing.Size(173, 17)
        Me.ChooseFilePathLabel.TabIndex = 18
        Me.ChooseFilePathLabel.Text = "Choose ""Open File"" path :"
        '
        'BtnFilePath
        '
        Me.BtnFilePath.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFilePath.Location = New System.Drawing.Point(255, 97)
        Me.BtnFilePath.Name = "BtnFilePath"
        Me.BtnFilePath.Size = New System.Drawing.Size(34, 27)
        Me.BtnFilePath.TabIndex = 1
        Me.BtnFilePath.Text = "..."
        Me.BtnFilePath.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel1.Location = New System.Drawing.Point(294, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(4, 520)
        Me.Panel1.TabIndex = 20
        '
        'OpenFolderPath
        '
        Me.OpenFolderPath.Enabled = False
        Me.OpenFolderPath.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenFolderPath.Location = New System.Drawing.Point(4, 160)
        Me.OpenFolderPath.Name = "OpenFolderPath"
        Me.OpenFolderPath.Size = New System.Drawing.Size(245, 23)
        Me.OpenFolderPath.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.OpenFolderPath, "If this field is left blank then you will see" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the list of your drives, when you use" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the ""Open Folder""" &
        " button.")
        '
        'AddSubdir
        '
        Me.AddSubdir.AutoSize = True
        Me.AddSubdir.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddSubdir.Location = New System.Drawing.Point(39, 225)
        Me.AddSubdir.Name = "AddSubdir"
        Me.AddSubdir.Size = New System.Drawing.Size(212, 21)
        Me.AddSubdir.TabIndex = 3
        Me.AddSubdir.Text = "Add files from subdirectories?"
        Me.ToolTip1.SetToolTip(Me.AddSubdir, "When you open a folder then it will also scan " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "subdirectories for files.")
        Me.AddSubdir.UseVisualStyleBackColor = True
        '
        'ActivateAutoMove
        '
        Me.ActivateAutoMove.AutoSize = True
        Me.ActivateAutoMove.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ActivateAutoMove.Location = New System.Drawing.Point(60, 298)
        Me.ActivateAutoMove.Name = "ActivateAutoMove"
        Me.ActivateAutoMove.Size = New System.Drawing.Size(177, 21)
        Me.ActivateAutoMove.TabIndex = 6
        Me.ActivateAutoMove.Text = "Activate file auto move?"
        Me.ToolTip1.SetToolTip(Me.ActivateAutoMove, "Activates auto moving files function.")
        Me.ActivateAutoMove.UseVisualStyleBackColor = True
        '
        'BtnFolderPath
        '
        Me.BtnFolderPath.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFolderPath.Location = New System.Drawing.Point(255, 157)
        Me.BtnFolderPath.Name = "BtnFolderPath"
        Me.BtnFolderPath.Size = New System.Drawing.Size(34, 27)
        Me.BtnFolderPath.TabIndex = 2
        Me.BtnFolderPath.Text = "..."
        Me.BtnFolderPath.UseVisualStyleBackColor = True
        '
        'ChoosePathLabel
        '
        Me.ChoosePathLabel.AutoSize = True
        Me.ChoosePathLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChoosePathLabel.Location = New System.Drawing.Point(51, 140)
        Me.ChoosePathLabel.Name = "ChoosePathLabel"
        Me.ChoosePathLabel.Size = New System.Drawing.Size(189, 17)
        Me.ChoosePathLabel.TabIndex = 22
        Me.ChoosePathLabel.Text = "Choose ""Open Folder"" path :"
        '
        'FilenameTokenLabel
        '
        Me.FilenameTokenLabel.AutoSize = True
        Me.FilenameTokenLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilenameTokenLabel.Location = New System.Drawing.Point(84, 419)
        Me.FilenameTokenLabel.Name = "FilenameTokenLabel"
        Me.FilenameTokenLabel.Size = New System.Drawing.Size(122, 17)
        Me.FilenameTokenLabel.TabIndex = 25
        Me.FilenameTokenLabel.Text = "Filename Tokens :"
        '
        'AddSubs
        '
        Me.AddSubs.AutoSize = True
        Me.AddSubs.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.AddSubs.Location = New System.Drawing.Point(68, 349)
        Me.AddSubs.Name = "AddSubs"
        Me.AddSubs.Size = New System.Drawing.Size(151, 21)
        Me.AddSubs.TabIndex = 8
        Me.AddSubs.Text = "Show SRT sub files?"
        Me.AddSubs.UseVisualStyleBackColor = True
        '
        'ShowFilePath
        '
        Me.ShowFilePath.AutoSize = True
        Me.ShowFilePath.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ShowFilePath.Location = New System.Drawing.Point(65, 274)
        Me.ShowFilePath.Name = "ShowFilePath"
        Me.ShowFilePath.Size = New System.Drawing.Size(166, 21)
        Me.ShowFilePath.TabIndex = 5
        Me.ShowFilePath.Text = "Show filepath column?"
        Me.ShowFilePath.UseVisualStyleBackColor = True
        '
        'DelDirChk
        '
        Me.DelDirChk.AutoSize = True
        Me.DelDirChk.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.DelDirChk.Location = New System.Drawing.Point(42, 323)
        Me.DelDirChk.Name = "DelDirChk"
        Me.DelDirChk.Size = New System.Drawing.Size(209, 21)
        Me.DelDirChk.TabIndex = 7
        Me.DelDirChk.Text = "Delete folder after file move?"
        Me.DelDirChk.UseVisualStyleBackColor = True
        '
        'ChooseLangLabel
        '
        Me.ChooseLangLabel.AutoSize = True
        Me.ChooseLangLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChooseLangLabel.Location = New System.Drawing.Point(12, 9)
        Me.ChooseLangLabel.Name = "ChooseLangLabel"
        Me.ChooseLangLabel.Size = New System.Drawing.Size(126, 17)
        Me.ChooseLangLabel.TabIndex = 27
        Me.ChooseLangLabel.Text = "Choose Language :"
        '
        'ChooseLangBox
        '
        Me.ChooseLangBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChooseLangBox.FormattingEnabled = True
        Me.ChooseLangBox.Location = New System.Drawing.Point(139, 8)
        Me.ChooseLangBox.Name = "ChooseLangBox"
        Me.ChooseLangBox.Size = New System.Drawing.Size(136, 24)
        Me.ChooseLangBox.TabIndex = 26
        '
        'ActivateAutomaticRenaming
        '
        Me.ActivateAutomaticRenaming.AutoSize = True
        Me.ActivateAutomaticRenaming.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivateAutomaticRenaming.Location = New System.Drawing.Point(37, 200)
        Me.ActivateAutomaticRenaming.Name = "ActivateAutomaticRenaming"
        Me.ActivateAutomaticRenaming.Size = New System.Drawing.Size(219, 21)
        Me.ActivateAutomaticRenaming.TabIndex = 28
        Me.ActivateAutomaticRenaming.Text = "Activate Automatic Renaming?"
        Me.ActivateAutomaticRenaming.UseVisualStyleBackColor = True
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(591, 519)
        Me.Controls.Add(Me.ActivateAutomaticRenaming)
        Me.Controls.Add(Me.ChooseLangLabel)
        Me.Controls.Add(Me.ChooseLangBox)
        Me.Controls.Add(Me.DelDirChk)
        Me.Controls.Add(Me.ShowFilePath)
        Me.Controls.Add(Me.ActivateAutoMove)
        Me.Controls.Add(Me.AddSubs)
        Me.Controls.Add(Me.FilenameTokenLabel)
        Me.Controls.Add(Me.AddSubdir)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnFolderPath)
        Me.Controls.Add(Me.ChoosePathLabel)
        Me.Controls.Add(Me.OpenFolderPath)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnFilePath)
        Me.Controls.Add(Me.ChooseFilePathLabel)
        Me.Controls.Add(Me.OpenFilePath)
        Me.Controls.Add(Me.FilenameSplitLabel)
        Me.Controls.Add(Me.SplitDropBox)
        Me.Controls.Add(Me.ShowZero)
        Me.Controls.Add(Me.EpisodeTitleTokenBox)
        Me.Controls.Add(Me.SplitExample2)
        Me.Controls.Add(Me.EpisodeTokenBox)
        Me.Controls.Add(Me.SettingsInfo)
        Me.Controls.Add(Me.SplitExample1)
        Me.Controls.Add(Me.SeasonTokenBox)
        Me.Controls.Add(Me.TvTitleTokenBox)
        Me.Controls.Add(Me.ChooseThemeLabel)
        Me.Controls.Add(Me.ThemeBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T:R:S - Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ThemeBox As System.Windows.Forms.ComboBox
    Friend WithEvents ChooseThemeLabel As System.Windows.Forms.Label
    Friend WithEvents TvTitleTokenBox As System.Windows.Forms.TextBox
    Friend WithEvents SeasonTokenBox As System.Windows.Forms.TextBox
    Friend WithEvents SplitExample1 As System.Windows.Forms.Label
    Friend WithEvents SettingsInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents SplitExample2 As System.Windows.Forms.Label
    Friend WithEvents EpisodeTokenBox As System.Windows.Forms.TextBox
    Friend WithEvents EpisodeTitleTokenBox As System.Windows.Forms.TextBox
    Friend WithEvents ShowZero As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents FilenameSplitLabel As System.Windows.Forms.Label
    Friend WithEvents SplitDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFilePath As System.Windows.Forms.TextBox
    Friend WithEvents ChooseFilePathLabel As System.Windows.Forms.Label
    Friend WithEvents BtnFilePath As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BtnFolderPath As System.Windows.Forms.Button
    Friend WithEvents ChoosePathLabel As System.Windows.Forms.Label
    Friend WithEvents OpenFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents AddSubdir As System.Windows.Forms.CheckBox
    Friend WithEvents FilenameTokenLabel As System.Windows.Forms.Label
    Friend WithEvents AddSubs As System.Windows.Forms.CheckBox
    Friend WithEvents ActivateAutoMove As System.Windows.Forms.CheckBox
    Friend WithEvents ShowFilePath As System.Windows.Forms.CheckBox
    Friend WithEvents DelDirChk As System.Windows.Forms.CheckBox
    Friend WithEvents ChooseLangLabel As System.Windows.Forms.Label
    Friend WithEvents ChooseLangBox As System.Windows.Forms.ComboBox
    Friend WithEvents ActivateAutomaticRenaming As System.Windows.Forms.CheckBox
End Class
