<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubLangForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubLangForm))
        Me.LanguageBox = New System.Windows.Forms.CheckedListBox()
        Me.SubLangSelected = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LanguageBox
        '
        Me.LanguageBox.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LanguageBox.FormattingEnabled = True
        Me.LanguageBox.Location = New System.Drawing.Point(-1, -1)
        Me.LanguageBox.Name = "LanguageBox"
        Me.LanguageBox.Size = New System.Drawing.Size(162, 292)
        Me.LanguageBox.Sorted = True
        Me.LanguageBox.TabIndex = 0
        '
        'SubLangSelected
        '
        Me.SubLangSelected.AutoSize = True
        Me.SubLangSelected.Location = New System.Drawing.Point(101, 4)
        Me.SubLangSelected.Name = "SubLangSelected"
        Me.SubLangSelected.Size = New System.Drawing.Size(19, 13)
        Me.SubLangSelected.TabIndex = 1
        Me.SubLangSelected.Text = "[?]"
        Me.SubLangSelected.Visible = False
        '
        'SubLangForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(161, 291)
        Me.Controls.Add(Me.SubLangSelected)
        Me.Controls.Add(Me.LanguageBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SubLangForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sub Language"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LanguageBox As CheckedListBox
    Friend WithEvents SubLangSelected As Label
End Class
