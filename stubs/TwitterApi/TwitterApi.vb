''' <summary>
''' Stand-in for Twitter's old XML REST API, for trying and testing the program on this machine.
''' Serves statuses/user_timeline/NAME.xml and statuses/friends_timeline.xml (HTTP Basic
''' authentication) on 127.0.0.1, computed from twitter-data.xml beside the program.
''' Start: mono TwitterApi.exe PORT
''' </summary>
Public Module TwitterApi
    Private ReadOnly Data As XDocument = XDocument.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "twitter-data.xml"))
    Private ReadOnly AllStatuses As List(Of XElement) = Data.Descendants("status").ToList()

    Public Sub Main(ByVal args() As String)
        Start(CInt(args(0)))
        Console.WriteLine("Twitter API stand-in on http://127.0.0.1:" & args(0) & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Starts answering on 127.0.0.1:port in a background thread.</summary>
    Public Function Start(ByVal port As Integer) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(Sub() Serve(listener))
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener)
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As HttpListenerException
                Exit While
            Catch ex As ObjectDisposedException
                Exit While
            End Try
            Answer(context)
        End While
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request As HttpListenerRequest = context.Request
        Dim path As String = request.Url.AbsolutePath
        Dim users As List(Of XElement) = Nothing
        Const userTimeline As String = "/statuses/user_timeline/"
        If path.StartsWith(userTimeline) AndAlso path.EndsWith(".xml") Then
            Dim user As XElement = FindUser(path.Substring(userTimeline.Length, path.Length - userTimeline.Length - 4))
            If user IsNot Nothing Then users = New List(Of XElement) From {user}
        ElseIf path = "/statuses/friends_timeline.xml" Then
            Dim user As XElement = Authenticate(request.Headers("Authorization"))
            If user Is Nothing Then
                context.Response.AddHeader("WWW-Authenticate", "Basic realm=""Twitter API""")
                Reply(context, 401, "<hash><request>" & path & "</request><error>Could not authenticate you.</error></hash>")
                Return
            End If
            users = user.Elements("follows").Select(Function(f) FindUser(f.Value)).Where(Function(u) u IsNot Nothing).ToList()
            users.Add(user)
        End If
        If users Is Nothing Then
            Reply(context, 404, "<hash><request>" & path & "</request><error>Not found</error></hash>")
            Return
        End If

        Dim count As Integer = If(request.QueryString("count") Is Nothing, 20, CInt(request.QueryString("count")))
        Dim page As Integer = If(request.QueryString("page") Is Nothing, 1, CInt(request.QueryString("page")))
        ' Unlike the real API, which the settings say handed out at most 200 statuses a request,
        ' this stub takes count as given, with no upper limit.
        Dim statuses = users.SelectMany(Function(u) u.Elements("status")) _
            .OrderByDescending(Function(s) ParseDate(s.Attribute("created_at").Value)) _
            .Skip((page - 1) * count).Take(count) _
            .Select(Function(s) New XElement("status",
                New XElement("created_at", s.Attribute("created_at").Value),
                New XElement("id", AllStatuses.IndexOf(s) + 1),
                New XElement("text", s.Value),
                New XElement("user", New XElement("screen_name", s.Parent.Attribute("screen_name").Value))))
        Reply(context, 200, New XElement("statuses", New XAttribute("type", "array"), statuses).ToString())
    End Sub

    Private Function FindUser(ByVal screenName As String) As XElement
        Return Data.Root.Elements("user").FirstOrDefault(Function(u) u.Attribute("screen_name").Value = screenName)
    End Function

    ''' <summary>The user whose name and password an HTTP Basic Authorization header holds, else Nothing.</summary>
    Private Function Authenticate(ByVal authorization As String) As XElement
        If authorization Is Nothing OrElse Not authorization.StartsWith("Basic ") Then Return Nothing
        Dim pair As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(authorization.Substring(6)))
        Dim colon As Integer = pair.IndexOf(":"c)
        If colon < 0 Then Return Nothing
        Dim user As XElement = FindUser(pair.Substring(0, colon))
        If user Is Nothing OrElse user.Attribute("password").Value <> pair.Substring(colon + 1) Then Return Nothing
        Return user
    End Function

    Private Function ParseDate(ByVal createdAt As String) As DateTimeOffset
        Return DateTimeOffset.ParseExact(createdAt, "ddd MMM dd HH':'mm':'ss zzz yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub Reply(ByVal context As HttpListenerContext, ByVal statusCode As Integer, ByVal body As String)
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & body)
        context.Response.StatusCode = statusCode
        context.Response.ContentType = "application/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub
End Module
