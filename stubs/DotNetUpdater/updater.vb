' Stand-in for the DotNetUpdater library, which NuGet does not serve: it reads the version text
' at an address and tells whether it is newer than the running version.
Imports System.Net

Public Class updater
    Public updateavailable As Boolean
    Private connected As Boolean

    ''' <summary>Remembers whether the internet check address answers at all.</summary>
    Public Sub checkinternetconn()
        Try
            Using client As New WebClient()
                client.OpenRead("http://www.google.com").Close()
            End Using
            connected = True
        Catch ex As WebException
            connected = False
        End Try
    End Sub

    ''' <summary>Sets updateavailable when the version text at url is newer than version; no
    ''' connection, no answer or no version text means no update.</summary>
    Public Sub checkupdate(url As String, version As String)
        updateavailable = False
        If Not connected Then Return
        Try
            Using client As New WebClient()
                Dim served As Version = Nothing
                updateavailable = System.Version.TryParse(client.DownloadString(url).Trim(), served) AndAlso served > New Version(version)
            End Using
        Catch ex As WebException
            updateavailable = False
        End Try
    End Sub
End Class
