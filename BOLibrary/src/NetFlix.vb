' Maps the dbo.NetFlix table of the StrataFrameSample database to a StrataFrame business object,
' with one strongly typed property per column that reads and writes the current row. A shared
' constructor builds the per-field metadata once, and the base class reads it through the
' overridden properties: the field list, the DbType and SqlDbType maps, the lengths, the field
' enum and one property descriptor per field. GetNewReleases reads back the rows stamped on one
' calendar day. ImportNewReleases turns each row of a feed DataTable into a saved record by
' splitting its description on ">" and taking the description, nf_atag and item id from fixed
' positions among the pieces. Every constructor attaches the instance's default-value and
' rule-check handlers.
Option Strict On
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Business
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Diagnostics
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Security

#Region " NetFlix Class "

''' <summary>
''' The NetFlix class.
''' </summary>
''' <remarks>
''' </remarks>
<Serializable()> _
Public Class NetFlix
    Inherits BusinessLayer


#Region " Public Enums "

    ''' <summary>
    ''' Members follow the column order of CreateTableSchema. CUSTOM_FIELD has no column of its own
    ''' and appears only in _FieldEnums, which is why that map holds nine entries while the other
    ''' maps hold eight.
    ''' </summary>
    Public Enum NetFlixFieldNames
        nf_id
        nf_title
        nf_link
        nf_description
        nf_item_id
        nf_download_date
        nf_favorite
        nf_atag
        CUSTOM_FIELD
    End Enum

#End Region

#Region " Private Member Variables "

    ''' <summary>
    ''' This is a single-column key, and it must match the Int32 nf_id column in CreateTableSchema.
    ''' The array is shared, so every instance returns the same array object.
    ''' </summary>
    Private Shared _PrimaryKeyFields As String() = New String() {"nf_id"}

#End Region

#Region " Designer Variables "

    Private components As System.ComponentModel.IContainer

#End Region
    
#Region " Designer Generated Code "

    ''' <summary>
    ''' Dispose overridden to clean up the component list.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are disposed only on an explicit Dispose, not during finalization. The
        ' base class is told to clean up in both cases.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' The InitializeComponent is a required function for the WindowsForms Designer.  It
    ''' can be modified, but must be kept in sync with the Forms Designer.  Do not 
    ''' use the code editor to modify.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        '
        'NetFlix
        '

    End Sub

#End Region

#Region " Declarations "

    ''' <summary>
    ''' This string contains the list of fields in the table and view.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Protected Const AllFieldNamesString As String = "[nf_id],[nf_title],[nf_link],[nf_description],[nf_item_id],[nf_download_date],[nf_favorite],[nf_atag]"


#End Region

#Region " RequiredFields Override "

    ''' <summary>
    ''' Gets or sets the required fields collection
    ''' </summary>
    ''' <value>The required fields collection.</value>
    ''' <returns>The required fields collection.</returns>
    ''' <remarks>
    ''' </remarks>
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property RequiredFields() As RequiredFieldsCollection
        Get
            ' Passes straight through to the base. The attributes on this override keep the
            ' property out of the property grid and out of designer-generated code.
            Return MyBase.RequiredFields
        End Get
        Set(ByVal value As RequiredFieldsCollection)
            MyBase.RequiredFields = value
        End Set
    End Property

#End Region
    
#Region " ParentRelationship Override "

    ''' <summary>
    ''' Gets or sets the parent relationship that defines the current businesslayer to the businesslayer's parent.
    ''' </summary>
    ''' <value>The parent relationship object.</value>
    ''' <returns>The parent relationship.</returns>
    ''' <remarks>
    ''' </remarks>
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property ParentRelationship() As IBusinessParentRelationship
        Get
            ' Like RequiredFields, this is a pass-through whose attributes hide it from the
            ' designer.
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal value As IBusinessParentRelationship)

            MyBase.ParentRelationship = value
        End Set
    End Property

#End Region

