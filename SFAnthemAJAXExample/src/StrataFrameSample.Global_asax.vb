Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Tools
Imports MicroFour.StrataFrame.UI
Imports System.Web
Imports BOLibrary

Public Class Global_asax
    Inherits System.Web.HttpApplication

    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' This section, will set the options that the StrataFrame needs to run inside the web context
        ' You may want to change the connection string below or the localization section to meet your needs
        DataLayer.DataSources.Add(New SqlDataSourceItem("", "server=localhost;integrated security=SSPI;database=StrataFrameSample"))
        Localization.MessageDataSourceKey = ""
        Localization.MessageLocaleID = 1033
        Localization.MessageKeyType = MessageKeyDataType.NullableInteger
    End Sub

    Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

End Class
