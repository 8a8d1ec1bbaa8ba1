<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.Licens = New System.Windows.Forms.RichTextBox()
        Me.TvMaze = New System.Windows.Forms.LinkLabel()
        Me.TvMazeApi = New System.Windows.Forms.LinkLabel()
        Me.CCBYSA = New System.Windows.Forms.LinkLabel()
        Me.PrgName = New System.Windows.Forms.Label()
        Me.Version = New System.Windows.Forms.Label()
        Me.Donate = New System.Windows.Forms.LinkLabel()
        Me.Email = New System.Windows.Forms.LinkLabel()
        Me.LabEmail = New System.Windows.Forms.Label()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.BtnVersionCheck = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MadMilkIni = New System.Windows.Forms.LinkLabel()
        Me.DotUpdater = New System.Windows.Forms.LinkLabel()
        Me.Credit = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Licens
        '
        Me.Licens.BackColor = System.Drawing.SystemColors.Window
        Me.Licens.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Licens.Location = New System.Drawing.Point(0, 0)
        Me.Licens.Name = "Licens"
        Me.Licens.ReadOnly = True
        Me.Licens.Size = New System.Drawing.Size(382, 487)
        Me.Licens.TabIndex = 0
        Me.Licens.Text = resources.GetString("Licens.Text")
        '
        'TvMaze
        '
        Me.TvMaze.AutoSize = True
        Me.TvMaze.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TvMaze.Location = New System.Drawing.Point(385, 76)
        Me.TvMaze.Name = "TvMaze"
        Me.TvMaze.Size = New System.Drawing.Size(81, 17)
        Me.TvMaze.TabIndex = 1
        Me.TvMaze.TabStop = True
        Me.TvMaze.Text = "tvmaze.com"
        '
        'TvMazeApi
        '
        Me.TvMazeApi.AutoSize = True
        Me.TvMazeApi.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TvMazeApi.Location = New System.Drawing.Point(385, 97)
        Me.TvMazeApi.Name = "TvMazeApi"
        Me.TvMazeApi.Size = New System.Drawing.Size(103, 17)
        Me.TvMazeApi.TabIndex = 2
        Me.TvMazeApi.TabStop = True
        Me.TvMazeApi.Text = "api.tvmaze.com"
        '
        'CCBYSA
        '
        Me.CCBYSA.AutoSize = True
        Me.CCBYSA.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCBYSA.Location = New System.Drawing.Point(385, 120)
        Me.CCBYSA.Name = "CCBYSA"
        Me.CCBYSA.Size = New System.Drawing.Size(138, 17)
        Me.CCBYSA.TabIndex = 3
        Me.CCBYSA.TabStop = True
        Me.CCBYSA.Text = "CC BY-SA 4.0 Licens"
        '
        'PrgName
        '
        Me.PrgName.AutoSize = True
        Me.PrgName.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrgName.Location = New System.Drawing.Point(384, 3)
        Me.PrgName.Name = "PrgName"
        Me.PrgName.Size = New System.Drawing.Size(124, 17)
        Me.PrgName.TabIndex = 4
        Me.PrgName.Text = "TV Show ReNamer"
        '
        'Version
        '
        Me.Version.AutoSize = True
        Me.Version.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.Location = New System.Drawing.Point(385, 20)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(86, 17)
        Me.Version.TabIndex = 5
        Me.Version.Text = "Version : 1.4"
        '
        'Donate
        '
        Me.Donate.AutoSize = True
        Me.Donate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Donate.Location = New System.Drawing.Point(387, 464)
        Me.Donate.Name = "Donate"
        Me.Donate.Size = New System.Drawing.Size(189, 17)
        Me.Donate.TabIndex = 6
        Me.Donate.TabStop = True
        Me.Donate.Text = "Support The App (If you like)"
        '
        'Email
        '
        Me.Email.AutoSize = True
        Me.Email.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Email.Location = New System.Drawing.Point(438, 37)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(132, 17)
        Me.Email.TabIndex = 7
        Me.Email.TabStop = True
        Me.Email.Text = "support@mail.example"
        '
        'LabEmail
        '
        Me.LabEmail.AutoSize = True
        Me.LabEmail.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEmail.Location = New System.Drawing.Point(385, 37)
        Me.LabEmail.Name = "LabEmail"
        Me.LabEmail.Size = New System.Drawing.Size(52, 17)
        Me.LabEmail.TabIndex = 8
        Me.LabEmail.Text = "Email :"
        '
        'BtnClose
        '
        Me.BtnClose.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.Location = New System.Drawing.Point(388, 430)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(184, 27)
        Me.BtnClose.TabIndex = 1
        Me.BtnClose.Text = "Ok"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'BtnVersionCheck
        '
        Me.BtnVersionCheck.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVersionCheck.Location = New System.Drawing.Point(388, 397)
        Me.BtnVersionCheck.Name = "BtnVersionCheck"
        Me.BtnVersionCheck.Size = New System.Drawing.Size(184, 27)
        Me.BtnVersionCheck.TabIndex = 0
        Me.BtnVersionCheck.Text = "Check for new update"
        Me.BtnVersionCheck.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(406, 264)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(149, 96)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'MadMilkIni
        '
        Me.MadMilkIni.AutoSize = True
        Me.MadMilkIni.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MadMilkIni.Location = New System.Drawing.Point(384, 188)
        Me.MadMilkIni.Name = "MadMilkIni"
        Me.MadMilkIni.Size = New System.Drawing.Size(168, 17)
        Me.MadMilkIni.TabIndex = 11
        Me.MadMilkIni.TabStop = True
        Me.MadMilkIni.Text = "MarioZ's MadMilkman ini"
        '
        'DotUpdater
        '
        Me.DotUpdater.AutoSize = True
        Me.DotUpdater.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DotUpdater.Location = New System.Drawing.Point(385, 209)
        Me.DotUpdater.Name = "DotUpdater"
        Me.DotUpdater.Size = New System.Drawing.Size(187, 17)
        Me.DotUpdater.TabIndex = 12
        Me.DotUpdater.TabStop = True
        Me.DotUpdater.Text = "Computerfy's DotNetUpdater"
        '
        'Credit
        '
        Me.Credit.AutoSize = True
        Me.Credit.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Credit.Location = New System.Drawing.Point(384, 169)
        Me.Credit.Name = "Credit"
        Me.Credit.Size = New System.Drawing.Size(157, 17)
        Me.Credit.TabIndex = 13
        Me.Credit.Text = "Credit to these plugins :"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(388, 373)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(184, 18)
        Me.ProgressBar1.TabIndex = 14
        Me.ProgressBar1.Visible = False
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 487)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Credit)
        Me.Controls.Add(Me.DotUpdater)
        Me.Controls.Add(Me.MadMilkIni)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BtnVersionCheck)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.LabEmail)
        Me.Controls.Add(Me.Email)
        Me.Controls.Add(Me.Donate)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.PrgName)
        Me.Controls.Add(Me.CCBYSA)
        Me.Controls.Add(Me.TvMazeApi)
        Me.Controls.Add(Me.TvMaze)
        Me.Controls.Add(Me.Licens)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T:R:S - About"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Licens As RichTextBox
    Friend WithEvents TvMaze As LinkLabel
    Friend WithEvents TvMazeApi As LinkLabel
    Friend WithEvents CCBYSA As LinkLabel
    Friend WithEvents PrgName As Label
    Friend WithEvents Version As Label
    Friend WithEvents Donate As LinkLabel
    Friend WithEvents Email As LinkLabel
    Friend WithEvents LabEmail As Label
    Friend WithEvents BtnClose As Button
    Friend WithEvents BtnVersionCheck As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents MadMilkIni As LinkLabel
    Friend WithEvents DotUpdater As LinkLabel
    Friend WithEvents Credit As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar1 As ProgressBar
End Class
