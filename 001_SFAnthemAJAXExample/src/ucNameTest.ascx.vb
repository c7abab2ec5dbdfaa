Public Class ucNameTest
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Registers on every load so Anthem callbacks reach this control.
        Anthem.Manager.Register(Me)

        If IsPostBack Then

            ' Only added on postback; the first render's button has no onclick.
            btnDisplay.Attributes.Add("onclick", "javascript:return ButtonClicked();")

        End If
    End Sub

End Class
