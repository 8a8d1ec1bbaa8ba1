<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileMoveForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileMoveForm))
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.FileNameLabel = New System.Windows.Forms.Label()
        Me.FilePrgs = New System.Windows.Forms.ProgressBar()
        Me.ListPrgs = New System.Windows.Forms.ProgressBar()
        Me.BtnMove = New System.Windows.Forms.Button()
        Me.FileSizeLabel = New System.Windows.Forms.Label()
        Me.MoveFromLabel = New System.Windows.Forms.Label()
        Me.MoveToLabel = New System.Windows.Forms.Label()
        Me.FileCountLabel = New System.Windows.Forms.Label()
        Me.DirToDelete = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'PercentLabel
        '
        Me.PercentLabel.AutoSize = True
        Me.PercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.PercentLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PercentLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentLabel.ForeColor = System.Drawing.Color.Black
        Me.PercentLabel.Location = New System.Drawing.Point(12, 98)
        Me.PercentLabel.Name = "PercentLabel"
        Me.PercentLabel.Size = New System.Drawing.Size(113, 15)
        Me.PercentLabel.TabIndex = 30
        Me.PercentLabel.Text = "Percent Completede"
        '
        'FileNameLabel
        '
        Me.FileNameLabel.AutoSize = True
        Me.FileNameLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileNameLabel.Location = New System.Drawing.Point(12, 9)
        Me.FileNameLabel.Name = "FileNameLabel"
        Me.FileNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.FileNameLabel.TabIndex = 28
        Me.FileNameLabel.Text = "FileName :"
        '
        'FilePrgs
        '
        Me.FilePrgs.BackColor = System.Drawing.Color.Black
        Me.FilePrgs.ForeColor = System.Drawing.Color.Transparent
        Me.FilePrgs.Location = New System.Drawing.Point(15, 115)
        Me.FilePrgs.Name = "FilePrgs"
        Me.FilePrgs.Size = New System.Drawing.Size(575, 23)
        Me.FilePrgs.TabIndex = 29
        '
        'ListPrgs
        '
        Me.ListPrgs.BackColor = System.Drawing.Color.DodgerBlue
        Me.ListPrgs.Location = New System.Drawing.Point(15, 169)
        Me.ListPrgs.Name = "ListPrgs"
        Me.ListPrgs.Size = New System.Drawing.Size(575, 23)
        Me.ListPrgs.TabIndex = 31
        '
        'BtnMove
        '
        Me.BtnMove.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMove.Location = New System.Drawing.Point(245, 203)
        Me.BtnMove.Name = "BtnMove"
        Me.BtnMove.Size = New System.Drawing.Size(113, 27)
        Me.BtnMove.TabIndex = 0
        Me.BtnMove.Text = "Move files in list"
        Me.BtnMove.UseVisualStyleBackColor = True
        '
        'FileSizeLabel
        '
        Me.FileSizeLabel.AutoSize = True
        Me.FileSizeLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileSizeLabel.Location = New System.Drawing.Point(12, 29)
        Me.FileSizeLabel.Name = "FileSizeLabel"
        Me.FileSizeLabel.Size = New System.Drawing.Size(59, 15)
        Me.FileSizeLabel.TabIndex = 33
        Me.FileSizeLabel.Text = "FileSize :"
        '
        'MoveFromLabel
        '
        Me.MoveFromLabel.AutoSize = True
        Me.MoveFromLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MoveFromLabel.Location = New System.Drawing.Point(12, 49)
        Me.MoveFromLabel.Name = "MoveFromLabel"
        Me.MoveFromLabel.Size = New System.Drawing.Size(73, 15)
        Me.MoveFromLabel.TabIndex = 34
        Me.MoveFromLabel.Text = "Move From :"
        '
        'MoveToLabel
        '
        Me.MoveToLabel.AutoSize = True
        Me.MoveToLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MoveToLabel.Location = New System.Drawing.Point(12, 69)
        Me.MoveToLabel.Name = "MoveToLabel"
        Me.MoveToLabel.Size = New System.Drawing.Size(58, 15)
        Me.MoveToLabel.TabIndex = 35
        Me.MoveToLabel.Text = "Move To :"
        '
        'FileCountLabel
        '
        Me.FileCountLabel.AutoSize = True
        Me.FileCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.FileCountLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileCountLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileCountLabel.ForeColor = System.Drawing.Color.Black
        Me.FileCountLabel.Location = New System.Drawing.Point(12, 152)
        Me.FileCountLabel.Name = "FileCountLabel"
        Me.FileCountLabel.Size = New System.Drawing.Size(87, 15)
        Me.FileCountLabel.TabIndex = 37
        Me.FileCountLabel.Text = "Files To Move :"
        '
        'DirToDelete
        '
        Me.DirToDelete.FormattingEnabled = True
        Me.DirToDelete.Location = New System.Drawing.Point(158, 3)
        Me.DirToDelete.Name = "DirToDelete"
        Me.DirToDelete.Size = New System.Drawing.Size(431, 108)
        Me.DirToDelete.TabIndex = 38
        Me.DirToDelete.Visible = False
        '
        'FileMoveForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 239)
        Me.Controls.Add(Me.DirToDelete)
        Me.Controls.Add(Me.FileCountLabel)
        Me.Controls.Add(Me.MoveToLabel)
        Me.Controls.Add(Me.MoveFromLabel)
        Me.Controls.Add(Me.FileSizeLabel)
        Me.Controls.Add(Me.BtnMove)
        Me.Controls.Add(Me.ListPrgs)
        Me.Controls.Add(Me.PercentLabel)
        Me.Controls.Add(Me.FileNameLabel)
        Me.Controls.Add(Me.FilePrgs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FileMoveForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T:S:R - File Move Progress"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents FileNameLabel As System.Windows.Forms.Label
    Friend WithEvents FilePrgs As System.Windows.Forms.ProgressBar
    Friend WithEvents ListPrgs As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnMove As System.Windows.Forms.Button
    Friend WithEvents FileSizeLabel As System.Windows.Forms.Label
    Friend WithEvents MoveFromLabel As System.Windows.Forms.Label
    Friend WithEvents MoveToLabel As System.Windows.Forms.Label
    Friend WithEvents FileCountLabel As System.Windows.Forms.Label
    Friend WithEvents DirToDelete As System.Windows.Forms.ListBox
End Class