#Region " BusinessLayer Properties and Methods "

    ''' <summary>
    ''' Gets a string containing the list of all BusinessLayer fields.
    ''' </summary>
    ''' <returns>A string containing the list of all BusinessLayer fields.</returns>
    ''' <remarks>
    ''' </remarks>
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            ' A bracketed, comma-separated list in the same order as CreateTableSchema. A new
            ' column must be added here, to the schema, to the enum, to the descriptors and to
            ' every map in the shared constructor.
            Return AllFieldNamesString
        End Get
    End Property

    ''' <summary>
    ''' Gets the database.
    ''' </summary>
    ''' <value>The database.</value>
    ''' <returns>The database.</returns>
    ''' <remarks>
    ''' </remarks>
    Public Overrides ReadOnly Property Database() As String
        Get
            Return "StrataFrameSample"
        End Get
    End Property

    ''' <summary>
    ''' Gets the primary key fields
    ''' </summary>
    ''' <value>The primary key fields.</value>
    ''' <returns>The primary key fields.</returns>
    ''' <remarks>
    ''' </remarks>
    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property

    ''' <summary>
    ''' Gets the table name of the table or view.
    ''' </summary>
    ''' <value>The table name used within the database.</value>
    ''' <returns>The table name used within the database.</returns>
    ''' <remarks>
    ''' </remarks>
    Public Overrides ReadOnly Property TableName() As String
        Get
            ' TableName, TableSchema and Database together name the dbo.NetFlix table that the
            ' base class works against. GetNewReleases hard-codes the same table name in its SQL,
            ' so a rename must change both places.
            Return "NetFlix"
        End Get
    End Property

    ''' <summary>
    ''' Gets the table schema of the table or view.
    ''' </summary>
    ''' <value>The table schema of the table or view.</value>
    ''' <returns>The table schema of the table or view.</returns>
    ''' <remarks>
    ''' </remarks>
    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property

    ''' <summary>
    ''' Creates the table schema.
    ''' </summary>
    ''' <returns>The table schema.</returns>
    ''' <remarks>
    ''' </remarks>
    Protected Overrides Function CreateTableSchema() As DataColumn()
        ' Dim dcol(7) gives eight slots, indexes 0 to 7, one per column. The .NET types here must
        ' agree with the DbType and SqlDbType maps in the shared constructor and with the casts in
        ' the typed properties.
        Dim dcol(7) As DataColumn
        dcol(0) = New DataColumn("nf_id", GetType(System.Int32))
        dcol(1) = New DataColumn("nf_title", GetType(System.String))
        dcol(2) = New DataColumn("nf_link", GetType(System.String))
        dcol(3) = New DataColumn("nf_description", GetType(System.String))
        dcol(4) = New DataColumn("nf_item_id", GetType(System.Int32))
        dcol(5) = New DataColumn("nf_download_date", GetType(System.DateTime))
        dcol(6) = New DataColumn("nf_favorite", GetType(System.Boolean))
        dcol(7) = New DataColumn("nf_atag", GetType(System.String))
        Return dcol

    End Function

#End Region

#Region " BrokenRules "

    ''' <summary>
    ''' These four overloads forward to the base. They let a rule be raised with either a
    ''' NetFlixFieldNames member or a plain field-name string, and with either message text or a
    ''' message key.
    ''' </summary>
    Protected Sub AddBrokenRule(ByVal Field As NetFlixFieldNames, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub
    Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub
    Protected Sub AddBrokenRuleByKey(ByVal Field As NetFlixFieldNames, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub
    Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub

#End Region

#Region " Field Collections "


    ''' <summary>
    ''' This metadata is filled once by the shared constructor and returned as-is by the overrides
    ''' below. Every instance shares the same list and dictionaries, so a change made through one
    ''' instance is seen by all of them.
    ''' </summary>
    Private Shared _AllFieldsList As List(Of String)
    Private Shared _FieldDbTypes As Dictionary(Of String, DbType)
    Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary
    Private Shared _FieldLengths As Dictionary(Of String, Int32)
    Private Shared _FieldNativeDbTypes As Dictionary(Of String, Int32)
    Private Shared _FieldPermissionKeys As Dictionary(Of String, String)

    Public Overrides ReadOnly Property AllFieldsList() As List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property

    Public Overrides ReadOnly Property FieldDbTypes() As Dictionary(Of String, DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property

    Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
        Get
            Return _FieldEnums
        End Get
    End Property

    Public Overrides ReadOnly Property FieldLengths() As Dictionary(Of String, Int32)
        Get
            Return _FieldLengths
        End Get
    End Property

    Public Overrides ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Int32)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property

    Public Overrides ReadOnly Property FieldPermissionKeys() As Dictionary(Of String, String)
        Get
            Return _FieldPermissionKeys
        End Get
    End Property

