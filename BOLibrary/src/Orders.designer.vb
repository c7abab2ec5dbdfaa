Option Strict Off
Option Explicit On

Partial Public Class Orders
    Inherits MicroFour.StrataFrame.Business.BusinessLayer

    Private components As System.ComponentModel.IContainer


    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        'NOTE: The following procedure is required by the Component Designer
        'It can be modified using the Component Designer.  Do not modify it 
        'using the code editor.
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
            MyBase.RequiredFields = Value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
            MyBase.ParentRelationship = Value
        End Set
    End Property

    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[or_pk],[or_cust_pk],[or_ponumber],[or_Created],[or_Version]"
        End Get
    End Property

    Public Overrides ReadOnly Property Database() As String
        Get
            Return "StrataFrameSample"
        End Get
    End Property

    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property

    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "Orders"
        End Get
    End Property

    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property

#Region " Dynamic Table Schema "
    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
        Dim ColumnList(4) As System.Data.DataColumn

        ColumnList(0) = New System.Data.DataColumn("or_pk", GetType(Int32))
        ColumnList(1) = New System.Data.DataColumn("or_cust_pk", GetType(Int32))
        ColumnList(2) = New System.Data.DataColumn("or_ponumber", GetType(String))
        ColumnList(3) = New System.Data.DataColumn("or_Created", GetType(DateTime))
        ColumnList(4) = New System.Data.DataColumn("or_Version", GetType(Int32))

        Return ColumnList

    End Function
#End Region

#Region " AddBrokenRule Overloads "
    Protected Shadows Sub AddBrokenRule(ByVal Field As OrdersFieldNames, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub
    Protected Shadows Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub
    Protected Shadows Sub AddBrokenRuleByKey(ByVal Field As OrdersFieldNames, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub
    Protected Shadows Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub
#End Region

#Region " Default Field List - See BusinessLayer.FieldList "
    Private Shared _AllFieldsList As System.Collections.Generic.List(Of String)

    Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property
#End Region

#Region " Default DBType Dictionary "
    Private Shared _FieldDbTypes As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)

    Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property
#End Region

#Region " Default FieldEnumDictionary "
    Private Shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary

    Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
        Get
            Return _FieldEnums
        End Get
    End Property
#End Region

#Region " Default FieldLengths "
    Private Shared _FieldLengths As System.Collections.Generic.Dictionary(Of String, Integer)

    Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldLengths
        End Get
    End Property
#End Region

#Region " Default FieldNativeDbTypes "
    Private Shared _FieldNativeDbTypes As System.Collections.Generic.Dictionary(Of String, Integer)

    Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property
#End Region

#Region " Default FieldPermissionKeys "
    Private Shared _FieldPermissionKeys As System.Collections.Generic.Dictionary(Of String, String)

    Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, String)
        Get
            Return _FieldPermissionKeys
        End Get
    End Property
#End Region

#Region " Orders row enum and typed member properties "

    Public Enum OrdersFieldNames
        or_pk
        or_cust_pk
        or_ponumber
        or_Created
        or_Version
        CUSTOM_FIELD
    End Enum

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("or_pk"), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
    Public Property or_pk() As Int32
        Get
            Return CurrentRow.Item("or_pk")
        End Get
        Set(ByVal Value As Int32)
            CurrentRow.Item("or_pk") = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("or_cust_pk"), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
    Public Property or_cust_pk() As Int32
        Get
            Return CurrentRow.Item("or_cust_pk")
        End Get
        Set(ByVal Value As Int32)
            CurrentRow.Item("or_cust_pk") = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("or_ponumber"), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
    Public Property or_ponumber() As String
        Get
            Return CurrentRow.Item("or_ponumber")
        End Get
        Set(ByVal Value As String)
            CurrentRow.Item("or_ponumber") = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("or_Created"), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
    Public Property or_Created() As DateTime
        Get
            Return CurrentRow.Item("or_Created")
        End Get
        Set(ByVal Value As DateTime)
            CurrentRow.Item("or_Created") = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Description("or_Version"), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
    Public Property or_Version() As Int32
        Get
            Return CurrentRow.Item("or_Version")
        End Get
        Set(ByVal Value As Int32)
            CurrentRow.Item("or_Version") = Value
        End Set
    End Property

    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(OrdersFieldNames)
    End Function

    Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase
        Return New MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of OrdersFieldNames)(Field, CustomField, PermissionKey, Perm)
    End Function
    Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of OrdersFieldNames))
    Protected Overrides Sub OnCheckFieldSecurity(ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase)
        RaiseEvent CheckFieldSecurity(Me, e)
    End Sub

#End Region


#Region "Property Descriptors"

    Private Class Field_or_pk_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(Int32)

        Public Sub New()
            MyBase.New("or_pk"
            )
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, Orders).or_pk
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, Orders).or_pk = Value
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_or_cust_pk_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(Int32)

        Public Sub New()
            MyBase.New("or_cust_pk"
            )
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, Orders).or_cust_pk
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, Orders).or_cust_pk = Value
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_or_ponumber_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(String)

        Public Sub New()
            MyBase.New("or_ponumber"
            )
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, Orders).or_ponumber
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, Orders).or_ponumber = Value
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_or_Created_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(DateTime)

        Public Sub New()
            MyBase.New("or_Created"
            )
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, Orders).or_Created
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, Orders).or_Created = Value
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_or_Version_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As System.Type = GetType(Int32)

        Public Sub New()
            MyBase.New("or_Version"
            )
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, Orders).or_Version
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, Orders).or_Version = Value
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

#End Region


End Class
