Imports System.Web
Imports System.Web.UI
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools

Public Class Chapter7Map
    Inherits ApplicationBasePage

    Protected WithEvents Chapter7 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents frmChapterSeven As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Registration is required so that client script can invoke PopulateMap through an Anthem
    ''' callback.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Anthem.Manager.Register(Me)
    End Sub
    ''' <summary>
    ''' Passes zip code, mile radius and severity straight to oYahooWrapper, which the base
    ''' constructor creates, and returns its DataTable unchanged.
    ''' </summary>
    <Anthem.Method()> _
    Public Function PopulateMap(ByVal zipCode As String, ByVal miles As Integer, ByVal severity As Integer) As DataTable

        Return oYahooWrapper.PopulateMap(zipCode, miles, severity)

    End Function

End Class
