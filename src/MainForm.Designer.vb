Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatchNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FileList = New System.Windows.Forms.ListView()
        Me.FileCleaner = New System.Windows.Forms.ListBox()
        Me.BtnOpenFiles = New System.Windows.Forms.Button()
        Me.BtnOpenFolder = New System.Windows.Forms.Button()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrgsBar = New System.Windows.Forms.ProgressBar()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OnOffChecker = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TVName = New System.Windows.Forms.ListBox()
        Me.AutoMoveList = New System.Windows.Forms.ListBox()
        Me.AutoMovePath = New System.Windows.Forms.ListBox()
        Me.MoveList = New System.Windows.Forms.ListView()
        Me.InMoveList = New System.Windows.Forms.Label()
        Me.MKVPanel = New System.Windows.Forms.Panel()
        Me.FileCountMKV = New System.Windows.Forms.Label()
        Me.MP4Panel = New System.Windows.Forms.Panel()
        Me.FileCountMP4 = New System.Windows.Forms.Label()
        Me.AVIPanel = New System.Windows.Forms.Panel()
        Me.FileCountAVI = New System.Windows.Forms.Label()
        Me.FileCountSRT = New System.Windows.Forms.Label()
        Me.SRTPanel = New System.Windows.Forms.Panel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BtnRename = New System.Windows.Forms.Button()
        Me.BtnMoveList = New System.Windows.Forms.Button()
        Me.BtnRenameList = New System.Windows.Forms.Button()
        Me.BtnAutomaticRun = New System.Windows.Forms.Button()
        Me.FilesLoadedFromDirChkBox = New System.Windows.Forms.CheckBox()
        Me.FilesRenamedChkBox = New System.Windows.Forms.CheckBox()
        Me.AutoMoveListStartetChkBox = New System.Windows.Forms.CheckBox()
        Me.AllFilesMovedChkBox = New System.Windows.Forms.CheckBox()
        Me.ListClearedChkBox = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.MKVPanel.SuspendLayout()
        Me.MP4Panel.SuspendLayout()
        Me.AVIPanel.SuspendLayout()
        Me.SRTPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem, Me.AboutToolStripMenuItem, Me.PatchNotesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1124, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FilesToolStripMenuItem
        '
        Me.FilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FilesToolStripMenuItem.Name = "FilesToolStripMenuItem"
        Me.FilesToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.FilesToolStripMenuItem.Text = "Files"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'PatchNotesToolStripMenuItem
        '
        Me.PatchNotesToolStripMenuItem.Name = "PatchNotesToolStripMenuItem"
        Me.PatchNotesToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.PatchNotesToolStripMenuItem.Text = "Patch Notes"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'FileList
        '
        Me.FileList.AllowDrop = True
        Me.FileList.BackColor = System.Drawing.SystemColors.Window
        Me.FileList.CheckBoxes = True
        Me.FileList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.FileList.Font = New System.Drawing.Font("Times New Roman", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileList.HideSelection = False
        Me.FileList.Location = New System.Drawing.Point(0, 27)
        Me.FileList.MultiSelect = False
        Me.FileList.Name = "FileList"
        Me.FileList.Size = New System.Drawing.Size(1124, 390)
        Me.FileList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.FileList.TabIndex = 2
        Me.FileList.UseCompatibleStateImageBehavior = False
        '
        'FileCleaner
        '
        Me.FileCleaner.FormattingEnabled = True
        Me.FileCleaner.Location = New System.Drawing.Point(0, 322)
        Me.FileCleaner.Name = "FileCleaner"
        Me.FileCleaner.Size = New System.Drawing.Size(486, 95)
        Me.FileCleaner.TabIndex = 3
        Me.FileCleaner.Visible = False
        '
        'BtnOpenFiles
        '
        Me.BtnOpenFiles.BackColor = System.Drawing.SystemColors.Control
        Me.BtnOpenFiles.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BtnOpenFiles.Location = New System.Drawing.Point(3, 420)
        Me.BtnOpenFiles.Name = "BtnOpenFiles"
        Me.BtnOpenFiles.Size = New System.Drawing.Size(113, 27)
        Me.BtnOpenFiles.TabIndex = 0
        Me.BtnOpenFiles.Text = "Open Files"
        Me.BtnOpenFiles.UseVisualStyleBackColor = False
        '
        'BtnOpenFolder
        '
        Me.BtnOpenFolder.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOpenFolder.Location = New System.Drawing.Point(122, 420)
        Me.BtnOpenFolder.Name = "BtnOpenFolder"
        Me.BtnOpenFolder.Size = New System.Drawing.Size(113, 27)
        Me.BtnOpenFolder.TabIndex = 1
        Me.BtnOpenFolder.Text = "Open Folder"
        Me.BtnOpenFolder.UseVisualStyleBackColor = True
        '
        'BtnClear
        '
        Me.BtnClear.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClear.Location = New System.Drawing.Point(360, 420)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(113, 27)
        Me.BtnClear.TabIndex = 3
        Me.BtnClear.Text = "Clear List"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Valid files|*.avi;*.mp4;*.mkv;*.srt;"
        Me.OpenFileDialog1.Multiselect = True
        '
        'PrgsBar
        '
        Me.PrgsBar.BackColor = System.Drawing.Color.DodgerBlue
        Me.PrgsBar.Location = New System.Drawing.Point(452, 455)
        Me.PrgsBar.Name = "PrgsBar"
        Me.PrgsBar.Size = New System.Drawing.Size(21, 23)
        Me.PrgsBar.TabIndex = 8
        Me.PrgsBar.Visible = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'OnOffChecker
        '
        Me.OnOffChecker.Enabled = True
        Me.OnOffChecker.Interval = 15000
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth4Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'TVName
        '
        Me.TVName.FormattingEnabled = True
        Me.TVName.Location = New System.Drawing.Point(499, 322)
        Me.TVName.Name = "TVName"
        Me.TVName.Size = New System.Drawing.Size(291, 95)
        Me.TVName.Sorted = True
        Me.TVName.TabIndex = 14
        Me.TVName.Visible = False
        '
        'AutoMoveList
        '
        Me.AutoMoveList.FormattingEnabled = True
        Me.AutoMoveList.Location = New System.Drawing.Point(805, 221)
        Me.AutoMoveList.Name = "AutoMoveList"
        Me.AutoMoveList.Size = New System.Drawing.Size(317, 95)
        Me.AutoMoveList.TabIndex = 15
        Me.AutoMoveList.Visible = False
        '
        'AutoMovePath
        '
        Me.AutoMovePath.FormattingEnabled = True
        Me.AutoMovePath.Location = New System.Drawing.Point(805, 322)
        Me.AutoMovePath.Name = "AutoMovePath"
        Me.AutoMovePath.Size = New System.Drawing.Size(317, 95)
        Me.AutoMovePath.TabIndex = 16
        Me.AutoMovePath.Visible = False
        '
        'MoveList
        '
        Me.MoveList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.MoveList.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MoveList.HideSelection = False
        Me.MoveList.Location = New System.Drawing.Point(0, 27)
        Me.MoveList.MultiSelect = False
        Me.MoveList.Name = "MoveList"
        Me.MoveList.Size = New System.Drawing.Size(1124, 390)
        Me.MoveList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.MoveList.TabIndex = 17
        Me.MoveList.UseCompatibleStateImageBehavior = False
        Me.MoveList.Visible = False
        '
        'InMoveList
        '
        Me.InMoveList.AutoSize = True
        Me.InMoveList.Location = New System.Drawing.Point(412, 458)
        Me.InMoveList.Name = "InMoveList"
        Me.InMoveList.Size = New System.Drawing.Size(19, 13)
        Me.InMoveList.TabIndex = 18
        Me.InMoveList.Text = "[?]"
        Me.InMoveList.Visible = False
        '
        'MKVPanel
        '
        Me.MKVPanel.BackColor = System.Drawing.SystemColors.Window
        Me.MKVPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MKVPanel.Controls.Add(Me.FileCountMKV)
        Me.MKVPanel.Location = New System.Drawing.Point(4, 453)
        Me.MKVPanel.Name = "MKVPanel"
        Me.MKVPanel.Size = New System.Drawing.Size(95, 25)
        Me.MKVPanel.TabIndex = 20
        '
        'FileCountMKV
        '
        Me.FileCountMKV.AutoSize = True
        Me.FileCountMKV.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FileCountMKV.Location = New System.Drawing.Point(0, 4)
        Me.FileCountMKV.Name = "FileCountMKV"
        Me.FileCountMKV.Size = New System.Drawing.Size(93, 15)
        Me.FileCountMKV.TabIndex = 0
        Me.FileCountMKV.Text = "MKV Files | N/A"
        '
        'MP4Panel
        '
        Me.MP4Panel.BackColor = System.Drawing.SystemColors.Window
        Me.MP4Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MP4Panel.Controls.Add(Me.FileCountMP4)
        Me.MP4Panel.Location = New System.Drawing.Point(107, 453)
        Me.MP4Panel.Name = "MP4Panel"
        Me.MP4Panel.Size = New System.Drawing.Size(95, 25)
        Me.MP4Panel.TabIndex = 21
        '
        'FileCountMP4
        '
        Me.FileCountMP4.AutoSize = True
        Me.FileCountMP4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FileCountMP4.Location = New System.Drawing.Point(2, 4)
        Me.FileCountMP4.Name = "FileCountMP4"
        Me.FileCountMP4.Size = New System.Drawing.Size(89, 15)
        Me.FileCountMP4.TabIndex = 0
        Me.FileCountMP4.Text = "MP4 Files | N/A"
        '
        'AVIPanel
        '
        Me.AVIPanel.BackColor = System.Drawing.SystemColors.Window
        Me.AVIPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AVIPanel.Controls.Add(Me.FileCountAVI)
        Me.AVIPanel.Location = New System.Drawing.Point(209, 453)
        Me.AVIPanel.Name = "AVIPanel"
        Me.AVIPanel.Size = New System.Drawing.Size(95, 25)
        Me.AVIPanel.TabIndex = 22
        '
        'FileCountAVI
        '
        Me.FileCountAVI.AutoSize = True
        Me.FileCountAVI.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FileCountAVI.Location = New System.Drawing.Point(5, 4)
        Me.FileCountAVI.Name = "FileCountAVI"
        Me.FileCountAVI.Size = New System.Drawing.Size(83, 15)
        Me.FileCountAVI.TabIndex = 0
        Me.FileCountAVI.Text = "AVI Files | N/A"
        '
        'FileCountSRT
        '
        Me.FileCountSRT.AutoSize = True
        Me.FileCountSRT.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FileCountSRT.Location = New System.Drawing.Point(1, 4)
        Me.FileCountSRT.Name = "FileCountSRT"
        Me.FileCountSRT.Size = New System.Drawing.Size(89, 15)
        Me.FileCountSRT.TabIndex = 23
        Me.FileCountSRT.Text = "SRT Files | N/A"
        '
        'SRTPanel
        '
        Me.SRTPanel.BackColor = System.Drawing.SystemColors.Window
        Me.SRTPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SRTPanel.Controls.Add(Me.FileCountSRT)
        Me.SRTPanel.Location = New System.Drawing.Point(311, 453)
        Me.SRTPanel.Name = "SRTPanel"
        Me.SRTPanel.Size = New System.Drawing.Size(95, 25)
        Me.SRTPanel.TabIndex = 24
        '
        'BackgroundWorker1
        '
        '
        'BtnRename
        '
        Me.BtnRename.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRename.Location = New System.Drawing.Point(241, 420)
        Me.BtnRename.Name = "BtnRename"
        Me.BtnRename.Size = New System.Drawing.Size(113, 27)
        Me.BtnRename.TabIndex = 2
        Me.BtnRename.Text = "Rename Files"
        Me.BtnRename.UseVisualStyleBackColor = True
        '
        'BtnMoveList
        '
        Me.BtnMoveList.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMoveList.Location = New System.Drawing.Point(479, 452)
        Me.BtnMoveList.Name = "BtnMoveList"
        Me.BtnMoveList.Size = New System.Drawing.Size(133, 27)
        Me.BtnMoveList.TabIndex = 25
        Me.BtnMoveList.Text = "Go To Auto Move List"
        Me.BtnMoveList.UseVisualStyleBackColor = True
        Me.BtnMoveList.Visible = False
        '
        'BtnRenameList
        '
        Me.BtnRenameList.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRenameList.Location = New System.Drawing.Point(479, 453)
        Me.BtnRenameList.Name = "BtnRenameList"
        Me.BtnRenameList.Size = New System.Drawing.Size(133, 27)
        Me.BtnRenameList.TabIndex = 26
        Me.BtnRenameList.Text = "Back To Rename List"
        Me.BtnRenameList.UseVisualStyleBackColor = True
        Me.BtnRenameList.Visible = False
        '
        'BtnAutomaticRun
        '
        Me.BtnAutomaticRun.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAutomaticRun.Location = New System.Drawing.Point(479, 420)
        Me.BtnAutomaticRun.Name = "BtnAutomaticRun"
        Me.BtnAutomaticRun.Size = New System.Drawing.Size(133, 25)
        Me.BtnAutomaticRun.TabIndex = 27
        Me.BtnAutomaticRun.Text = "Automatic Run"
        Me.BtnAutomaticRun.UseVisualStyleBackColor = True
        Me.BtnAutomaticRun.Visible = False
        '
        'FilesLoadedFromDirChkBox
        '
        Me.FilesLoadedFromDirChkBox.AutoSize = True
        Me.FilesLoadedFromDirChkBox.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilesLoadedFromDirChkBox.Location = New System.Drawing.Point(615, 424)
        Me.FilesLoadedFromDirChkBox.Name = "FilesLoadedFromDirChkBox"
        Me.FilesLoadedFromDirChkBox.Size = New System.Drawing.Size(152, 19)
        Me.FilesLoadedFromDirChkBox.TabIndex = 28
        Me.FilesLoadedFromDirChkBox.Text = "Files Loaded From Dir!"
        Me.FilesLoadedFromDirChkBox.UseVisualStyleBackColor = True
        Me.FilesLoadedFromDirChkBox.Visible = False
        '
        'FilesRenamedChkBox
        '
        Me.FilesRenamedChkBox.AutoSize = True
        Me.FilesRenamedChkBox.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilesRenamedChkBox.Location = New System.Drawing.Point(615, 456)
        Me.FilesRenamedChkBox.Name = "FilesRenamedChkBox"
        Me.FilesRenamedChkBox.Size = New System.Drawing.Size(110, 19)
        Me.FilesRenamedChkBox.TabIndex = 29
        Me.FilesRenamedChkBox.Text = "Files Renamed!"
        Me.FilesRenamedChkBox.UseVisualStyleBackColor = True
        Me.FilesRenamedChkBox.Visible = False
        '
        'AutoMoveListStartetChkBox
        '
        Me.AutoMoveListStartetChkBox.AutoSize = True
        Me.AutoMoveListStartetChkBox.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoMoveListStartetChkBox.Location = New System.Drawing.Point(785, 425)
        Me.AutoMoveListStartetChkBox.Name = "AutoMoveListStartetChkBox"
        Me.AutoMoveListStartetChkBox.Size = New System.Drawing.Size(153, 19)
        Me.AutoMoveListStartetChkBox.TabIndex = 30
        Me.AutoMoveListStartetChkBox.Text = "Auto Move List Startet!"
        Me.AutoMoveListStartetChkBox.UseVisualStyleBackColor = True
        Me.AutoMoveListStartetChkBox.Visible = False
        '
        'AllFilesMovedChkBox
        '
        Me.AllFilesMovedChkBox.AutoSize = True
        Me.AllFilesMovedChkBox.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllFilesMovedChkBox.Location = New System.Drawing.Point(785, 456)
        Me.AllFilesMovedChkBox.Name = "AllFilesMovedChkBox"
        Me.AllFilesMovedChkBox.Size = New System.Drawing.Size(114, 19)
        Me.AllFilesMovedChkBox.TabIndex = 31
        Me.AllFilesMovedChkBox.Text = "All Files Moved!"
        Me.AllFilesMovedChkBox.UseVisualStyleBackColor = True
        Me.AllFilesMovedChkBox.Visible = False
        '
        'ListClearedChkBox
        '
        Me.ListClearedChkBox.AutoSize = True
        Me.ListClearedChkBox.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListClearedChkBox.Location = New System.Drawing.Point(944, 425)
        Me.ListClearedChkBox.Name = "ListClearedChkBox"
        Me.ListClearedChkBox.Size = New System.Drawing.Size(98, 19)
        Me.ListClearedChkBox.TabIndex = 32
        Me.ListClearedChkBox.Text = "List Cleared!"
        Me.ListClearedChkBox.UseVisualStyleBackColor = True
        Me.ListClearedChkBox.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1124, 483)
        Me.Controls.Add(Me.ListClearedChkBox)
        Me.Controls.Add(Me.AllFilesMovedChkBox)
        Me.Controls.Add(Me.AutoMoveListStartetChkBox)
        Me.Controls.Add(Me.FilesRenamedChkBox)
        Me.Controls.Add(Me.FilesLoadedFromDirChkBox)
        Me.Controls.Add(Me.BtnAutomaticRun)
        Me.Controls.Add(Me.BtnRenameList)
        Me.Controls.Add(Me.BtnMoveList)
        Me.Controls.Add(Me.SRTPanel)
        Me.Controls.Add(Me.MP4Panel)
        Me.Controls.Add(Me.AVIPanel)
        Me.Controls.Add(Me.MKVPanel)
        Me.Controls.Add(Me.InMoveList)
        Me.Controls.Add(Me.MoveList)
        Me.Controls.Add(Me.AutoMovePath)
        Me.Controls.Add(Me.AutoMoveList)
        Me.Controls.Add(Me.TVName)
        Me.Controls.Add(Me.PrgsBar)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.BtnRename)
        Me.Controls.Add(Me.BtnOpenFolder)
        Me.Controls.Add(Me.BtnOpenFiles)
        Me.Controls.Add(Me.FileCleaner)
        Me.Controls.Add(Me.FileList)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T:S:R [Tv Show Renamer]"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MKVPanel.ResumeLayout(False)
        Me.MKVPanel.PerformLayout()
        Me.MP4Panel.ResumeLayout(False)
        Me.MP4Panel.PerformLayout()
        Me.AVIPanel.ResumeLayout(False)
        Me.AVIPanel.PerformLayout()
        Me.SRTPanel.ResumeLayout(False)
        Me.SRTPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FileList As System.Windows.Forms.ListView
    Friend WithEvents FileCleaner As System.Windows.Forms.ListBox
    Friend WithEvents BtnOpenFiles As System.Windows.Forms.Button
    Friend WithEvents BtnOpenFolder As System.Windows.Forms.Button
End Class
