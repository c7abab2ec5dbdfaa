''' <summary>Every page opens in the running site with its controls.</summary>
<Collection("Site")> _
Public Class PageTests

    ''' <summary>
    ''' Each InlineData row pairs a page with markup fragments joined by "|". The theory fetches the
    ''' page once and checks that every fragment appears verbatim, so quoting and attribute order
    ''' must match the served HTML exactly.
    ''' </summary>
    <Theory()> _
    <InlineData("Default.aspx", "id=""frmDefault""|id=""Calendar1""|href=""Introduction.aspx""|href=""Chapter5.aspx""|href=""Chapter6.aspx""|href=""Chapter7.aspx""|href=""Chapter7Map.aspx""|href=""Chapter7_1.aspx""|href=""Chapter9Links.aspx""|href=""Contact.aspx""|href=""RSSFeed.aspx""|href=""Test.aspx""")> _
    <InlineData("Introduction.aspx", "id=""frmIntroduction""|id=""hlkBookToBuy""|id=""hlkAnthem""|id=""hlkDowloadAnthem""|id=""hlkMSVESDK6_0""|id=""hlkIEDeveloperToolbar""|id=""hlkMSWebDevelopmentHTMLCSS""|id=""hlkSunJavaScriptRef""|id=""hlkW3SchoolsJavaScriptRef""|id=""imgNetFlixTable""|id=""imgNetFlixAK""|id=""Calendar1""")> _
    <InlineData("Chapter5.aspx", "id=""Chapter5""|id=""frmChapterFive""|id=""cmdGetExisting""|id=""imgExistingTitlesRefreshing""|id=""txtStartDate""|id=""txtEndDate""|id=""imgRefreshNewReleases"" onclick=""LoadNetFlixNewReleases()""|id=""imgNetFlixRefreshing""|id=""txtNetflixURL""|id=""Calendar1""|function Anthem_InvokePageMethod")> _
    <InlineData("Chapter6.aspx", "id=""form1""")> _
    <InlineData("Chapter7.aspx", "id=""Chapter7""|id=""frmChapterSeven""|id=""imgChapter7_1""|id=""hlkViewMSVEMap"" href=""Chapter7Map.aspx""|id=""Calendar1""")> _
    <InlineData("Chapter7Map.aspx", "id=""Chapter7""|id=""frmChapterSeven""|function Anthem_InvokePageMethod")> _
    <InlineData("Chapter7_1.aspx", "id=""Chapter7""|id=""form1""")> _
    <InlineData("Chapter9Links.aspx", "id=""Chapter1""|id=""frmChapter9""|id=""hlkTheCodeProject""|id=""hlkQuartz""|id=""hlkTCPRatingDemystified""|id=""Calendar1""")> _
    <InlineData("Contact.aspx", "id=""Default""|id=""frmDefault""|id=""hlkCCP""|id=""Calendar1""")> _
    <InlineData("RSSFeed.aspx", "id=""form1""")> _
    <InlineData("Test.aspx", "id=""form1""|id=""ucNameTest1_txtName""|id=""ucNameTest1_btnDisplay""|function ButtonClicked()")> _
    Public Sub PageOpensWithItsControls(ByVal page As String, ByVal controls As String)
        Dim html As String = Site.Open(page)
        ' Splitting on "|" means no fragment can contain a pipe. For example, "id=""form1"""
        ' yields the single fragment id="form1".
        For Each control As String In controls.Split("|"c)
            Assert.Contains(control, html)
        Next
    End Sub

    <Fact()> _
    Public Sub NameTestButtonHasItsOnclickBeforeAndAfterPostBack()
        ' The lookahead finds the input tag whose id is ucNameTest1_btnDisplay anywhere among its
        ' attributes, then requires that tag's onclick. The escaped parentheses match the literal
        ' call ButtonClicked().
        Const onclick As String = "<input(?=[^>]*id=""ucNameTest1_btnDisplay"")[^>]*onclick=""javascript:return ButtonClicked\(\);"""
        Dim html As String = Site.Open("Test.aspx")
        Assert.Matches(onclick, html)

        ' The keys use the "$" form of the control names, while the ids checked in the HTML use
        ' "_".
        Dim values As New NameValueCollection()
        values("ucNameTest1$txtName") = "Ann"
        values("ucNameTest1$btnDisplay") = "Display"
        ' PostBack copies the hidden __ fields from the first response into these values, so the
        ' post carries the page's state along with the name and the button.
        html = Site.PostBack("Test.aspx", html, values)
        Assert.Matches(onclick, html)
        ' The posted name returning in a value attribute shows that the text box kept its text
        ' across the round trip.
        Assert.Contains("value=""Ann""", html)
    End Sub

End Class
