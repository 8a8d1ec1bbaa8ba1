Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports TVShowRenamer

''' <summary>
''' The stand-in web server of stubs/TVMazeServer, started once for all tests on a free port of
''' 127.0.0.1, with its own copy of the stand-in updater and a version file the tests can change.
''' </summary>
Public NotInheritable Class StandInServer
    Public Shared ReadOnly Instance As New StandInServer()
    Public ReadOnly Address As String
    Public ReadOnly VersionFile As String = Path.GetTempFileName()
    Public ReadOnly Server As Process
    Public ReadOnly UpdaterFile As String

    Private Sub New()
        Dim port = FreePort()
        Address = "http://127.0.0.1:" & port
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        UpdaterFile = Path.Combine(Path.GetTempPath(), "StandInUpdate-" & port & ".exe")
        File.Copy(Path.Combine(here, "Update.exe"), UpdaterFile, True)
        Server = Process.Start(New ProcessStartInfo("mono", String.Join(" ", {Path.Combine(here, "TVMazeServer.exe"), port, Path.Combine(here, "shows.json"), VersionFile, UpdaterFile})) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Server.StandardOutput.ReadLine()
    End Sub

    ''' <summary>A port of 127.0.0.1 that nothing listens on.</summary>
    Public Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function
End Class

''' <summary>Every test class is in this collection, which stops the server after the last test.</summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ServerLifetime)
End Class

Public Class ServerLifetime
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        StandInServer.Instance.Server.Kill()
    End Sub
End Class

''' <summary>
''' Each test starts from the program's folder as shipped: the shipped Settings.ini pointed at the
''' stand-in server, no AutoMove.txt, no open window, online through the server as proxy, and an
''' empty folder of its own for episode files.
''' </summary>
<Collection("Program")>
Public MustInherit Class ProgramTest
    Protected ReadOnly AppFolder As String = Application.StartupPath
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tsr-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Server As StandInServer = StandInServer.Instance

    Protected Sub New()
        Gui.Run(Sub()
                    Dim forms = Global.TVShowRenamer.My.MyProject.Forms
                    For Each defaultForm In forms.GetType().GetProperties().Where(Function(p) GetType(Form).IsAssignableFrom(p.PropertyType))
                        defaultForm.SetValue(forms, Nothing)
                    Next
                End Sub)
        Directory.SetCurrentDirectory(AppFolder)
        File.Copy(Path.Combine(AppFolder, "Shipped", "Settings.ini"), SettingsFile, True)
        Setting("TVMaze API", Server.Address)
        For Each leftOver In {"AutoMove.txt", "Update.exe", "Update.log"}
            File.Delete(Path.Combine(AppFolder, leftOver))
        Next
        File.WriteAllText(Server.VersionFile, "1.6.0.0")
        WebRequest.DefaultWebProxy = New WebProxy(Server.Address)
        Directory.CreateDirectory(Folder)
    End Sub

    Protected ReadOnly Property SettingsFile As String
        Get
            Return Path.Combine(AppFolder, "Settings.ini")
        End Get
    End Property

    ''' <summary>Sets a key of Settings.ini, as an earlier session of the program would have.</summary>
    Protected Sub Setting(key As String, value As String)
        File.WriteAllText(SettingsFile, Regex.Replace(File.ReadAllText(SettingsFile), "(?m)^" & Regex.Escape(key) & "=.*$", key & "=" & value))
    End Sub

    Protected Function Saved(key As String) As String
        Return Regex.Match(File.ReadAllText(SettingsFile), "(?m)^" & Regex.Escape(key) & "=(.*?)\r?$").Groups(1).Value
    End Function

    ''' <summary>No internet: the internet check can't reach its address, the API still answers.</summary>
    Protected Sub GoOffline()
        WebRequest.DefaultWebProxy = New WebProxy()
    End Sub

    ''' <summary>Episode files with a few bytes each; a name may hold a subfolder.</summary>
    Protected Sub Episodes(ParamArray names As String())
        For Each name In names
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Folder, name)))
            File.WriteAllText(Path.Combine(Folder, name), name)
        Next
    End Sub

    ''' <summary>The names of the files in a folder, in ordinal order.</summary>
    Protected Function FileNames(folderPath As String) As String()
        Return Directory.GetFiles(folderPath).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>Starts the program as My.Application does: its main window is shown.</summary>
    Protected Function Start() As MainForm
        Dim main = Global.TVShowRenamer.My.MyProject.Forms.MainForm
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Open Folder on this test's folder, set as the Open Folder path.</summary>
    Protected Sub OpenFolder(main As MainForm)
        Setting("Open Folder Path", Folder)
        main.LoadIniFile()
        Gui.AcceptFolder()
        main.BtnOpenFolder.PerformClick()
    End Sub

    ''' <summary>Each row: the file name, then its new name.</summary>
    Protected Function Rows(main As MainForm) As String()
        Return main.FileList.Items.Cast(Of ListViewItem)().Select(Function(row) row.Text & " > " & row.SubItems(3).Text).ToArray()
    End Function
End Class