#End Region

#Region " Strongly typed fields "

    ''' <summary>
    ''' Each typed property reads and writes the named column of CurrentRow. The getter's CType
    ''' throws InvalidCastException when the column holds DBNull, and nf_id is the only column that
    ''' NetFlix_SetDefaultValues leaves unset.
    ''' </summary>
    <BusinessFieldDisplayInEditor(), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("nf_id")> Public Property nf_id() As Int32
        Get
            Return CType(Me.CurrentRow("nf_id"), Int32)
        End Get
        Set(ByVal Value As Int32)
            Me.CurrentRow("nf_id") = Value
        End Set
    End Property
    <BusinessFieldDisplayInEditor(), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("nf_title")> Public Property nf_title() As String
        Get
            Return CType(Me.CurrentRow("nf_title"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("nf_title") = Value
        End Set
    End Property
    <BusinessFieldDisplayInEditor(), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("nf_link")> Public Property nf_link() As String
        Get
            Return CType(Me.CurrentRow("nf_link"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("nf_link") = Value
        End Set
    End Property
    <BusinessFieldDisplayInEditor(), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("nf_description")> Public Property nf_description() As String
        Get
            Return CType(Me.CurrentRow("nf_description"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("nf_description") = Value
        End Set
    End Property
    <BusinessFieldDisplayInEditor(), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("nf_item_id")> Public Property nf_item_id() As Int32
        Get
            Return CType(Me.CurrentRow("nf_item_id"), Int32)
        End Get
        Set(ByVal Value As Int32)
            Me.CurrentRow("nf_item_id") = Value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored with SqlDbType.DateTime, including its time of day. GetNewReleases
    ''' selects on this column by whole days.
    ''' </summary>
    <BusinessFieldDisplayInEditor(), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("nf_download_date")> Public Property nf_download_date() As DateTime
        Get
            Return CType(Me.CurrentRow("nf_download_date"), DateTime)
        End Get
        Set(ByVal Value As DateTime)
            Me.CurrentRow("nf_download_date") = Value
        End Set
    End Property
    <BusinessFieldDisplayInEditor(), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("nf_favorite")> Public Property nf_favorite() As Boolean
        Get
            Return CType(Me.CurrentRow("nf_favorite"), Boolean)
        End Get
        Set(ByVal Value As Boolean)
            Me.CurrentRow("nf_favorite") = Value
        End Set
    End Property
    <BusinessFieldDisplayInEditor(), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("nf_atag")> Public Property nf_atag() As String
        Get
            Return CType(Me.CurrentRow("nf_atag"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("nf_atag") = Value
        End Set
    End Property

#End Region

#Region "Properties and Methods "

    ''' <summary>
    ''' Returns the enum whose members mirror the columns. CreateNewFieldSecurityEventArgs and the
    ''' shadowing CheckFieldSecurity event use the same enum as their generic argument.
    ''' </summary>
    Public Overrides Function GetFieldEnumType() As Type
        Return GetType(NetFlixFieldNames)
    End Function

    ''' <summary>
    ''' Builds the argument object that the base hands to OnCheckFieldSecurity. Because this method
    ''' always creates the NetFlixFieldNames generic type, the DirectCast there succeeds for any
    ''' args created here.
    ''' </summary>
    Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo) As CheckFieldSecurityEventArgsBase
        Return New CheckFieldSecurityEventArgs(Of NetFlixFieldNames)(Field, CustomField, PermissionKey, Perm)
    End Function

    ''' <summary>
    ''' Shadows the base event with a version typed to NetFlixFieldNames, so handlers receive e with
    ''' this class's field enum instead of the base argument type.
    ''' </summary>
    Public Shadows Event CheckFieldSecurity(ByVal sender As Object, ByVal e As CheckFieldSecurityEventArgs(Of NetFlixFieldNames))

    Protected Overrides Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
        ' Raises only the shadowing event. DirectCast throws InvalidCastException if e did not
        ' come from CreateNewFieldSecurityEventArgs.
        RaiseEvent CheckFieldSecurity(Me, DirectCast(e, CheckFieldSecurityEventArgs(Of NetFlixFieldNames)))
    End Sub

