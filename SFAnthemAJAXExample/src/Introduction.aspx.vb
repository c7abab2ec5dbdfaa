''' <summary>
''' Page built on ApplicationBasePage that adds no load-time logic of its own.
''' </summary>
Public Class Introduction
    Inherits ApplicationBasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
