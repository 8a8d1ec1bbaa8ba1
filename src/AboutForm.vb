Imports DotNetUpdater
Imports System.IO

Public Class AboutForm
    ''' <summary>
    ''' Folder the running executable started from; the download is saved here and the updater is
    ''' launched from here.
    ''' </summary>
    Dim appPath As String = Application.StartupPath
    Dim FileNameOnly As String
    Dim FileToDownload As String
    Dim whereToSave As String
    Dim Updater As New updater
#Region "Update stuff"
    ''' <summary>
    ''' Lets the worker thread run DownloadComplete on the form's thread through Me.Invoke; DoWork
    ''' passes True when the request fails or the download is cancelled, and False when the file was
    ''' fully written.
    ''' </summary>
    Public Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)
    Public Sub DownloadComplete(ByVal cancelled As Boolean)

    End Sub
#End Region

    ''' <summary>
    ''' The settings file and themes are loaded through MainForm before the version label is built.
    ''' The update check then decides the button text, and BtnVersionCheck_Click reads that text
    ''' back to choose between a message and a download.
    ''' </summary>
    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainForm.LoadIniFile()
        MainForm.LoadThemes()
        Version.Text = ProgramLanguage.PrgVersionTxT & MainForm.SystemVersion

        Updater.checkinternetconn() 'check for connection
        Updater.checkupdate("http://updates.example/update/version.txt", MainForm.SystemVersion)
        If Updater.updateavailable = True Then
            BtnVersionCheck.Text = ProgramLanguage.BtnVerCheckNew
        End If

        FileToDownload = "http://updates.example/update/Update.exe"
    End Sub

    Private Sub TvMaze_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TvMaze.LinkClicked
        System.Diagnostics.Process.Start("https://www.tvmaze.com/")
    End Sub

    Private Sub TvMazeApi_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TvMazeApi.LinkClicked
        System.Diagnostics.Process.Start("https://www.tvmaze.com/api")
    End Sub

    Private Sub CCBYSA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CCBYSA.LinkClicked
        System.Diagnostics.Process.Start("https://creativecommons.org/licenses/by-sa/4.0/")
    End Sub

    Private Sub Email_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Email.LinkClicked
        System.Diagnostics.Process.Start("mailto:support@mail.example")
    End Sub


    Private Sub MadMilkIni_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles MadMilkIni.LinkClicked
        System.Diagnostics.Process.Start("https://github.com/MarioZ/MadMilkman.Ini")
    End Sub

    Private Sub DotUpdater_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DotUpdater.LinkClicked
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=3XSVCpiRIcw")
    End Sub

    Private Sub Donate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Donate.LinkClicked
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=PAYPAL_BUSINESS_ID&item_name=Support+the+app+%3A-%29&currency_code=DKK&source=url")
    End Sub

    ''' <summary>
    ''' The button's text works as its state: the plain check text only shows a message, the
    ''' new-version text starts the download, and any other text does nothing.
    ''' </summary>
    Private Sub BtnVersionCheck_Click(sender As Object, e As EventArgs) Handles BtnVersionCheck.Click
        If BtnVersionCheck.Text = ProgramLanguage.BtnVerCheck Then
            MsgBox(ProgramLanguage.NewestVersion)
        End If

        If BtnVersionCheck.Text = ProgramLanguage.BtnVerCheckNew Then
            ' RunWorkerAsync on a busy BackgroundWorker throws InvalidOperationException, so a
            ' second click during a download is ignored.
            If FileToDownload <> "" AndAlso FileToDownload.StartsWith("http://") AndAlso Not BackgroundWorker1.IsBusy Then
                ' The last piece after splitting on "/" is the file name, so "a/b/Update.exe"
                ' gives "Update.exe" and whereToSave becomes appPath\Update.exe.
                FileNameOnly = FileToDownload.Split("/")(FileToDownload.Split("/").Length - 1)
                whereToSave = appPath & "\" & FileNameOnly
                BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so results reach the form only through Me.Invoke.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim response As System.Net.HttpWebResponse
        Dim request As System.Net.HttpWebRequest
        Try
            ' If creating the request or getting the response throws, an error box is shown,
            ' completion is reported as cancelled, and no file is created.
            request = System.Net.HttpWebRequest.Create(FileToDownload)
            response = request.GetResponse
        Catch ex As Exception
            MessageBox.Show(ProgramLanguage.AnErrorOccurred & vbCrLf &
                            ProgramLanguage.Error1 & vbCrLf &
                            ProgramLanguage.Error2,
                            ProgramLanguage.ErrorTxT, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim downloadcompletehandler As DownloadCompleteSafe = AddressOf DownloadComplete
            Me.Invoke(downloadcompletehandler, True)
            Exit Sub
        End Try
        Dim length As Long = response.ContentLength

        ' FileMode.Create overwrites an earlier copy of the file.
        Dim outFile As New FileStream(whereToSave, FileMode.Create)

        Dim totalDownloadCount As Long
        Dim timer As New Stopwatch
        Dim speed As Double = -1
        Dim count As Integer = 0
        Try
            While True
                If BackgroundWorker1.CancellationPending Then Exit While
                timer.Start()
                ' Read may return fewer than 4096 bytes, and it returns 0 only at the end of the
                ' stream.
                Dim buffer(4095) As Byte
                Dim byteSize As Integer = response.GetResponseStream.Read(buffer, 0, 4096)
                totalDownloadCount += byteSize
                ' A server that sends no length gives -1, and then no percent is known.
                Dim percent As Int16 = If(length > 0, CInt(totalDownloadCount * 100 / length), 0)

                ' A zero-byte read ends the loop; the percent line above has already run for that
                ' read.
                If byteSize = 0 Then Exit While
                outFile.Write(buffer, 0, byteSize)
                timer.Stop()
                count += 1
                ' The stopwatch keeps running across five reads and is assumed to have moved 4096
                ' bytes each time. For example, 5 reads in 400 ms give 20480 / 0.4 = 51200 bytes
                ' per second. With 0 ms elapsed, the Double division gives Infinity rather than
                ' throwing.
                If count >= 5 Then
                    speed = (4096 * 5) / ((timer.ElapsedMilliseconds / 1000))
                    timer.Reset()
                    count = 0
                End If
            End While
        Finally
            ' Runs even when Read or Write throws, so the response stream and the output file are
            ' both closed.
            response.GetResponseStream.Close()
            outFile.Close()
        End Try
        ' On cancel, the partly written file is deleted. On success, the program starts
        ' appPath\Update.exe and exits, which matches whereToSave only while the download address
        ' ends in Update.exe.
        If BackgroundWorker1.CancellationPending Then
            File.Delete(whereToSave)
            Dim downloadcompletehandler As DownloadCompleteSafe = AddressOf DownloadComplete
            Me.Invoke(downloadcompletehandler, True)
        Else
            Dim downloadcompletehandler As DownloadCompleteSafe = AddressOf DownloadComplete
            Me.Invoke(downloadcompletehandler, False)
            Process.Start(appPath & "\Update.exe")
            Application.Exit()
        End If
    End Sub

#Region "Change"
    Public Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
    Public Sub ChangeTexts(length As Long, position As Integer, percent As Integer, speed As Double)
        ' ProgressBar.Value throws ArgumentOutOfRangeException outside Minimum to Maximum, so
        ' percent must stay in that range.
        ProgressBar1.Value = percent
    End Sub
#End Region

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
