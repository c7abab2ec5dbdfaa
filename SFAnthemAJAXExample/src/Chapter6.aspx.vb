Imports System.Web
Imports System.Web.UI
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools

''' <summary>
''' Page with no server-side behaviour of its own.
''' </summary>
Public Class Chapter6
    Inherits ApplicationBasePage

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Unlike most sibling pages, this does nothing and does not register with Anthem.Manager, so
    ''' no client callbacks reach this page.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub


End Class
