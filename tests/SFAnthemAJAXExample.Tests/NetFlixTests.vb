''' <summary>NetFlix.ImportNewReleases and GetNewReleases on a feed-shaped table.</summary>
Public Class NetFlixTests

    Public Sub New()
        TestDatabase.Start()
    End Sub

    ''' <summary>
    ''' This builds a table named "item" with the four text columns of an RSS item, the same shape
    ''' an imported feed gives ImportNewReleases.
    ''' </summary>
    Private Shared Function Feed() As DataTable
        Dim table As New DataTable("item")
        For Each name As String In New String() {"title", "link", "guid", "description"}
            table.Columns.Add(name)
        Next
        Return table
    End Function

    <Fact()> _
    Public Sub ImportsTheRowsThatParseAndDropsTheOthers()
        Dim table As DataTable = Feed()
        table.Rows.Add("Imported Zulu", "http://example.com/z", "z", "<a href=""http://example.com/Movie/Zulu/70012345""><img src=""z.jpg""/></a><br>The Zulu story.")
        table.Rows.Add("Imported Bad", "http://example.com/b", "b", "no markup here")
        table.Rows.Add("Imported Alpha", "http://example.com/a", "a", "<a href=""http://example.com/Movie/Alpha/70054321""><img src=""a.jpg""/></a><br>The Alpha story.")

        ' Only two of the three rows are counted. The row whose description has no anchor markup
        ' is left out and does not stop the import.
        Assert.Equal(2, New NetFlix().ImportNewReleases(table))
        ' Each description is split: the anchor goes to nf_atag, the text after <br> goes to
        ' nf_description, and nf_item_id is the link's trailing number without its last digit
        ' (70054321 becomes 7005432). Query separates rows with vbLf.
        Assert.Equal("Imported Alpha|The Alpha story.|7005432|<a href=""http://example.com/Movie/Alpha/70054321""><img src=""a.jpg""/></a>" & vbLf & _
                     "Imported Zulu|The Zulu story.|7001234|<a href=""http://example.com/Movie/Zulu/70012345""><img src=""z.jpg""/></a>", _
                     TestDatabase.Query("SELECT nf_title, nf_description, nf_item_id, nf_atag FROM NetFlix WHERE nf_title LIKE 'Imported %' ORDER BY nf_title"))
    End Sub

    <Fact()> _
    Public Sub GetsTodaysReleasesByTitle()
        Dim bo As New NetFlix()
        For Each title As String In New String() {"Today B", "Earlier", "Today A"}
            bo.NewRow()
            bo.nf_title = title
            ' Only "Earlier" gets a download date, set to yesterday. The two "Today" rows are left
            ' unset yet are still expected among today's releases.
            If title = "Earlier" Then bo.nf_download_date = DateTime.Now.AddDays(-1)
            bo.Save()
        Next

        Dim titles As New List(Of String)
        ' Other tests can leave rows for today, so only this test's titles are kept. Their order,
        ' A before B, shows that the results are sorted by title.
        For Each row As DataRow In bo.GetNewReleases(DateTime.Now.ToShortDateString()).Rows
            If CStr(row("nf_title")).StartsWith("Today") OrElse CStr(row("nf_title")) = "Earlier" Then titles.Add(CStr(row("nf_title")))
        Next
        Assert.Equal(New String() {"Today A", "Today B"}, titles.ToArray())
    End Sub

End Class
