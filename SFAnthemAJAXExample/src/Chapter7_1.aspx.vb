Imports System.Web
Imports System.Web.UI
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools

''' <summary>
''' Named Chapter8 despite its file name.
''' </summary>
Public Class Chapter8
    Inherits ApplicationBasePage

    Protected WithEvents Chapter7 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Empty, and it skips Anthem registration, so the page handles no callbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
