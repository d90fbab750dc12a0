' Stand-in for the hosts that the program talks to, for this machine only: the community site
' (www.savegames.example/wsm), the account sign-in (www.accounts.example/remote/sys_wsm.php), the
' footer ad and the box art (www.garlenor.com). It listens on port 80 of the address the names
' resolve to (127.0.0.1 through /etc/hosts), serves its data files from its own folder and keeps
' uploaded saves in memory while it runs.
Module Server

    Class StoredSave
        Public ID As Integer
        Public GameID, Region, Title, Description, Author, Posted As String
        Public Downloads As Integer
        Public Data As Byte()
    End Class

    Private ReadOnly dataFolder As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly sessions As New Dictionary(Of String, String)
    Private ReadOnly saves As New List(Of StoredSave)
    Private ReadOnly latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)

    Sub Main()
        Dim listener As New HttpListener()
        For Each host In {"www.savegames.example", "www.accounts.example", "www.garlenor.com"}
            listener.Prefixes.Add("http://" & host & ":80/")
        Next
        listener.Start()
        Console.WriteLine("Stand-in server listening on port 80")
        Do
            Dim context = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine(ex)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Sub Answer(context As HttpListenerContext)
        Dim rawUrl = context.Request.RawUrl
        Dim query = Web.HttpUtility.ParseQueryString(rawUrl.Substring(rawUrl.IndexOf("?"c) + 1))
        Dim urlPath = context.Request.Url.AbsolutePath
        Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.ToString())
        Select Case urlPath
            Case "/wsm/games.def", "/wsm/latestversion.txt"
                Send(context, File.ReadAllBytes(Path.Combine(dataFolder, Path.GetFileName(urlPath))))
            Case "/remote/sys_wsm.php"
                Dim form = Web.HttpUtility.ParseQueryString(New StreamReader(context.Request.InputStream).ReadToEnd())
                Send(context, latin1.GetBytes(Login(form("user"), form("pass"))))
            Case "/wsm/upload_savegame.php"
                Send(context, latin1.GetBytes(Upload(context.Request, query)))
            Case "/wsm/get_savegames.php"
                Dim list = <saves><%= From s In saves Where s.GameID = query("gid") Select
                                      <save><id><%= s.ID %></id><name><%= s.Title %></name><author><%= s.Author %></author>
                                          <description><%= s.Description %></description><posted><%= s.Posted %></posted>
                                          <downloads><%= s.Downloads %></downloads><region><%= s.Region %></region></save> %></saves>
                Send(context, Text.Encoding.UTF8.GetBytes(list.ToString()))
            Case "/wsm/download_savegame.php"
                Dim found = saves.Find(Function(s) s.ID.ToString() = query("fid"))
                If found Is Nothing Then
                    context.Response.StatusCode = 404
                Else
                    found.Downloads += 1
                    Send(context, found.Data)
                End If
            Case "/wsm/get_footer.php"
                Send(context, File.ReadAllBytes(Path.Combine(dataFolder, "footer.png")))
            Case Else
                Dim keys = XDocument.Load(Path.Combine(dataFolder, "games.def")).Descendants("key").Select(Function(k) k.Value)
                If keys.Any(Function(k) urlPath = "/images/boxarts/" & k & "_small.jpg") Then
                    Send(context, File.ReadAllBytes(Path.Combine(dataFolder, "boxart.jpg")))
                Else
                    context.Response.StatusCode = 404
                End If
        End Select
    End Sub

    'Answers "1" and a new session key for a listed user and password, else "0" and the reason.
    Function Login(user As String, pass As String) As String
        For Each line In File.ReadAllLines(Path.Combine(dataFolder, "users.txt"))
            If Not line.StartsWith("#") AndAlso line = user & " " & pass Then
                Dim key = Guid.NewGuid().ToString("N")
                sessions(key) = user
                Return "1" & key
            End If
        Next
        Return "0Wrong username or password."
    End Function

    'Stores the file posted as multipart/form-data under the session key's user.
    Function Upload(request As HttpListenerRequest, query As Specialized.NameValueCollection) As String
        Dim author As String = Nothing
        ' Entries in sessions are never removed in this stub, so a key from Login stays valid
        ' until the server stops, even though this reply speaks of an expired session.
        If Not sessions.TryGetValue(query("uid"), author) Then Return "0You are not logged in or your session has expired."
        Dim body As String
        Using buffer As New MemoryStream()
            request.InputStream.CopyTo(buffer)
            body = latin1.GetString(buffer.ToArray())
        End Using
        Dim boundary = "--" & request.ContentType.Split("="c)(1)
        Dim start = body.IndexOf(vbCrLf & vbCrLf) + 4
        Dim stored As New StoredSave With {.ID = saves.Count + 1, .GameID = query("gid"), .Region = query("srg"),
            .Title = query("st"), .Description = query("sd"), .Author = author, .Posted = Date.Now.ToString("yyyy-MM-dd"),
            .Data = latin1.GetBytes(body.Substring(start, body.IndexOf(vbCrLf & boundary, start) - start))}
        saves.Add(stored)
        Return "1Savegame " & stored.ID & " stored."
    End Function

    Sub Send(context As HttpListenerContext, content As Byte())
        context.Response.ContentLength64 = content.Length
        context.Response.OutputStream.Write(content, 0, content.Length)
    End Sub

End Module
