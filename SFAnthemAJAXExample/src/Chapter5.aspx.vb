Imports System.Web
Imports System.Web.UI
Imports System.Xml
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools

Public Class NetflixReleasesPage
    Inherits ApplicationBasePage

    Protected WithEvents Chapter5 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents frmChapterFive As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents cmdGetExisting As Global.MicroFour.StrataFrame.UI.Web.Image
    Protected WithEvents imgExistingTitlesRefreshing As Global.MicroFour.StrataFrame.UI.Web.Image
    Protected WithEvents txtStartDate As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtEndDate As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents imgRefreshNewReleases As Global.MicroFour.StrataFrame.UI.Web.Image
    Protected WithEvents imgNetFlixRefreshing As Global.MicroFour.StrataFrame.UI.Web.Image
    Protected WithEvents txtNetflixURL As Global.MicroFour.StrataFrame.UI.Web.TextBox
    Protected WithEvents Calendar1 As Global.System.Web.UI.WebControls.Calendar

    ''' <summary>
    ''' Registering on every load lets client script call the Anthem.Method members of this page
    ''' through callbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Anthem.Manager.Register(Me)

        If Me.IsPostBack = False Then
            ' The client onclick handler is attached only on the first request, so it is not added
            ' again on postbacks.
            Me.imgRefreshNewReleases.Attributes.Add("onclick", "LoadNetFlixNewReleases()")
        End If
    End Sub

    ''' <summary>
    ''' Callable from client script: the feed address is validated and then read into a DataSet, its
    ''' third table is imported through oNetFlix, and the caller gets either today's releases or an
    ''' empty table.
    ''' </summary>
    <Anthem.Method()> _
    Public Function GetNetflixNewReleases(ByVal NFNewReleaseURL As String) As DataTable
        ' A whitespace-only address counts as empty and falls back to the default feed, but a
        ' Nothing argument throws at Trim.
        If (NFNewReleaseURL.Trim().Length = 0) Then
            NFNewReleaseURL = "http://www.netflix.com/NewReleasesRSS"
        End If
        Dim oDs As New DataSet
        Dim dt As New DataTable()
        Try
            Dim feedUri As Uri = Nothing
            If Not Uri.TryCreate(NFNewReleaseURL.Trim(), UriKind.Absolute, feedUri) OrElse _
               (feedUri.Scheme <> Uri.UriSchemeHttp AndAlso feedUri.Scheme <> Uri.UriSchemeHttps) Then
                Throw New ArgumentException("The release feed address must be an absolute http or https URL.", "NFNewReleaseURL")
            End If
            Dim settings As New XmlReaderSettings()
            ' With Ignore, a DOCTYPE in the feed is skipped instead of making the reader throw.
            settings.DtdProcessing = DtdProcessing.Ignore
            Using reader As XmlReader = XmlReader.Create(feedUri.AbsoluteUri, settings)
                oDs.ReadXml(reader)
            End Using
            ' This takes the third table that ReadXml inferred from the feed, and it throws if
            ' fewer than three tables were inferred.
            dt = oDs.Tables(2)
        Catch ex As Exception
            ' A bare Throw rethrows the exception with its original stack trace.
            Throw
        End Try
        Try
            ' Releases are queried only when the import reports more than zero rows. A result of 0
            ' returns an empty table.
            If (Me.oNetFlix.ImportNewReleases(dt) > 0) Then
                ' The date is passed as a short date string in the server's current culture.
                dt = oNetFlix.GetNewReleases(DateTime.Now.ToShortDateString())
            Else
                dt = New DataTable()
            End If

        Catch ex As Exception
            Throw
        End Try
        Return dt
    End Function


End Class
