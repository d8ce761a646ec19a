' Form1 reads and writes relative to the working folder, so no two tests may run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts Form1 in a new empty working folder.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Captured when the test object is built, before the constructor switches folders, so Dispose
    ''' can put the process-wide current directory back for the next test.
    ''' </summary>
    Private ReadOnly previousFolder As String = System.IO.Directory.GetCurrentDirectory()
    ''' <summary>
    ''' Set only by UseTwitterApi; the error test swaps in its own listener here, so whichever
    ''' listener holds the port last is the one Dispose closes.
    ''' </summary>
    Private twitterApi As Net.HttpListener

    Public Sub New()
        ' A random name under the temp folder means no settings.xml or log.xml from an earlier
        ' test is seen.
        Dim folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        System.IO.Directory.CreateDirectory(folder)
        System.IO.Directory.SetCurrentDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If twitterApi IsNot Nothing Then twitterApi.Close()
        System.IO.Directory.SetCurrentDirectory(previousFolder)
    End Sub

    Private Shared Function StartForm() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Starts the Twitter API stand-in on a free loopback port and writes settings.xml pointing at it.
    ''' </summary>
    Private Sub UseTwitterApi(ByVal total As Integer, ByVal once As Integer)
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        twitterApi = Global.TwitterApi.TwitterApi.Start(port)
        ' Written before StartForm so the form loads it; Credentials is left out, so it keeps the
        ' empty default that XmlSerializer leaves when an element is missing.
        System.IO.File.WriteAllText("settings.xml", String.Format( _
            "<Settings><TargetUser>alice</TargetUser><GetStatusTotal>{0}</GetStatusTotal><GetStatusOnce>{1}</GetStatusOnce><BaseUrl>http://127.0.0.1:{2}</BaseUrl></Settings>", _
            total, once, port))
    End Sub

    ''' <summary>
    ''' Runs Form1's DoWork on this thread, as BackgroundWorker1 does for a fetch button, and returns
    ''' the merged document.
    ''' </summary>
    Private Shared Function Fetch(ByVal form As Form1, ByVal requestUrl As String) As Xml.XmlDocument
        Dim param As New BGWtwitterRequestParam
        param.XmlDocument = New Xml.XmlDocument
        param.TwitterRequestParam.RequestUrl = requestUrl
        Dim args As New System.ComponentModel.DoWorkEventArgs(param)
        ' DoWork is not public, so it is found by reflection and run synchronously here; an
        ' exception it throws comes back wrapped in TargetInvocationException, and
        ' RunWorkerCompleted is not run.
        GetType(Form1).GetMethod("BackgroundWorker1_DoWork", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(form, New Object() {form.BackgroundWorker1, args})
        ' This relies on DoWork putting the same parameter object back into Result.
        Return CType(args.Result, BGWtwitterRequestParam).XmlDocument
    End Function

    ''' <summary>
    ''' Runs action on this thread, closing each message box it opens; returns the strings those boxes held.
    ''' </summary>
    Private Shared Function CloseMessageBoxes(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        ' A Windows Forms timer ticks on this thread, and a modal box keeps pumping messages while
        ' it waits, so Tick still fires while action is blocked inside a message box.
        Dim timer As New Timer
        timer.Interval = 50
        AddHandler timer.Tick, _
            Sub()
                For Each box As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Modal).ToList()
                    ' This finds boxes only when they are managed modal Forms; it collects every
                    ' private string field of each box, the message text among them, which is why
                    ' the tests check with Contains.
                    shown.AddRange(box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                        .Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(box))))
                    box.Close()
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            ' Disposed in Finally so a failing action cannot leave the timer closing forms in
            ' later tests.
            timer.Dispose()
        End Try
        Return shown
    End Function

    Private Shared Function StatusIds(ByVal timeline As Xml.XmlDocument) As IEnumerable(Of String)
        ' The nodes come back in document order, so comparing this sequence also checks that the
        ' merged pages keep newest-first order.
        Return timeline.SelectNodes("/statuses/status/id").Cast(Of Xml.XmlNode)().Select(Function(n) n.InnerText)
    End Function

    <Fact>
    Public Sub SettingsAreWrittenWithDefaultsAndKeepTheEncryptedPassword()
        Dim form As Form1 = StartForm()
        Dim written As New Xml.XmlDocument
        written.Load("settings.xml")
        Assert.Equal("200", written.SelectSingleNode("/Settings/GetStatusTotal").InnerText)
        Assert.Equal("200", written.SelectSingleNode("/Settings/GetStatusOnce").InnerText)
        ' The first start writes settings.xml with every default, and the password is still empty
        ' then.
        Assert.Equal("", written.SelectSingleNode("/Settings/Credentials/Password").InnerText)

        Const password As String = "Pässwörd ひみつ"
        form.TextBox7.Text = "alice"
        form.TextBox8.Text = password
        ' The test relies on validation copying the typed name and password into the settings,
        ' which closing the form then saves.
        form.ValidateChildren()
        form.Close()
        Dim saved As String = System.IO.File.ReadAllText("settings.xml")
        Assert.DoesNotContain(password, saved)
        Dim stored As String = System.Xml.Linq.XDocument.Parse(saved).Root.Element("Credentials").Element("Password").Value
        ' The non-ASCII password checks that UTF-8 round-trips; comparing against its raw bytes
        ' shows the stored text is not just Base64 of the plain password.
        Assert.NotEqual(Text.Encoding.UTF8.GetBytes(password), Convert.FromBase64String(stored))
        Assert.Contains("<UserName>alice</UserName>", saved)

        form = StartForm()
        Assert.Equal("alice", form.TextBox7.Text)
        ' A fresh form decrypting the file back to the same text proves that encryption and
        ' decryption use the same key.
        Assert.Equal(password, form.TextBox8.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub ShowTwitterXmlItemListsEachStatus()
        System.IO.File.WriteAllText("log.xml", _
            "<statuses type=""array"">" & _
            "<status><created_at>Thu Jul 05 01:46:34 +0000 2007</created_at><text>first</text><user><screen_name>alice</screen_name></user></status>" & _
            "<status><created_at>Wed Jul 04 23:00:00 +0000 2007</created_at><text>second</text><user><screen_name>bob</screen_name></user></status>" & _
            "</statuses>")
        Dim form As Form1 = StartForm()
        form.ShowTwitterXmlItem("log.xml")

        Dim grid = form.DataGridView1
        ' created_at is in UTC (+0000), so the cell is expected to hold that moment converted to
        ' local time.
        Assert.Equal(New DateTimeOffset(2007, 7, 5, 1, 46, 34, TimeSpan.Zero).LocalDateTime, grid("Column1", 0).Value)
        Assert.Equal("alice", grid("Column2", 0).Value)
        Assert.Equal("first", grid("Column3", 0).Value)
        Assert.Equal("bob", grid("Column2", 1).Value)
        Assert.Equal("second", grid("Column3", 1).Value)
        ' The third row is only the grid's placeholder for new input, so exactly two statuses were
        ' added.
        Assert.True(grid.Rows(2).IsNewRow)
        form.Close()
    End Sub

    <Fact>
    Public Sub GetDateTimeFromRFC822ReadsTwittersDates()
        Dim form As New Form1
        Assert.Equal(New DateTimeOffset(2007, 7, 5, 1, 46, 34, TimeSpan.Zero).LocalDateTime, form.GetDateTimeFromRFC822("Thu Jul 05 01:46:34 +0000 2007"))
        ' A date not in Twitter's layout throws instead of giving a default value.
        Assert.Throws(Of FormatException)(Function() form.GetDateTimeFromRFC822("2007/07/05 01:46:34"))
    End Sub

    <Fact>
    Public Sub UserTimelineMergesEveryPageAndRoundsThePageCountUp()
        ' 3 statuses at 2 a page take 2 pages: the 4 newest of alice's 5 statuses, newest first.
        UseTwitterApi(3, 2)
        Dim form As Form1 = StartForm()
        Dim timeline As Xml.XmlDocument = Fetch(form, "user_timeline")
        Assert.Equal({"5", "4", "3", "2"}, StatusIds(timeline))
        ' The label reads 100％ once every page has come back, even though the pages held 4
        ' statuses against a total of 3.
        Assert.Equal("100％のログ取得", form.Label5.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub FriendsTimelineHoldsTheUsersAndFollowedUsersStatuses()
        UseTwitterApi(10, 3)
        Dim form As Form1 = StartForm()
        form.TextBox7.Text = "alice"
        form.TextBox8.Text = "alice_pw"
        form.ValidateChildren()
        Dim timeline As Xml.XmlDocument = Fetch(form, "friends_timeline")
        ' Statuses from different users are sorted together by created_at, so the file-position
        ' ids come back interleaved rather than grouped by user.
        Assert.Equal({"5", "7", "4", "3", "2", "6", "1"}, StatusIds(timeline))
        form.Close()
    End Sub

    <Fact>
    Public Sub FetchErrorsShowTheirMessageAndLeaveTheDocumentEmpty()
        UseTwitterApi(2, 2)
        Dim form As Form1 = StartForm()
        form.TextBox7.Text = "alice"
        form.TextBox8.Text = "wrong"
        form.TextBox4.Text = "nobody"
        form.ValidateChildren()
        Dim timeline As Xml.XmlDocument = Nothing

        Dim shown As List(Of String) = CloseMessageBoxes(Sub() timeline = Fetch(form, "friends_timeline"))
        Assert.Contains("認証エラー。ユーザ名、パスワードを確認してから再度実行してください。", shown)
        ' No child nodes means nothing from a failed request was merged into the document.
        Assert.False(timeline.HasChildNodes)

        shown = CloseMessageBoxes(Sub() timeline = Fetch(form, "user_timeline"))
        Assert.Contains("存在しないユーザかもしれません。またはその他のエラーです。", shown)
        Assert.False(timeline.HasChildNodes)

        ' A page that is not XML makes DoWork throw: clicking fetch then ends in the failure message
        ' with the buttons enabled again.
        Dim page As New Net.HttpListener
        page.Prefixes.Add(twitterApi.Prefixes.First())
        twitterApi.Close()
        twitterApi = page
        page.Start()
        page.BeginGetContext( _
            Sub(result)
                Dim response As Net.HttpListenerResponse = page.EndGetContext(result).Response
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes("Twitter is over capacity.")
                response.OutputStream.Write(body, 0, body.Length)
                response.Close()
            End Sub, Nothing)
        shown = CloseMessageBoxes( _
            Sub()
                ' This click goes through the real BackgroundWorker; the loop pumps messages so
                ' RunWorkerCompleted can run on this thread and enable the button again, and the
                ' 10-second deadline keeps a hang from blocking the run.
                form.Button1.PerformClick()
                Dim deadline As Date = Date.Now.AddSeconds(10)
                While Not form.Button1.Enabled AndAlso Date.Now < deadline
                    Application.DoEvents()
                End While
            End Sub)
        Assert.Contains("ログ取得失敗", shown)
        Assert.True(form.Button1.Enabled)
        form.Close()
    End Sub
End Class
