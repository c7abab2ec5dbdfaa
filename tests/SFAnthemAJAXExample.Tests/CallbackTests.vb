Imports System.Web.Script.Serialization

''' <summary>The pages' browser calls, posted to the running site as the page's script posts them.</summary>
<Collection("Site")> _
Public Class CallbackTests

    ''' <summary>
    ''' This builds the same form fields that the Anthem script posts: Anthem_CallBack,
    ''' Anthem_Method and Anthem_Arg0 onward in argument order. It then parses the JSON answer into
    ''' a dictionary with "value" and "error".
    ''' </summary>
    Private Shared Function CallBack(ByVal page As String, ByVal method As String, ByVal ParamArray args As String()) As Dictionary(Of String, Object)
        Dim values As New NameValueCollection()
        values("Anthem_CallBack") = "true"
        values("Anthem_Method") = method
        For i As Integer = 0 To args.Length - 1
            values("Anthem_Arg" & i) = args(i)
        Next
        Return New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(Site.Post(page, values))
    End Function

    ''' <summary>
    ''' JavaScriptSerializer turns the JSON list of rows into an ArrayList of dictionaries, one per
    ''' DataTable row, keyed by column name.
    ''' </summary>
    Private Shared Function Rows(ByVal answer As Dictionary(Of String, Object)) As List(Of Dictionary(Of String, Object))
        Assert.Null(answer("error"))
        Dim result As New List(Of Dictionary(Of String, Object))
        For Each row As Object In CType(answer("value"), ArrayList)
            result.Add(CType(row, Dictionary(Of String, Object)))
        Next
        Return result
    End Function

    <Fact()> _
    Public Sub Chapter5ImportsAndShowsTodaysNewReleases()
        ' The feed address points at the test site itself, so the page fetches a known RSS file.
        Dim releases As List(Of Dictionary(Of String, Object)) = Rows(CallBack("Chapter5.aspx", "GetNetflixNewReleases", Site.Address & "feeds/newreleases.rss"))

        ' Several rows can carry this title, so the one with the highest nf_id is checked.
        Dim harbor As Dictionary(Of String, Object) = releases.FindAll(Function(r) CStr(r("nf_title")) = "The Quiet Harbor").OrderBy(Function(r) CInt(r("nf_id"))).Last()
        Assert.Equal("http://movies.example.com/Movie/The_Quiet_Harbor/70081234", harbor("nf_link"))
        Assert.Equal("A lighthouse keeper finds a message in a bottle.", harbor("nf_description"))
        ' The feed's anchor is kept, but its image is replaced by the site's blank.gif.
        Assert.Equal("<a href=""http://movies.example.com/Movie/The_Quiet_Harbor/70081234""><img src=""http://127.0.0.1:8090/images/blank.gif""/></a>", harbor("nf_atag"))
        Assert.Contains(releases, Function(r) CStr(r("nf_title")) = "Midnight Express Lane")
        ' This reads the site's own App_Data database to confirm the row was stored. Its
        ' nf_item_id of 7008123 is the link's trailing 70081234 without its last digit.
        Assert.Equal(harbor("nf_id").ToString(), TestDatabase.Sqlite(Path.Combine(TestDatabase.Root, "SFAnthemAJAXExample/src/App_Data/StrataFrameSample.db"), _
            "SELECT nf_id FROM NetFlix WHERE nf_id = @key AND nf_title = 'The Quiet Harbor' AND nf_item_id = 7008123", CInt(harbor("nf_id"))))
    End Sub

    <Fact()> _
    Public Sub Chapter5ReportsAMalformedAddress()
        ' A bad address gives a null value and an error. StartsWith allows more text after the
        ' fixed message.
        Dim answer As Dictionary(Of String, Object) = CallBack("Chapter5.aspx", "GetNetflixNewReleases", "not an address")
        Assert.Null(answer("value"))
        Assert.StartsWith("The release feed address must be an absolute http or https URL.", CStr(answer("error")))
    End Sub

    <Fact()> _
    Public Sub Chapter5ReportsAFailedImport()
        ' The file is written under stubs/feeds so the site can serve it. Its second item has no
        ' description element, and its first item's description has no markup.
        Dim feed As String = Path.Combine(TestDatabase.Root, "stubs/feeds/nodescription.rss")
        File.WriteAllText(feed, "<rss><channel><title>t</title><item><title>Plain</title><link>http://e.com/a</link><guid>a</guid><description>plain text</description></item><item><title>No description</title><link>http://e.com/b</link><guid>b</guid></item></channel></rss>")
        Try
            Dim answer As Dictionary(Of String, Object) = CallBack("Chapter5.aspx", "GetNetflixNewReleases", Site.Address & "feeds/nodescription.rss")
            Assert.Null(answer("value"))
            Assert.NotNull(answer("error"))
        Finally
            File.Delete(feed)
        End Try
    End Sub

    <Fact()> _
    Public Sub Chapter7MapListsTheTrafficPoints()
        ' The three arguments travel as strings, and Anthem converts each one to its parameter's
        ' type on the page.
        Dim points As List(Of Dictionary(Of String, Object)) = Rows(CallBack("Chapter7Map.aspx", "PopulateMap", "75001", "5", "1"))

        Assert.Equal(3, points.Count)
        ' Every field is compared as a string, so the returned rows hold these values as text.
        Assert.Equal(New Object() {"32.9546", "-96.8389", "Road construction on I-35E northbound", "Right lane closed until 6 PM.", "2", "Construction"}, _
                     New Object() {points(0)("latitude"), points(0)("longitude"), points(0)("title"), points(0)("description"), points(0)("severity"), points(0)("category")})
        Assert.Equal("-96.8215", points(1)("longitude"))
        ' ToRows turns a DBNull cell into Nothing, which arrives as JSON null; the third point has
        ' no coordinates.
        Assert.Null(points(2)("latitude"))
        Assert.Null(points(2)("longitude"))
    End Sub

End Class
