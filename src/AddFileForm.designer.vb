<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddFileForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddFileForm))
        Me.TvShowTitleLabel = New System.Windows.Forms.Label()
        Me.AutoCopyToLabel = New System.Windows.Forms.Label()
        Me.TVShowTitle = New System.Windows.Forms.Label()
        Me.CopyTo = New System.Windows.Forms.Label()
        Me.BtnFilePath = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.AutoMoveList = New System.Windows.Forms.ListView()
        Me.NewPath = New System.Windows.Forms.TextBox()
        Me.BtnNewPath = New System.Windows.Forms.Button()
        Me.FilePath = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TvShowTitleLabel
        '
        Me.TvShowTitleLabel.AutoSize = True
        Me.TvShowTitleLabel.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TvShowTitleLabel.Location = New System.Drawing.Point(4, 9)
        Me.TvShowTitleLabel.Name = "TvShowTitleLabel"
        Me.TvShowTitleLabel.Size = New System.Drawing.Size(104, 17)
        Me.TvShowTitleLabel.TabIndex = 0
        Me.TvShowTitleLabel.Text = "TV show title :"
        '
        'AutoCopyToLabel
        '
        Me.AutoCopyToLabel.AutoSize = True
        Me.AutoCopyToLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoCopyToLabel.Location = New System.Drawing.Point(4, 31)
        Me.AutoCopyToLabel.Name = "AutoCopyToLabel"
        Me.AutoCopyToLabel.Size = New System.Drawing.Size(82, 15)
        Me.AutoCopyToLabel.TabIndex = 2
        Me.AutoCopyToLabel.Text = "Auto move to :"
        '
        'TVShowTitle
        '
        Me.TVShowTitle.AutoSize = True
        Me.TVShowTitle.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVShowTitle.Location = New System.Drawing.Point(102, 9)
        Me.TVShowTitle.Name = "TVShowTitle"
        Me.TVShowTitle.Size = New System.Drawing.Size(111, 17)
        Me.TVShowTitle.TabIndex = 3
        Me.TVShowTitle.Text = "[TV Show Title]"
        '
        'CopyTo
        '
        Me.CopyTo.AutoSize = True
        Me.CopyTo.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyTo.Location = New System.Drawing.Point(81, 31)
        Me.CopyTo.Name = "CopyTo"
        Me.CopyTo.Size = New System.Drawing.Size(93, 15)
        Me.CopyTo.TabIndex = 5
        Me.CopyTo.Text = "[No dir choosen]"
        '
        'BtnFilePath
        '
        Me.BtnFilePath.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BtnFilePath.Location = New System.Drawing.Point(7, 57)
        Me.BtnFilePath.Name = "BtnFilePath"
        Me.BtnFilePath.Size = New System.Drawing.Size(162, 25)
        Me.BtnFilePath.TabIndex = 0
        Me.BtnFilePath.Text = "Choose file path and add"
        Me.BtnFilePath.UseVisualStyleBackColor = True
        '
        'BtnEdit
        '
        Me.BtnEdit.Enabled = False
        Me.BtnEdit.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.Location = New System.Drawing.Point(175, 57)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(162, 25)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "Edit path / dir"
        Me.BtnEdit.UseVisualStyleBackColor = True
        '
        'BtnDelete
        '
        Me.BtnDelete.Enabled = False
        Me.BtnDelete.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.BtnDelete.Location = New System.Drawing.Point(343, 57)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(162, 25)
        Me.BtnDelete.TabIndex = 2
        Me.BtnDelete.Text = "Delete Show from the list"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'AutoMoveList
        '
        Me.AutoMoveList.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoMoveList.HideSelection = False
        Me.AutoMoveList.Location = New System.Drawing.Point(7, 88)
        Me.AutoMoveList.MultiSelect = False
        Me.AutoMoveList.Name = "AutoMoveList"
        Me.AutoMoveList.Size = New System.Drawing.Size(576, 378)
        Me.AutoMoveList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.AutoMoveList.TabIndex = 0
        Me.AutoMoveList.UseCompatibleStateImageBehavior = False
        Me.AutoMoveList.View = System.Windows.Forms.View.Details
        '
        'NewPath
        '
        Me.NewPath.BackColor = System.Drawing.SystemColors.Window
        Me.NewPath.Enabled = False
        Me.NewPath.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewPath.Location = New System.Drawing.Point(84, 30)
        Me.NewPath.Name = "NewPath"
        Me.NewPath.Size = New System.Drawing.Size(421, 21)
        Me.NewPath.TabIndex = 15
        Me.NewPath.Visible = False
        '
        'BtnNewPath
        '
        Me.BtnNewPath.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNewPath.Location = New System.Drawing.Point(511, 29)
        Me.BtnNewPath.Name = "BtnNewPath"
        Me.BtnNewPath.Size = New System.Drawing.Size(72, 53)
        Me.BtnNewPath.TabIndex = 4
        Me.BtnNewPath.Text = "Choose new path"
        Me.BtnNewPath.UseVisualStyleBackColor = True
        Me.BtnNewPath.Visible = False
        '
        'FilePath
        '
        Me.FilePath.AutoSize = True
        Me.FilePath.Location = New System.Drawing.Point(219, 12)
        Me.FilePath.Name = "FilePath"
        Me.FilePath.Size = New System.Drawing.Size(109, 13)
        Me.FilePath.TabIndex = 17
        Me.FilePath.Text = "FilPath (Hidden Labe)"
        Me.FilePath.Visible = False
        '
        'AddFileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 473)
        Me.Controls.Add(Me.FilePath)
        Me.Controls.Add(Me.BtnNewPath)
        Me.Controls.Add(Me.NewPath)
        Me.Controls.Add(Me.AutoMoveList)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnFilePath)
        Me.Controls.Add(Me.CopyTo)
        Me.Controls.Add(Me.TVShowTitle)
        Me.Controls.Add(Me.AutoCopyToLabel)
        Me.Controls.Add(Me.TvShowTitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddFileForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T:S:R - Add File To Auto Move List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TvShowTitleLabel As Label
    Friend WithEvents AutoCopyToLabel As Label
    Friend WithEvents TVShowTitle As Label
    Friend WithEvents CopyTo As Label
    Friend WithEvents BtnFilePath As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents BtnEdit As Button
    Friend WithEvents BtnDelete As Button
    Friend WithEvents AutoMoveList As ListView
    Friend WithEvents NewPath As TextBox
    Friend WithEvents BtnNewPath As Button
    Friend WithEvents FilePath As Label
End Class
