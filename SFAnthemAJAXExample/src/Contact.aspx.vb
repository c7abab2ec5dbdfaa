Imports System.Web
Imports System.Web.UI
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools

''' <summary>
''' Contact page with one hyperlink and a calendar.
''' </summary>
Public Class Contact
    Inherits ApplicationBasePage

    Protected WithEvents [Default] As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents frmDefault As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents hlkCCP As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents Calendar1 As Global.System.Web.UI.WebControls.Calendar

    ''' <summary>
    ''' Empty, and there is no Anthem registration, so the page only renders its markup.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


End Class
