Public Class RSSFeed
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The Load handler is empty, so the page renders only its markup.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Put user code to initialize the page here
    End Sub

End Class
