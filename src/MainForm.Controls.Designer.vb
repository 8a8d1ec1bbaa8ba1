Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents BtnClear As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents PrgsBar As ProgressBar
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents OnOffChecker As Timer
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents PatchNotesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TVName As ListBox
    Friend WithEvents AutoMoveList As ListBox
    Friend WithEvents AutoMovePath As ListBox
    Friend WithEvents MoveList As ListView
    Friend WithEvents InMoveList As Label
    Friend WithEvents MKVPanel As Panel
    Friend WithEvents FileCountMKV As Label
    Friend WithEvents MP4Panel As Panel
    Friend WithEvents FileCountMP4 As Label
    Friend WithEvents AVIPanel As Panel
    Friend WithEvents FileCountAVI As Label
    Friend WithEvents FileCountSRT As Label
    Friend WithEvents SRTPanel As Panel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtnRename As Button
    Friend WithEvents BtnMoveList As Button
    Friend WithEvents BtnRenameList As Button
    Friend WithEvents BtnAutomaticRun As Button
    Friend WithEvents FilesLoadedFromDirChkBox As CheckBox
    Friend WithEvents FilesRenamedChkBox As CheckBox
    Friend WithEvents AutoMoveListStartetChkBox As CheckBox
    Friend WithEvents AllFilesMovedChkBox As CheckBox
    Friend WithEvents ListClearedChkBox As CheckBox
End Class
