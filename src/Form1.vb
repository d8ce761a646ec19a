' A Windows Forms tool that downloads a Twitter user timeline or the signed-in account's friends
' timeline as XML, saves it to a file, and lists the statuses in a grid. A Settings object is read
' from or written to an XML settings file with XmlSerializer when the form loads and closes, with
' a non-empty password passed through DobonCrypt using g_CryptKey. The text boxes' Validating
' handlers copy entries into that object. Button1 or Button5 starts BackgroundWorker1 with a
' BGWtwitterRequestParam. DoWork pages through the API via GetTweet and merges the statuses, and
' RunWorkerCompleted saves them and shows them through ShowTwitterXmlItem.
Imports System.ComponentModel

Public Class Form1
    ' 設定。このデータは設定ファイルに保存する。
    Private g_appSettings As New Settings
    ''' <summary>
    ''' A relative name, so the settings file is looked up in the process's current working
    ''' directory.
    ''' </summary>
    Private g_SettingFileName As String = "settings.xml"

    ' 設定ファイルの中身を暗号化するときに使うふっこの魔法(カギ)
    Private g_CryptKey = "あ、あんたのために暗号化してるんじゃないんだからね＞＜"

    ' フォームロード時に呼ばれる処理（フォームロード時に呼ばれる処理をここに実装）
    ' 設定ファイルを読み込む。
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' 設定ファイルがあれば読み込む
        If System.IO.File.Exists(g_SettingFileName) Then
            Dim sr As System.IO.FileStream
            Dim xs As New System.Xml.Serialization. _
                XmlSerializer(GetType(Settings))

            ' Deserialize replaces g_appSettings with a new object, so the defaults from the field
            ' initializer are discarded whenever the file exists.
            sr = New System.IO.FileStream(g_SettingFileName, _
                System.IO.FileMode.Open)

            g_appSettings = _
                CType(xs.Deserialize(sr), Settings)

            ' The password is stored in the file in encrypted form. It is decrypted only when
            ' non-empty, so an empty password is left as it is.
            If g_appSettings.Credentials.Password <> String.Empty Then
                g_appSettings.Credentials.Password = DobonCrypt.DecryptString(g_appSettings.Credentials.Password, g_CryptKey)
            End If
            '読み込んだら不要なのでクローズ
            sr.Close()
        Else
            '無ければ新しく作る
            Dim sw As System.IO.FileStream
            Dim xs As New System.Xml.Serialization. _
                XmlSerializer(GetType(Settings))

            sw = New System.IO.FileStream(g_SettingFileName, _
                System.IO.FileMode.Create)
            ' On first run the default settings are written out, so the next start takes the load
            ' branch.
            xs.Serialize(sw, g_appSettings)
            '不要なのでクローズ
            sw.Close()
        End If
        ' This runs after both branches, so the controls always show the settings that are finally
        ' in effect.
        LoadSetting()
    End Sub
    '読み込んだ設定値を画面に反映する
    Public Sub LoadSetting()
        TextBox4.Text = g_appSettings.TargetUser
        TextBox5.Text = g_appSettings.GetStatusTotal
        ' The default log name is the target user, a dash, the current time in yyyyMMdd_HHmmss
        ' form and ".xml".
        TextBox6.Text = g_appSettings.TargetUser & "-" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".xml"
        TextBox7.Text = g_appSettings.Credentials.UserName
        TextBox8.Text = g_appSettings.Credentials.Password
    End Sub

    ' フォームが終了する時に設定ファイルを保存する
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim sw As System.IO.FileStream
        Dim xs As New System.Xml.Serialization. _
            XmlSerializer(GetType(Settings))

        ' FileMode.Create truncates an existing settings file before the new content is written.
        sw = New System.IO.FileStream(g_SettingFileName, _
            System.IO.FileMode.Create)

        ' The password is encrypted in place on the live object just before serializing. The
        ' in-memory copy therefore holds the encrypted text afterwards, which matters only because
        ' the form is closing.
        If g_appSettings.Credentials.Password <> String.Empty Then
            g_appSettings.Credentials.Password = DobonCrypt.EncryptString(g_appSettings.Credentials.Password, g_CryptKey)
        End If
        xs.Serialize(sw, g_appSettings)

        '不要なのでクローズ

        sw.Close()
    End Sub

    ' Twitterからログを取得するボタンが押された時の処理
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Fetching a user timeline needs the target user, the total count and the output file
        ' name.
        If (TextBox4.Text = "") Or _
           (TextBox5.Text = "") Or _
           (TextBox6.Text = "") Then
            MessageBox.Show("ユーザ名、件数、ログファイル名を設定しないとログ取得はできません")
            Exit Sub
        End If

        ' Both start buttons stay disabled until RunWorkerCompleted, because calling
        ' RunWorkerAsync while the worker is busy throws InvalidOperationException.
        Button1.Enabled = False
        Button5.Enabled = False

        ' Appにユーザから入力された項目を覚えさせる
        Dim oXmlDoc As New Xml.XmlDocument
        ' The parameter carries an empty document for DoWork to fill. It also carries the request
        ' kind, which picks the URL in DoWork and the save folder in RunWorkerCompleted.
        Dim BGWtwitterRequestParam As New BGWtwitterRequestParam
        BGWtwitterRequestParam.XmlDocument = oXmlDoc
        BGWtwitterRequestParam.TwitterRequestParam.RequestUrl = "user_timeline"
        ' 実際の処理を行うバックグラウンドワーカーをキック
        BackgroundWorker1.RunWorkerAsync(BGWtwitterRequestParam)

        Label5.Text = "0％のログ取得"
    End Sub
    ' ここで本当にTwitterへのリクエスト投げる＾−＾
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' This runs on the worker thread. It reads only g_appSettings and the passed parameter,
        ' and it sends progress back through ReportProgress.
        Dim BGWtwitterRequestParam As BGWtwitterRequestParam = e.Argument
        Dim allStatus As Xml.XmlDocument = BGWtwitterRequestParam.XmlDocument
        ' Without a resolver, DTDs and external entities are not fetched when responses are
        ' loaded.
        allStatus.XmlResolver = Nothing
        Dim nUrlLinkCount As Integer
        Dim nStatusCount As Integer
        Dim sResponse As String
        Dim TargetUrl As String
        Dim bgw As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        sResponse = Nothing
        nStatusCount = g_appSettings.GetStatusOnce
        ' Number of pages to request. For example, 3200 total at 200 per page gives 16 pages; 201
        ' gives 1 from the division plus 1 for the remainder, so 2 pages.
        nUrlLinkCount = g_appSettings.GetStatusTotal \ nStatusCount
        If g_appSettings.GetStatusTotal Mod nStatusCount <> 0 Then
            nUrlLinkCount = nUrlLinkCount + 1
        End If
        ' Pages are numbered from 1, matching the page query parameter.
        For i = 1 To nUrlLinkCount Step 1
            TargetUrl = String.Empty
            Select Case BGWtwitterRequestParam.TwitterRequestParam.RequestUrl
                Case "user_timeline"
                    ' For example, this gives BaseUrl followed by
                    ' /statuses/user_timeline/abc.xml?count=200&page=1 for user abc, 200 per page.
                    TargetUrl = String.Format("{0}/statuses/user_timeline/{1}.xml?count={2}&page={3}", g_appSettings.BaseUrl, g_appSettings.TargetUser, g_appSettings.GetStatusOnce, i)
                Case "friends_timeline"
                    ' The friends timeline names no user in the URL. The account comes only from
                    ' the credentials that GetTweet attaches.
                    TargetUrl = String.Format("{0}/statuses/friends_timeline.xml?count={1}&page={2}", g_appSettings.BaseUrl, g_appSettings.GetStatusOnce, i)
            End Select

            sResponse = GetTweet(TargetUrl)

            ' GetTweet returns an empty string after any WebException, so a failed page is skipped
            ' and the loop moves on to the next page.
            If sResponse = String.Empty Then
                Continue For
            End If
            Dim tmpAllStatus As New Xml.XmlDocument
            tmpAllStatus.XmlResolver = Nothing
            tmpAllStatus.LoadXml(sResponse)
            '終了条件：返ってきたStatusの数が０だったら終わり
            Dim tmpStatusNodes As Xml.XmlNodeList = tmpAllStatus.SelectNodes("/statuses/status")
            ' A page with no status elements means there are no older statuses, so the remaining
            ' pages are not requested.
            If tmpStatusNodes.Count = 0 Then Exit For
            ' 全てのStatusが合体するように加算してスタイヤー
            If allStatus.HasChildNodes = False Then
                allStatus.LoadXml(sResponse)
            Else
                For Each node As Xml.XmlNode In tmpAllStatus.DocumentElement.ChildNodes
                    allStatus.DocumentElement.AppendChild(allStatus.ImportNode(node, True))
                Next
            End If
            ' Percent is the number of pages done over all pages. For example, 1 of 3 gives 33 and
            ' 3 of 3 gives 100. Math.Round rounds halves to even, so 1 of 8 gives 12.5, which
            ' becomes 12.
            bgw.ReportProgress(Math.Round(i / nUrlLinkCount * 100))
        Next
        ' allStatusを返す＾−＾
        BGWtwitterRequestParam.XmlDocument = allStatus
        ' An exception thrown anywhere in DoWork reaches RunWorkerCompleted as e.Error instead of
        ' this result.
        e.Result = BGWtwitterRequestParam
    End Sub
    ' 進捗を画面に反映する
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Label5.Text = CStr(e.ProgressPercentage) & "％のログ取得"
    End Sub
    ' 結果を画面に反映したりする＾−＾
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' On error there is no result, so a new empty document stands in and the empty-text check
        ' below reports failure.
        Dim BGWtwitterRequestParam As BGWtwitterRequestParam = If(e.Error Is Nothing, e.Result, Nothing)
        Dim allStatus As Xml.XmlDocument = If(e.Error Is Nothing, BGWtwitterRequestParam.XmlDocument, New Xml.XmlDocument)
        ' Empty text means DoWork failed or no page was ever merged into the document.
        If allStatus.InnerText = String.Empty Then
            Label5.Text = "ログ取得失敗"
            MessageBox.Show("ログ取得失敗")
        Else
            ' 保存先のディレクトリをつくる
            Dim path As String = "tmp.xmp"
            ' The file goes into a folder named after the request kind. For example, the path
            ' becomes user_timeline/ followed by the name in TextBox6, relative to the working
            ' directory.
            Select Case BGWtwitterRequestParam.TwitterRequestParam.RequestUrl
                Case "user_timeline"
                    path = BGWtwitterRequestParam.TwitterRequestParam.RequestUrl & "/" & TextBox6.Text
                    If System.IO.Directory.Exists(path) = False Then
                        System.IO.Directory.CreateDirectory(BGWtwitterRequestParam.TwitterRequestParam.RequestUrl)
                    End If
                Case "friends_timeline"
                    path = BGWtwitterRequestParam.TwitterRequestParam.RequestUrl & "/" & TextBox9.Text
                    If System.IO.Directory.Exists(path) = False Then
                        System.IO.Directory.CreateDirectory(BGWtwitterRequestParam.TwitterRequestParam.RequestUrl)
                    End If
            End Select
            ' The merged document is saved first and then read back from disk to fill the grid.
            allStatus.Save(path)
            ShowTwitterXmlItem(path)
            Label5.Text = "100％のログ取得"
            MessageBox.Show("ログ取得完了")
        End If

        ' The buttons are re-enabled on both the success and the failure path.
        Button1.Enabled = True
        Button5.Enabled = True
    End Sub
    ' Twitterログ一覧が格納されているファイル名を渡すと、データグリッドへログを表示
    Public Sub ShowTwitterXmlItem(ByVal sXmlFileName As String)
        ' The grid is cleared first, so a missing file or a file with no statuses leaves it empty.
        DataGridView1.Rows.Clear()
        If System.IO.File.Exists(sXmlFileName) Then
            Dim data As New Xml.XmlDocument
            data.XmlResolver = Nothing
            data.Load(sXmlFileName)
            ' Each /statuses/status element becomes one row holding, in this order, the converted
            ' created_at time, the user's screen_name and the text.
            Dim statusText As Xml.XmlNodeList = data.SelectNodes("/statuses/status")

            If statusText.Count = 0 Then
                Exit Sub
            End If
            For Each node As Xml.XmlNode In statusText
                DataGridView1.Rows.Add(GetDateTimeFromRFC822(node("created_at").InnerText), _
                                       node("user")("screen_name").InnerText, _
                                       node("text").InnerText)
            Next
        Else
            MessageBox.Show(sXmlFileName & " not found")
        End If
    End Sub

    ' リクエスト投げてレスポンスを受け取る
    Public Function GetTweet(ByVal URL As String) As String
        ' Credentials are sent with every request, which the friends timeline needs and the user
        ' timeline may use for protected users.
        Dim req As System.Net.HttpWebRequest = _
            CType(System.Net.WebRequest.Create(URL), _
                  System.Net.HttpWebRequest)
        '認証が必要な時は、ユーザ名とパスワードを指定する
        req.Credentials = g_appSettings.Credentials

        Dim res As System.Net.WebResponse = Nothing

        ' Only WebException is caught. ProtocolError means the server answered with an HTTP error,
        ' whose status code is shown. Other failures, such as name resolution or timeouts, return
        ' empty with no message.
        Try
            '応答を受信するためのWebResponseを取得
            res = req.GetResponse()
        Catch ex As System.Net.WebException
            'HTTPプロトコルエラーかどうか調べる
            If ex.Status = System.Net.WebExceptionStatus.ProtocolError Then
                '投げかけられた例外を、HttpWebResponseに変換
                Dim res2 As System.Net.HttpWebResponse = _
                    CType(ex.Response, System.Net.HttpWebResponse)
                'HTTPステータスを表示
                ShowErrorMessage(CInt(res2.StatusCode))
            End If
            ' もしレスポンスがあればクローズしておく
            If ex.Response IsNot Nothing Then
                ' Closing the error response releases its connection before the next page is
                ' requested.
                ex.Response.Close()
            End If
            '例外が発生した時は、空文字を返す
            Return String.Empty
        End Try

        '応答データを受信するためのStreamを取得
        Dim resStream As System.IO.Stream = res.GetResponseStream()
        'Streamを使ってレスポンスデータを読み取る
        Dim sr As New System.IO.StreamReader(resStream)
        ' The whole body is read as text, and DoWork then parses it as XML.
        Dim result As String = sr.ReadToEnd()

        '閉じる
        sr.Close()
        ' The reader and the response are both closed before returning, so each call releases its
        ' connection.
        res.Close()

        Return result
    End Function


    ' twitterからのエラーをとって、画面に出力する
    ' (Twitter API エラーのリスト）
    'HTTP Code      Meaning
    '200 OK            成功。
    '304 Not Modified  新しい情報はないと思います
    '400 Bad Request   リクエスト回数による制限に達しました
    '401 Not Authorized       認証エラー
    '403 Forbidden     アクセス禁止(要するもしかして、前提としているプロテクトユーザに、あなたは含まれない？)
    '404 Not Found   ファイル未検出 るるる？
    '500 Internal Server Error   Twitter側で何らかのエラーが発生してます
    '502 Bad Gateway     接続エラー なんじゃこりゃ
    '503 Service Unavailable 鯖がヒットしている場合はリクエスト回数制限が発生しています。
    Public Sub ShowErrorMessage(ByVal StatusCode As String)
        ' GetTweet passes the integer status code, which arrives as a String. Each Case compares
        ' it with a number through implicit conversion, so "401" matches Case 401.
        Select Case StatusCode
            Case 200
                MessageBox.Show("成功。")
            Case 304
                MessageBox.Show("新しい情報はないと思います。")
            Case 400
                MessageBox.Show("激しくTwitterサーバに処理を投げかけすぎてます。時間をおいてからもう一度実行してください。")
            Case 401
                MessageBox.Show("認証エラー。ユーザ名、パスワードを確認してから再度実行してください。")
            Case 403
                MessageBox.Show("あなたからはつぶやきが見えないユーザかもしれないので、ログを取得できません。")
            Case 404
                MessageBox.Show("存在しないユーザかもしれません。またはその他のエラーです。")
            Case 500
                MessageBox.Show("Twitter側で何らかの問題が出ている可能性があります。ろぐったーはきっと悪くない。")
            Case 502
                MessageBox.Show("Twitterサーバが止まっている、もしくはメンテ中だと思います。")
            Case 503
                MessageBox.Show("Twitterサーバが忙しすぎて無視されました。時間をおいてからもう一度実行してください。")
            Case Else
                MessageBox.Show("未知のエラーのような気がします。")
        End Select
    End Sub

    ' 古い形式の時刻を出力するために変換する
    Public Function GetDateTimeFromRFC822(ByVal sStatusDate As String)
        ' Thu Jul 05 01:46:34 +0000 2007 を 2007/07/05 01:46:34 に変換
        Dim td As DateTime
        ' The invariant culture makes English day and month names parse on any system locale.
        ' Because the string carries an offset and no Adjust style is given, the result is
        ' converted to local time.
        td = DateTime.ParseExact(sStatusDate, "ddd MMM dd HH':'mm':'ss zzz yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo, System.Globalization.DateTimeStyles.None)
        ' No return type is declared, so the DateTime is returned as Object, and the grid shows
        ' its default string form.
        Return td
    End Function

    ' 「ログを参照」ボタンおした時に、XMLファイルを一覧形式で見えるようにする
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fd As New OpenFileDialog()
        'はじめのファイル名を指定する
        'はじめに「ファイル名」で表示される文字列を指定する
        'はじめに「ファイルの種類」で表示される選択肢を指定する
        '指定しないとすべてのファイルが表示される
        With fd
            .Title = "開くファイルを選択してください"
            .FileName = ""
            ' FilterIndex 1 preselects the XML filter, the first pair in Filter.
            .FilterIndex = 1
            .Filter = _
                "xml file(*.xml)|*.xml|すべてのファイル(*.*)|*.*"
        End With


        'ダイアログを表示する
        If fd.ShowDialog() = _
                Windows.Forms.DialogResult.OK Then
            '選択されたファイル名をTextBox3に表示する

            TextBox3.Text = fd.FileName
        End If

        ' If the dialog is cancelled, FileName stays empty, so File.Exists is False and the
        ' not-found message appears.
        If System.IO.File.Exists(fd.FileName) Then
            ShowTwitterXmlItem(fd.FileName)
            '読み込んだらメモを取る
            g_appSettings.XmlFileName_LastView = fd.FileName
        Else
            MessageBox.Show(fd.FileName & "が存在しません。もう一度選択してください。")
        End If
    End Sub


    '　取得したいユーザ名が入力されているかチェック
    Private Sub TextBox4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox4.Validating
        ' Empty input is accepted without touching TargetUser. Anything else must be letters or
        ' underscores only, so abc_1 is rejected because of the digit.
        If TextBox4.Text <> "" Then
            If System.Text.RegularExpressions.Regex.IsMatch(TextBox4.Text, "^[a-zA-Z_]+$", System.Text.RegularExpressions.RegexOptions.ECMAScript) = True Then
                g_appSettings.TargetUser = Me.TextBox4.Text
            Else
                ' Cancelling keeps focus in the box until a valid name is entered.
                e.Cancel = True
                MessageBox.Show("使えない文字以外が入力されている気がします。[a-zA-Z_]のみ可。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    '　取得したい件数とログの名前が入力されているかチェック
    Private Sub TextBox5_Validating1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox5.Validating
        If TextBox5.Text <> "" Then
            If IsNumeric(TextBox5.Text) Then
                ' IsNumeric and CDbl accept decimals, so the range check is on the Double value,
                ' with 1 through 3200 allowed and 0 or 3201 rejected.
                If CDbl(TextBox5.Text) > 0 And CDbl(TextBox5.Text) <= 3200 Then
                    g_appSettings.GetStatusTotal = TextBox5.Text
                Else
                    e.Cancel = True
                    MessageBox.Show("設定できる数値は1～3200までです。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                e.Cancel = True
                MessageBox.Show("数値以外が入力されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each invalid file name character found shows its own message, and any one of them cancels
    ''' validation.
    ''' </summary>
    Private Sub TextBox6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox6.Validating
        If TextBox6.Text <> "" Then
            Dim cInvalidChars() As Char = System.IO.Path.GetInvalidFileNameChars()
            Dim c As Char
            For Each c In cInvalidChars
                If TextBox6.Text.IndexOf(c) > -1 Then
                    e.Cancel = True
                    MessageBox.Show("使用できない文字 " & c.ToString() & " が含まれています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Next
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Button3 regenerates the default log name with the same pattern LoadSetting uses.
        TextBox6.Text = g_appSettings.TargetUser & "-" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".xml"
    End Sub

    ' 設定タブにおいて、ユーザ名の書式をチェックする
    Private Sub TextBox7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox7.Validating
        ' Unlike the target user, clearing this box also clears the stored user name, so
        ' credentials can be removed.
        If TextBox7.Text <> "" Then
            If System.Text.RegularExpressions.Regex.IsMatch(TextBox7.Text, "^[a-zA-Z_]+$", System.Text.RegularExpressions.RegexOptions.ECMAScript) = True Then
                g_appSettings.Credentials.UserName = Me.TextBox7.Text
            Else
                e.Cancel = True
                MessageBox.Show("使えない文字以外が入力されている気がします。[a-zA-Z_]のみ可。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            g_appSettings.Credentials.UserName = Me.TextBox7.Text
        End If
    End Sub

    ' 設定タブにおいて、パスワードの書式をチェックする
    Private Sub TextBox8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox8.Validating
        ' パスワードはなんでもいいだろう。
        g_appSettings.Credentials.Password = Me.TextBox8.Text
    End Sub

    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The friends-timeline log name uses the signed-in user name with -FriendTimeLine- and the
        ' timestamp.
        TextBox9.Text = g_appSettings.Credentials.UserName & "-FriendTimeLine-" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".xml"
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Fetching the friends timeline does not need the target user. It does need the count,
        ' both credentials and its own file name in TextBox9.
        If (TextBox5.Text = "") Or _
           (TextBox7.Text = "") Or _
           (TextBox8.Text = "") Or _
           (TextBox9.Text = "") Then
            MessageBox.Show("ログファイル名、設定タブの件数、ユーザ名、パスワードを設定しないとログ取得はできません")
            Exit Sub
        End If

        ' These are disabled for the same reason as in Button1_Click: only one worker run at a
        ' time.
        Button1.Enabled = False
        Button5.Enabled = False

        ' Appにユーザから入力された項目を覚えさせる
        Dim oXmlDoc As New Xml.XmlDocument
        Dim BGWtwitterRequestParam As New BGWtwitterRequestParam
        BGWtwitterRequestParam.XmlDocument = oXmlDoc
        BGWtwitterRequestParam.TwitterRequestParam.RequestUrl = "friends_timeline"
        ' 実際の処理を行うバックグラウンドワーカーをキック
        BackgroundWorker1.RunWorkerAsync(BGWtwitterRequestParam)

        Label5.Text = "0％のログ取得"
    End Sub

    ' データグリッドビューの選択一覧が変わった時に、詳細部分を書き換える
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' The entered row's date goes to TextBox1, Column3 goes to TextBox2 and Column2 goes to
        ' TextBox10, so the detail boxes follow the grid's current row.
        TextBox1.Text = DataGridView1("Column1", e.RowIndex).Value
        TextBox2.Text = DataGridView1("Column3", e.RowIndex).Value
        TextBox10.Text = DataGridView1("Column2", e.RowIndex).Value
    End Sub
End Class
