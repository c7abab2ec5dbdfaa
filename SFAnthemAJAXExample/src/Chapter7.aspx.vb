Imports System.Web
Imports System.Web.UI
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools

''' <summary>
''' Map view page that only exposes its controls and has no server methods of its own.
''' </summary>
Public Class MapViewPage
    Inherits ApplicationBasePage

    Protected WithEvents Chapter7 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents frmChapterSeven As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents imgChapter7_1 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents hlkViewMSVEMap As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents Calendar1 As Global.System.Web.UI.WebControls.Calendar

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Registers the page with Anthem.Manager on every request, including postbacks.
        Anthem.Manager.Register(Me)
    End Sub



End Class
