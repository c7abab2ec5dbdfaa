Public Class ucNameTest
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Registers on every load so Anthem callbacks reach this control.
        Anthem.Manager.Register(Me)

        If Not IsPostBack Then

            ' Added on the first render; the attribute is kept in view state across postbacks.
            btnDisplay.Attributes.Add("onclick", "javascript:return ButtonClicked();")

        End If
    End Sub

End Class
