Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Tools
Imports MicroFour.StrataFrame.UI
Imports System.Web.Compilation
Imports System.Web.Configuration
Imports System.Web.UI
Imports BOLibrary

''' <summary>
''' Base page that the site's pages inherit from, so each of them gets the shared business-object
''' fields and acts as a StrataFrame type resolver.
''' </summary>
Public Class ApplicationBasePage
    Inherits MicroFour.StrataFrame.UI.Web.BasePage
    Implements MicroFour.StrataFrame.Tools.ITypeResolver
    ''' <summary>
    ''' The constructor creates only oYahooWrapper and oNetFlix; this field and the other order and
    ''' customer fields remain Nothing in the code here.
    ''' </summary>
    Public WithEvents oCustomers As Customers
    Public WithEvents oCustomerNotes As CustomerNotes
    Public WithEvents oCustomerCreditCards As CustomerCreditCards
    Public WithEvents oOrderItems As OrderItems
    Public WithEvents oOrders As Orders
    Public WithEvents oProducts As Products
    Public WithEvents oNetFlix As NetFlix
    Public WithEvents oYahooWrapper As YahooWrapper

    ''' <summary>
    ''' Creates the two objects used by page methods: Chapter7Map.PopulateMap calls oYahooWrapper,
    ''' and NetflixReleasesPage.GetNetflixNewReleases calls oNetFlix.
    ''' </summary>
    Public Sub New()
        oYahooWrapper = New YahooWrapper()
        oNetFlix = New NetFlix()
    End Sub
    ''' <summary>
    ''' GetType with throwOnError False and ignoreCase True returns Nothing for an unknown name
    ''' instead of throwing, and matches names regardless of case.
    ''' </summary>
    Public Shadows Function ResolveType(ByVal TypeName As String) As System.Type Implements MicroFour.StrataFrame.Tools.ITypeResolver.ResolveType
        Return (System.Type.GetType(TypeName, False, True))
    End Function

    ''' <summary>
    ''' DirectCast throws InvalidCastException if the configured section is not a
    ''' CompilationSection.
    ''' </summary>
    Public Function GetCompilationSection() As CompilationSection
        Return DirectCast(WebConfigurationManager.GetSection("system.web/compilation"), CompilationSection)
    End Function

End Class