#End Region

#Region " PropertyDescriptors "

    ''' <summary>
    ''' This shared flag is read through AreCustomDescriptorsEvaluated. It starts False and turns
    ''' True on its first read.
    ''' </summary>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
    ''' <summary>
    ''' Kept shared so that every nested descriptor's ComponentType returns the NetFlix type without
    ''' holding its own copy.
    ''' </summary>
    Private Shared _ComponentType As System.Type = GetType(NetFlix)
    ''' <summary>
    ''' Maps each field name to its descriptor and is filled by the shared constructor.
    ''' </summary>
    Private Shared _PropertyDescriptors As New PropertyDescriptorDictionary(13)


    ''' <summary>
    ''' There is one descriptor class per field. Each one casts the component to NetFlix and goes
    ''' through the typed property, so data binding takes the same CurrentRow path and casts as code
    ''' does. Passing any other object type throws InvalidCastException.
    ''' </summary>
    Private Class Field_nf_id_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("nf_id")
        End Sub
        ''' <summary>
        ''' This is the type reported to binding, and it must match the return type of the typed
        ''' property.
        ''' </summary>
        Private _PropertyType As System.Type = GetType(Int32)
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, NetFlix).nf_id
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType converts the bound value before the setter runs. A String "42" becomes 42,
            ' Nothing becomes 0, and a non-numeric string throws InvalidCastException.
            CType(component, NetFlix).nf_id = CType(Value, Int32)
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
    Private Class Field_nf_title_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("nf_title")
        End Sub
        Private _PropertyType As System.Type = GetType(String)
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, NetFlix).nf_title
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, NetFlix).nf_title = CType(Value, String)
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
    Private Class Field_nf_link_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("nf_link")
        End Sub
        Private _PropertyType As System.Type = GetType(String)
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, NetFlix).nf_link
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, NetFlix).nf_link = CType(Value, String)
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
    Private Class Field_nf_description_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("nf_description")
        End Sub
        Private _PropertyType As System.Type = GetType(String)
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, NetFlix).nf_description
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, NetFlix).nf_description = CType(Value, String)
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
    Private Class Field_nf_item_id_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("nf_item_id")
        End Sub
        Private _PropertyType As System.Type = GetType(Int32)
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, NetFlix).nf_item_id
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, NetFlix).nf_item_id = CType(Value, Int32)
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
    Private Class Field_nf_download_date_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("nf_download_date")
        End Sub
        Private _PropertyType As System.Type = GetType(DateTime)
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, NetFlix).nf_download_date
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, NetFlix).nf_download_date = CType(Value, DateTime)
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
    Private Class Field_nf_favorite_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("nf_favorite")
        End Sub
        Private _PropertyType As System.Type = GetType(Boolean)
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, NetFlix).nf_favorite
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, NetFlix).nf_favorite = CType(Value, Boolean)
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
    Private Class Field_nf_atag_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("nf_atag")
        End Sub
        Private _PropertyType As System.Type = GetType(String)
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, NetFlix).nf_atag
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, NetFlix).nf_atag = CType(Value, String)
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

    ''' <summary>
    ''' Runs once, before the first instance or shared member is used, so every map is ready before
    ''' any override returns it. The keys must be the exact column names used in CreateTableSchema,
    ''' because the maps and descriptors are keyed by those strings.
    ''' </summary>
    Shared Sub New()


        _PropertyDescriptors.Add("nf_id", New Field_nf_id_Descriptor())
        _PropertyDescriptors.Add("nf_title", New Field_nf_title_Descriptor())
        _PropertyDescriptors.Add("nf_link", New Field_nf_link_Descriptor())
        _PropertyDescriptors.Add("nf_description", New Field_nf_description_Descriptor())
        _PropertyDescriptors.Add("nf_item_id", New Field_nf_item_id_Descriptor())
        _PropertyDescriptors.Add("nf_download_date", New Field_nf_download_date_Descriptor())
        _PropertyDescriptors.Add("nf_favorite", New Field_nf_favorite_Descriptor())
        _PropertyDescriptors.Add("nf_atag", New Field_nf_atag_Descriptor())

        ' The capacity of 8 matches the eight columns, while _FieldEnums below is sized 9 for the
        ' extra CUSTOM_FIELD entry.
        _AllFieldsList = New List(Of String)(8)
        _AllFieldsList.Add("nf_id")
        _AllFieldsList.Add("nf_title")
        _AllFieldsList.Add("nf_link")
        _AllFieldsList.Add("nf_description")
        _AllFieldsList.Add("nf_item_id")
        _AllFieldsList.Add("nf_download_date")
        _AllFieldsList.Add("nf_favorite")
        _AllFieldsList.Add("nf_atag")

        _FieldDbTypes = New Dictionary(Of String, DbType)(8)
        _FieldDbTypes.Add("nf_id", DbType.Int32)
        _FieldDbTypes.Add("nf_title", DbType.String)
        _FieldDbTypes.Add("nf_link", DbType.String)
        _FieldDbTypes.Add("nf_description", DbType.String)
        _FieldDbTypes.Add("nf_item_id", DbType.Int32)
        _FieldDbTypes.Add("nf_download_date", DbType.DateTime)
        _FieldDbTypes.Add("nf_favorite", DbType.Boolean)
        _FieldDbTypes.Add("nf_atag", DbType.String)


        _FieldEnums = New BusinessLayerFieldEnumDictionary(9)
        _FieldEnums.Add("nf_id", NetFlixFieldNames.nf_id)
        _FieldEnums.Add("nf_title", NetFlixFieldNames.nf_title)
        _FieldEnums.Add("nf_link", NetFlixFieldNames.nf_link)
        _FieldEnums.Add("nf_description", NetFlixFieldNames.nf_description)
        _FieldEnums.Add("nf_item_id", NetFlixFieldNames.nf_item_id)
        _FieldEnums.Add("nf_download_date", NetFlixFieldNames.nf_download_date)
        _FieldEnums.Add("nf_favorite", NetFlixFieldNames.nf_favorite)
        _FieldEnums.Add("nf_atag", NetFlixFieldNames.nf_atag)
        _FieldEnums.Add("CUSTOM_FIELD", NetFlixFieldNames.CUSTOM_FIELD)
       
        ' The length is 0 for each non-character column. The NVarChar columns get 50 for nf_title,
        ' 300 for nf_link, 4000 for nf_description and 200 for nf_atag.
        _FieldLengths = New Dictionary(Of String, Int32)(8)
        _FieldLengths.Add("nf_id", 0)
        _FieldLengths.Add("nf_title", 50)
        _FieldLengths.Add("nf_link", 300)
        _FieldLengths.Add("nf_description", 4000)
        _FieldLengths.Add("nf_item_id", 0)
        _FieldLengths.Add("nf_download_date", 0)
        _FieldLengths.Add("nf_favorite", 0)
        _FieldLengths.Add("nf_atag", 200)
       
        _FieldNativeDbTypes = New Dictionary(Of String, Int32)(8)
        ' The map is typed Dictionary(Of String, Int32), so each SqlDbType member, such as Bit for
        ' nf_favorite, is stored as its integer value rather than as the enum.
        _FieldNativeDbTypes.Add("nf_id", SqlDbType.Int)
        _FieldNativeDbTypes.Add("nf_title", SqlDbType.NVarChar)
        _FieldNativeDbTypes.Add("nf_link", SqlDbType.NVarChar)
        _FieldNativeDbTypes.Add("nf_description", SqlDbType.NVarChar)
        _FieldNativeDbTypes.Add("nf_item_id", SqlDbType.Int)
        _FieldNativeDbTypes.Add("nf_download_date", SqlDbType.DateTime)
        _FieldNativeDbTypes.Add("nf_favorite", SqlDbType.Bit)
        _FieldNativeDbTypes.Add("nf_atag", SqlDbType.NVarChar)

        ' Created empty, so FieldPermissionKeys returns no key for any field.
        _FieldPermissionKeys = New Dictionary(Of String, String)(8)

    End Sub

    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            ' Returns the previous value and then sets the shared flag. The first read in the
            ' process gets False, and every later read, from any instance, gets True.
            Dim areEvaluated As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return areEvaluated
        End Get
    End Property

    Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Every constructor ends in AddHandlers. Each instance, including a deserialized one,
    ''' therefore has the default-value and rule-check handlers attached once.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.AddHandlers()
    End Sub

    ''' <summary>
    ''' Container must not be Nothing. A Nothing container throws NullReferenceException at
    ''' Container.Add, before any handlers are attached.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyBase.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

        InitializeComponent()
        Me.AddHandlers()
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        InitializeComponent()
        Me.AddHandlers()
    End Sub

    Private Sub AddHandlers()
        ' The rule-check handler has an empty body and adds no broken rules of its own.
        ' NetFlix_SetDefaultValues fills every column except nf_id.
        AddHandler Me.CheckRulesOnCurrentRow, AddressOf NetFlix_CheckRulesOnCurrentRow
        AddHandler Me.SetDefaultValues, AddressOf NetFlix_SetDefaultValues
    End Sub

#End Region

#Region " Fill "

    ''' <summary>
    ''' Gets A DataTable containing all new releases downloadedon a given date.
    ''' </summary>
    ''' <param name="DateOfImport">The date of the new releases we want.</param>
    ''' <returns>The new releases DataTable.</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function GetNewReleases(ByVal DateOfImport As String) As DataTable
        Me.Clear()

        ' The SQL uses typed DateTime parameters rather than a date spliced into the text, so the
        ' column is compared against DateTime values.
        Dim SelectCommand As New SqlCommand
        ' The date range is half-open. For a day D, the start is D at midnight and the end is D+1
        ' at midnight, so a row stamped D 23:59:59 is included and one stamped D+1 00:00:00 is
        ' not. SELECT * returns every table column, with rows sorted by nf_title.
        SelectCommand.CommandText = "SELECT * FROM NetFlix WHERE nf_download_date >= @StartDate AND nf_download_date < @EndDate ORDER BY nf_title"
        SelectCommand.CommandType = CommandType.Text

        SelectCommand.Parameters.Add("@StartDate", SqlDbType.DateTime)
        ' DateOfImport must be a date with no time part, because a time is appended before the
        ' culture-dependent string-to-DateTime conversion. A string that does not parse throws
        ' InvalidCastException after Clear has already emptied the object. The window starts at
        ' midnight.
        SelectCommand.Parameters("@StartDate").Value = CType(DateOfImport & " 00:00:00 AM", DateTime)

        SelectCommand.Parameters.Add("@EndDate", SqlDbType.DateTime)
        ' The window ends before the next midnight, so the whole last second of the day is returned.
        SelectCommand.Parameters("@EndDate").Value = CType(DateOfImport & " 00:00:00 AM", DateTime).AddDays(1)

        ' *** Get a DataTable with the selectcommand.
        Return Me.GetDataTable(SelectCommand)

    End Function

