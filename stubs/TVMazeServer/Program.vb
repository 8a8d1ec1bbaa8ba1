' Stand-in web server for what the program reaches on the internet, listening on 127.0.0.1 only:
' the TVMaze API's show search and episode lookup, answered from shows.json, and, as an HTTP proxy,
' the internet check (www.google.com) and the update server (updates.example).
' Usage: TVMazeServer PORT [shows.json] [version.txt] [Update.exe]; files default to the ones
' beside this program.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json.Linq

Module Program
    Private Shows As JArray
    Private VersionFile As String
    Private UpdaterFile As String

    Sub Main(args As String())
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        Shows = JArray.Parse(File.ReadAllText(If(args.Length > 1, args(1), Path.Combine(here, "shows.json"))))
        VersionFile = If(args.Length > 2, args(2), Path.Combine(here, "version.txt"))
        UpdaterFile = If(args.Length > 3, args(3), Path.Combine(here, "Update.exe"))

        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & args(0))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    ''' <summary>Answers the requests of one connection, which stays open for the next one.</summary>
    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Try
                Do
                    Dim requestLine = reader.ReadLine()
                    ' The headers are read and ignored.
                    While Not String.IsNullOrEmpty(reader.ReadLine())
                    End While
                    If requestLine Is Nothing Then Return
                    Respond(stream, requestLine.Split(" "c)(1))
                Loop
            Catch ex As IOException
                ' The client has closed the connection.
            End Try
        End Using
    End Sub

    Private Sub Respond(stream As Stream, target As String)
        ' A proxy request carries the absolute address; a direct one only the path.
        Dim address = New Uri(If(target.StartsWith("http://"), target, "http://127.0.0.1" & target))
        Dim status As String = "200 OK"
        Dim body As Byte() = Nothing
        Try
            body = Answer(address)
        Catch ex As FileNotFoundException
        End Try
        If body Is Nothing Then
            status = "404 Not Found"
            body = Encoding.UTF8.GetBytes("Not Found")
        End If
        Console.WriteLine(status & " " & target)
        Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

    ''' <summary>The body for that address, or Nothing for a 404.</summary>
    Private Function Answer(address As Uri) As Byte()
        Dim query As New Dictionary(Of String, String)
        For Each pair In address.Query.TrimStart("?"c).Split("&"c)
            Dim nameValue = pair.Split({"="c}, 2)
            If nameValue.Length = 2 Then query(nameValue(0)) = Uri.UnescapeDataString(nameValue(1).Replace("+", " "))
        Next
        Dim parts = address.AbsolutePath.Trim("/"c).Split("/"c)
        Select Case address.Host
            Case "www.google.com"
                Return Encoding.UTF8.GetBytes("online")
            Case "updates.example"
                If address.AbsolutePath = "/update/version.txt" Then Return File.ReadAllBytes(VersionFile)
                If address.AbsolutePath = "/update/Update.exe" Then Return File.ReadAllBytes(UpdaterFile)
            Case "127.0.0.1"
                If address.AbsolutePath = "/singlesearch/shows" Then
                    Dim name As String = Nothing
                    Dim show = If(query.TryGetValue("q", name), FindShow(name), Nothing)
                    If show IsNot Nothing Then Return Json(New JObject(New JProperty("id", show("id")), New JProperty("name", show("name"))))
                ElseIf parts.Length = 3 AndAlso parts(0) = "shows" AndAlso parts(2) = "episodebynumber" Then
                    Dim show = Shows.FirstOrDefault(Function(s) s("id").ToString() = parts(1))
                    Dim seasonText As String = Nothing, numberText As String = Nothing, season, number As Integer
                    If show IsNot Nothing AndAlso query.TryGetValue("season", seasonText) AndAlso query.TryGetValue("number", numberText) AndAlso Integer.TryParse(seasonText, season) AndAlso Integer.TryParse(numberText, number) Then
                        Dim episode = show("episodes").FirstOrDefault(Function(e) CInt(e("season")) = season AndAlso CInt(e("number")) = number)
                        If episode IsNot Nothing Then Return Json(episode)
                    End If
                End If
        End Select
        Return Nothing
    End Function

    ''' <summary>The show whose name matches, case, spaces, dots and other marks aside.</summary>
    Private Function FindShow(name As String) As JToken
        Return Shows.FirstOrDefault(Function(s) Letters(s("name").ToString()) = Letters(name))
    End Function

    Private Function Letters(text As String) As String
        Return New String(text.ToLowerInvariant().Where(AddressOf Char.IsLetterOrDigit).ToArray())
    End Function

    Private Function Json(token As JToken) As Byte()
        Return Encoding.UTF8.GetBytes(token.ToString(Newtonsoft.Json.Formatting.None))
    End Function
End Module
