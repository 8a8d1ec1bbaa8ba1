<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutomaticRenamingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutomaticRenamingForm))
        Me.TaskListBox = New System.Windows.Forms.CheckedListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LogList = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'TaskListBox
        '
        Me.TaskListBox.Enabled = False
        Me.TaskListBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaskListBox.FormattingEnabled = True
        Me.TaskListBox.Location = New System.Drawing.Point(0, 0)
        Me.TaskListBox.Name = "TaskListBox"
        Me.TaskListBox.Size = New System.Drawing.Size(283, 109)
        Me.TaskListBox.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel1.Location = New System.Drawing.Point(0, 109)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(283, 10)
        Me.Panel1.TabIndex = 21
        '
        'LogList
        '
        Me.LogList.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogList.Location = New System.Drawing.Point(0, 119)
        Me.LogList.Name = "LogList"
        Me.LogList.ReadOnly = True
        Me.LogList.Size = New System.Drawing.Size(283, 365)
        Me.LogList.TabIndex = 22
        Me.LogList.Text = ""
        '
        'AutomaticRenamingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(283, 483)
        Me.ControlBox = False
        Me.Controls.Add(Me.LogList)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TaskListBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AutomaticRenamingForm"
        Me.Text = "T:S:R - Automatic Renaming"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TaskListBox As CheckedListBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LogList As RichTextBox
End Class
