Imports System.Web
Imports System.Web.UI
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools

''' <summary>
''' Links page whose content comes from its hyperlink controls and calendar.
''' </summary>
Public Class Chapter9
    Inherits ApplicationBasePage

    Protected WithEvents Chapter1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents frmChapter9 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents hlkTheCodeProject As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents hlkQuartz As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents hlkTCPRatingDemystified As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents Calendar1 As Global.System.Web.UI.WebControls.Calendar

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This is the page's only server logic; it registers the page with Anthem.Manager, though
        ' the class defines no Anthem.Method members.
        Anthem.Manager.Register(Me)
    End Sub


End Class