#End Region

#Region " Business "

    ''' <summary>
    ''' The row's check rules event.
    ''' </summary>
    ''' <param name="e">The CheckRulesEventArgs.</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub NetFlix_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)

    End Sub

    ''' <summary>
    ''' Once this handler has run, none of the typed getters except nf_id meets a DBNull.
    ''' nf_download_date takes the local time at the moment the handler runs, and GetNewReleases
    ''' later matches that value by day.
    ''' </summary>
    Private Sub NetFlix_SetDefaultValues()
        nf_description = String.Empty
        nf_download_date = DateTime.Now()
        nf_favorite = False
        nf_item_id = 0
        nf_link = String.Empty
        nf_atag = String.Empty
        nf_title = String.Empty
       
    End Sub

    ''' <summary>
    ''' Imports the new relases into the database via a DataTable
    ''' </summary>
    ''' <remarks>DataTable</remarks>
    Public Function ImportNewReleases(ByVal dtNewReleases As DataTable) As Integer

        ' Clearing first means the returned Count covers only rows added by this call.
        Me.Clear()

        ' Each feed row becomes one new row that is saved on its own. A row whose fields fail to
        ' set, or whose save does not succeed, is deleted again, so a failure inside the Try
        ' blocks drops that row rather than ending the import.
        For Each row As DataRow In dtNewReleases.Rows
            NewRow()
            Dim strNRDescriptionSplit() As String
            Dim strNRDescription As String
            ' Feed columns are read by position (NetFlixNR). A DBNull here throws outside the Try
            ' blocks, so it ends the whole import after NewRow has already run.
            strNRDescription = CStr(row(NetFlixNR.Description))
            ' Every ">" starts a new piece, so the helpers below depend on the position of each
            ' piece.
            strNRDescriptionSplit = strNRDescription.Split(CChar(">"))

            Try
                '
                ' Set the fields
                '               
                nf_title = CStr(row(NetFlixNR.Title))
                nf_link = CStr(row(NetFlixNR.Link))
                nf_description = GetNRDescription(strNRDescriptionSplit)
                nf_atag = GetNRATAG(strNRDescriptionSplit)
                ' GetNRUniqueID throws when the sixth "/" piece is missing or not numeric. The
                ' outer Catch then deletes the row before any save is attempted.
                nf_item_id = GetNRUniqueID(strNRDescriptionSplit)
                Try
                    '
                    ' Save this row
                    '
                    If Save() = SaveUndoResult.Success Then
                    Else
                        ' A save that returns anything other than Success removes the row, so it
                        ' does not count toward the returned total.
                        DeleteCurrentRow()

                    End If

                Catch ex As Exception
                    ' A save that throws is handled in this inner Catch. The outer Catch runs for
                    ' the row only if a setter or helper failed, or if this delete itself throws.
                    DeleteCurrentRow()
                End Try

            Catch ex As Exception
                DeleteCurrentRow()
            End Try

        Next

        ' Sets the sort on the rows the object holds. Count is the number of rows that survived
        ' the loop, so 10 feed rows with 2 failures return 8.
        Sort = "nf_title"
        Return Count

    End Function

    ''' <summary>
    ''' Returns the fifth piece, which is the text between the fourth and fifth "&gt;". Split drops
    ''' the "&gt;" characters, so for "p0&gt;p1&gt;p2&gt;p3&gt;Body&lt;x&gt;" piece 4 is
    ''' "Body&lt;x". Fewer than five pieces throws IndexOutOfRangeException, which the caller's
    ''' outer Catch turns into a deleted row.
    ''' </summary>
    Protected Function GetNRDescription(ByVal NRDescItems() As String) As String
        Return NRDescItems(4)
    End Function
    ''' <summary>
    ''' Rebuilds the text up to and including the third "&gt;" by rejoining pieces 0 to 2 and
    ''' restoring each "&gt;" that Split removed. For "&lt;a h&gt;&lt;i s&gt;&lt;/a&gt;more" the
    ''' pieces are "&lt;a h", "&lt;i s", "&lt;/a" and "more", and the result is "&lt;a h&gt;&lt;i
    ''' s&gt;&lt;/a&gt;".
    ''' </summary>
    Protected Function GetNRATAG(ByVal NRDescItems() As String) As String
        Return NRDescItems(0) & ">" & NRDescItems(1) & ">" & NRDescItems(2) & ">"
    End Function
    ''' <summary>
    ''' Splits piece 0 on "/" and takes the sixth piece, dropping its last two characters before
    ''' converting to Int32. If piece 0 is "a/b/c/d/e/1234xy", the sixth piece "1234xy" becomes
    ''' "1234" and then 1234. A sixth piece shorter than two characters makes Substring throw, and a
    ''' non-numeric remainder throws InvalidCastException.
    ''' </summary>
    Protected Function GetNRUniqueID(ByVal NRDescItems() As String) As Integer
        Dim strNrLinkItems() As String
        strNrLinkItems = NRDescItems(0).Split(CChar("/"))
        Return CType(strNrLinkItems(5).Substring(0, (strNrLinkItems(5).Length - 2)), Int32)
    End Function
#End Region

End Class
#End Region
