' Stand-in for the rest of the business-object framework that the project names: the localization
' settings, the security and type-resolver types, the editor attribute and the Web Forms page and
' controls. Only the members that the project uses.
Option Strict On

Namespace Messaging

    Public Enum MessageKeyDataType
        NullableInteger
    End Enum

    ''' <summary>Where the messages come from: the data source, the locale and the key type.</summary>
    Public Class Localization
        Public Shared Property MessageDataSourceKey() As String
        Public Shared Property MessageLocaleID() As Integer
        Public Shared Property MessageKeyType() As MessageKeyDataType
    End Class

End Namespace

Namespace Security

    Public Class PermissionInfo
    End Class

End Namespace

Namespace Tools

    Public Interface ITypeResolver
        Function ResolveType(ByVal TypeName As String) As Type
    End Interface

End Namespace

Namespace UI.Windows.Forms

    <AttributeUsage(AttributeTargets.Property)> _
    Public Class BusinessFieldDisplayInEditorAttribute
        Inherits Attribute
    End Class

End Namespace

Namespace UI.Web

    Public Class BasePage
        Inherits System.Web.UI.Page
    End Class

    Public Class Image
        Inherits System.Web.UI.WebControls.Image
    End Class

    Public Class TextBox
        Inherits System.Web.UI.WebControls.TextBox
    End Class

End Namespace
