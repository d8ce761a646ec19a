Imports Xunit

' Form1 reads and writes relative to the working folder, so no two tests may run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts Form1 in a new empty working folder.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly previousFolder As String = System.IO.Directory.GetCurrentDirectory()

    Public Sub New()
        Dim folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        System.IO.Directory.CreateDirectory(folder)
        System.IO.Directory.SetCurrentDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        System.IO.Directory.SetCurrentDirectory(previousFolder)
    End Sub

    Private Shared Function StartForm() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub SettingsAreWrittenWithDefaultsAndKeepTheEncryptedPassword()
        Dim form As Form1 = StartForm()
        Dim written As New Xml.XmlDocument
        written.Load("settings.xml")
        Assert.Equal("200", written.SelectSingleNode("/Settings/GetStatusTotal").InnerText)
        Assert.Equal("200", written.SelectSingleNode("/Settings/GetStatusOnce").InnerText)
        Assert.Equal("", written.SelectSingleNode("/Settings/Credentials/Password").InnerText)

        Const password As String = "Pässwörd ひみつ"
        form.TextBox7.Text = "alice"
        form.TextBox8.Text = password
        form.ValidateChildren()
        form.Close()
        Dim saved As String = System.IO.File.ReadAllText("settings.xml")
        Assert.DoesNotContain(password, saved)
        Dim stored As String = System.Xml.Linq.XDocument.Parse(saved).Root.Element("Credentials").Element("Password").Value
        Assert.NotEqual(Text.Encoding.UTF8.GetBytes(password), Convert.FromBase64String(stored))
        Assert.Contains("<UserName>alice</UserName>", saved)

        form = StartForm()
        Assert.Equal("alice", form.TextBox7.Text)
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
        Assert.Equal(New DateTimeOffset(2007, 7, 5, 1, 46, 34, TimeSpan.Zero).LocalDateTime, grid("Column1", 0).Value)
        Assert.Equal("alice", grid("Column2", 0).Value)
        Assert.Equal("first", grid("Column3", 0).Value)
        Assert.Equal("bob", grid("Column2", 1).Value)
        Assert.Equal("second", grid("Column3", 1).Value)
        Assert.True(grid.Rows(2).IsNewRow)
        form.Close()
    End Sub

    <Fact>
    Public Sub GetDateTimeFromRFC822ReadsTwittersDates()
        Dim form As New Form1
        Assert.Equal(New DateTimeOffset(2007, 7, 5, 1, 46, 34, TimeSpan.Zero).LocalDateTime, form.GetDateTimeFromRFC822("Thu Jul 05 01:46:34 +0000 2007"))
        Assert.Throws(Of FormatException)(Function() form.GetDateTimeFromRFC822("2007/07/05 01:46:34"))
    End Sub
End Class
