' Maps the dbo.CustomerNotes table onto a business object. Each of its six columns gets a typed
' property that reads and writes the current row, a property descriptor for data binding, and
' entries in shared lookup tables for names, database types, lengths and field enums. The shared
' constructor fills those tables and the descriptor dictionary once per process, and the
' overriding properties hand the same shared instances to the base business layer for every
' object. Each instance constructor, including the deserialization one, runs InitializeComponent
' and then AddHandlers, so the rule and default-value events are wired the same way however the
' object is created. Field security goes through a factory that builds arguments typed by the
' field enum, and an override raises the typed event with those arguments.
Imports System.ComponentModel
Imports MicroFour.StrataFrame

''' <summary>
''' Marked Serializable so instances can be serialized; the protected constructor taking
''' SerializationInfo rebuilds them.
''' </summary>
<Serializable()> _
Public Class CustomerNotes
    Inherits MicroFour.StrataFrame.Business.BusinessLayer

    ''' Base generated on 11/04/2008 14:47:57
    ''' CustomerNotes generated on 11/4/2008 10:00:08 AM

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Parameterless constructor for code or designers that create the object directly; it wires
    ''' the rule and default-value handlers after InitializeComponent.
    ''' </summary>
    <Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        AddHandlers()
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Registers the new object with the given container before initialising, so the container
    ''' tracks it with its other components; passing Nothing fails at Container.Add with a
    ''' NullReferenceException.
    ''' </summary>
    <Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyBase.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        AddHandlers()

    End Sub

    ''' <summary>
    ''' Releases the components container only on an explicit dispose (disposing True), not during
    ''' finalisation, and always passes the call to the base so its own cleanup runs.
    ''' </summary>
    <Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <Diagnostics.DebuggerNonUserCode()> Private Sub InitializeComponent()
        'Add any components that are used in your businesslayer
    End Sub
#End Region

#Region " Members "
    ''' <summary>
    ''' Passes straight through to the base; the attributes hide it from the property grid and stop
    ''' the designer from writing it into code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
            MyBase.RequiredFields = Value
        End Set
    End Property

    ''' <summary>
    ''' Same pass-through as RequiredFields, hidden from the property grid and from designer
    ''' serialization.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
            MyBase.ParentRelationship = Value
        End Set
    End Property

    ''' <summary>
    ''' Bracketed column list in the same order as CreateTableSchema, the field enum and
    ''' _AllFieldsList; adding or renaming a column means changing each of these together, along
    ''' with every table filled in the shared constructor.
    ''' </summary>
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[cn_pk],[cn_cust_pk],[cn_Subject],[cn_Note],[cn_Created],[cn_Version]"
        End Get
    End Property

    ''' <summary>
    ''' Single-column primary key, shared by all instances and returned as is by PrimaryKeyFields.
    ''' </summary>
    Private Shared _PrimaryKeyFields() As String = New String() {"cn_pk"}

    ''' <summary>
    ''' Fixed database key, the same for every instance and every call.
    ''' </summary>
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

    ''' <summary>
    ''' With TableSchema this names dbo.CustomerNotes as the table the object works against.
    ''' </summary>
    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "CustomerNotes"
        End Get
    End Property

    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property

    ''' <summary>
    ''' Builds the six in-memory columns; dca(5) sets upper bound 5, so indexes 0 through 5 give six
    ''' slots, and a seventh column would need dca(6). These .NET types must match what the typed
    ''' properties cast to, e.g. cn_Created is DateTime so its getter's CType to DateTime fits.
    ''' </summary>
    Protected Overrides Function CreateTableSchema() As DataColumn()
        Dim dca(5) As DataColumn
        dca(0) = New DataColumn("cn_pk", GetType(Int32))
        dca(1) = New DataColumn("cn_cust_pk", GetType(Int32))
        dca(2) = New DataColumn("cn_Subject", GetType(String))
        dca(3) = New DataColumn("cn_Note", GetType(String))
        dca(4) = New DataColumn("cn_Created", GetType(DateTime))
        dca(5) = New DataColumn("cn_Version", GetType(Int32))
        Return dca
    End Function

#Region " Default Methods "

    ''' <summary>
    ''' Members take values 0 to 6 in declaration order, so CUSTOM_FIELD is 6; _FieldEnums maps each
    ''' column name and CUSTOM_FIELD to these values, and GetFieldEnumType hands this type to the
    ''' base.
    ''' </summary>
    Public Enum CustomerNotesFieldNames
''' <summary>
''' cn_pk_desc
''' </summary>
        cn_pk
''' <summary>
''' cn_cust_pk_desc
''' </summary>
        cn_cust_pk
''' <summary>
''' cn_Subject_desc
''' </summary>
        cn_Subject
''' <summary>
''' cn_Note_desc
''' </summary>
        cn_Note
''' <summary>
''' cn_Created_desc
''' </summary>
        cn_Created
''' <summary>
''' cn_Version_desc
''' </summary>
        cn_Version
''' <summary>
''' If you need to specify a Custom Field in calls to CheckFieldSecurity(), use this enum value.
''' </summary>
        CUSTOM_FIELD
    End Enum


    ''' <summary>
    ''' Enum overload lets rule code name a field without a string; it forwards the enum value to
    ''' the base unchanged, as the string overload below forwards the name.
    ''' </summary>
    Protected Overloads Sub AddBrokenRule(ByVal Field As CustomerNotesFieldNames, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub
    Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub

    ''' <summary>
    ''' Like AddBrokenRule, but the second argument is a key for looking up the message rather than
    ''' the message text; both overloads forward unchanged.
    ''' </summary>
    Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As CustomerNotesFieldNames, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub
    Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub

    ''' <summary>
    ''' This field and the five like it below are shared and filled once by the shared constructor;
    ''' each override returns the same instance to every object, so changing an entry affects all
    ''' CustomerNotes objects.
    ''' </summary>
    Private Shared _AllFieldsList As Generic.List(Of String)
    Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property

    Private Shared _FieldDbTypes As Generic.Dictionary(Of String, System.Data.DbType)
    Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other shared tables this one also holds CUSTOM_FIELD, so it has seven entries
    ''' rather than six.
    ''' </summary>
    Private Shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
    Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
        Get
            Return _FieldEnums
        End Get
    End Property

    ''' <summary>
    ''' Lengths per column: 0 for the integer and date columns, 512 for cn_Subject and -1 for
    ''' cn_Note, as set in the shared constructor.
    ''' </summary>
    Private Shared _FieldLengths As Generic.Dictionary(Of String, Integer)
    Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, System.Int32)
        Get
            Return _FieldLengths
        End Get
    End Property

    Private Shared _FieldNativeDbTypes As Generic.Dictionary(Of String, Integer)
    Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property

    ''' <summary>
    ''' Created in the shared constructor with no entries, so no column has a permission key listed
    ''' here.
    ''' </summary>
    Private Shared _FieldPermissionKeys As Generic.Dictionary(Of String, String)
    Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, System.String)
        Get
            Return _FieldPermissionKeys
        End Get
    End Property

#Region " Public Properties "


    ''' <summary>
    ''' cn_pk desc
    ''' </summary>
    ''' <value>cn_pk</value>
    ''' <returns>Int32</returns>
    ''' <remarks></remarks>
    <Browsable(False), Description("cn_pk"), _
           DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
           UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
    Public Property cn_pk() As Int32
        Get
            ' Each typed property reads and writes the base's current row by column name, so after
            ' the base moves to another row the same property returns that row's value.
            Return CType(Me.CurrentRow("cn_pk"), Int32)
        End Get
        Set(ByVal Value As Int32)
            ' The column name string must match CreateTableSchema exactly; the DataRow indexer
            ' throws ArgumentException for a name the table lacks.
            Me.CurrentRow("cn_pk") = Value
        End Set
    End Property

    ''' <summary>
    ''' cn_cust_pk desc
    ''' </summary>
    ''' <value>cn_cust_pk</value>
    ''' <returns>Int32</returns>
    ''' <remarks></remarks>
    <Browsable(False), Description("cn_cust_pk"), _
           DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
           UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
    Public Property cn_cust_pk() As Int32
        Get
            Return CType(Me.CurrentRow("cn_cust_pk"), Int32)
        End Get
        Set(ByVal Value As Int32)
            Me.CurrentRow("cn_cust_pk") = Value
        End Set
    End Property

    ''' <summary>
    ''' cn_Subject desc
    ''' </summary>
    ''' <value>cn_Subject</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    <Browsable(False), Description("cn_Subject"), _
           DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
           UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
    Public Property cn_Subject() As String
        Get
            ' cn_Subject is kept as a non-Unicode string (AnsiString and VarChar in the shared
            ' tables) with length 512 in _FieldLengths.
            Return CType(Me.CurrentRow("cn_Subject"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("cn_Subject") = Value
        End Set
    End Property

    ''' <summary>
    ''' cn_Note desc
    ''' </summary>
    ''' <value>cn_Note</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    <Browsable(False), Description("cn_Note"), _
           DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
           UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
    Public Property cn_Note() As String
        Get
            ' cn_Note uses the same string types as cn_Subject but has -1 in _FieldLengths.
            Return CType(Me.CurrentRow("cn_Note"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("cn_Note") = Value
        End Set
    End Property

    ''' <summary>
    ''' cn_Created desc
    ''' </summary>
    ''' <value>cn_Created</value>
    ''' <returns>DateTime</returns>
    ''' <remarks></remarks>
    <Browsable(False), Description("cn_Created"), _
           DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
           UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
    Public Property cn_Created() As DateTime
        Get
            ' The DataColumn for cn_Created is typed DateTime, which this getter and setter rely
            ' on.
            Return CType(Me.CurrentRow("cn_Created"), DateTime)
        End Get
        Set(ByVal Value As DateTime)
            Me.CurrentRow("cn_Created") = Value
        End Set
    End Property

    ''' <summary>
    ''' cn_Version desc
    ''' </summary>
    ''' <value>cn_Version</value>
    ''' <returns>Int32</returns>
    ''' <remarks></remarks>
    <Browsable(False), Description("cn_Version"), _
           DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
           UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
    Public Property cn_Version() As Int32
        Get
            Return CType(Me.CurrentRow("cn_Version"), Int32)
        End Get
        Set(ByVal Value As Int32)
            Me.CurrentRow("cn_Version") = Value
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Lets the base map field names to CustomerNotesFieldNames values, matching the entries in
    ''' _FieldEnums.
    ''' </summary>
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(CustomerNotesFieldNames)
    End Function

    ''' <summary>
    ''' Factory the base uses to build security arguments; creating the generic arguments typed by
    ''' CustomerNotesFieldNames is what lets OnCheckFieldSecurity cast them back.
    ''' </summary>
    Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, _
                                                                 ByVal Perm As Security.PermissionInfo) As Business.CheckFieldSecurityEventArgsBase
        Return New Microfour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomerNotesFieldNames)(Field, CustomField, PermissionKey, Perm)
    End Function
    ''' <summary>
    ''' Handlers receive arguments typed by CustomerNotesFieldNames, so they can compare against
    ''' enum members rather than strings.
    ''' </summary>
    Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomerNotesFieldNames))
    Protected Overrides Sub OnCheckFieldSecurity(ByVal e As Business.CheckFieldSecurityEventArgsBase)
        ' The CType expects e to be the generic type built by CreateNewFieldSecurityEventArgs;
        ' arguments of another type would raise InvalidCastException before any handler runs. With
        ' no handlers attached, RaiseEvent does nothing.
        RaiseEvent CheckFieldSecurity(Me, CType(e, MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomerNotesFieldNames)))
    End Sub

#End Region

#Region " PropertyDescriptors "
    ''' <summary>
    ''' Binding descriptor for cn_pk; the five descriptor classes below follow the same pattern for
    ''' their own columns and types.
    ''' </summary>
    Private Class Field_cn_pk_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As Type
        Public Sub New()
            ' The name passed to the base must match the key this descriptor is registered under
            ' in the shared constructor.
            MyBase.New("cn_pk")
            _PropertyType = GetType(Int32)
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            ' Goes through the typed property, so the value comes from the component's current
            ' row; component must be a CustomerNotes or the cast throws InvalidCastException.
            Return CType(component, CustomerNotes).cn_pk
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' Value must convert to Int32: a boxed Integer 42 stores 42, while a non-numeric
            ' string fails in CType.
            CType(component, CustomerNotes).cn_pk = CType(Value, Int32)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                ' Reads the outer class's shared _ComponentType, so every descriptor reports
                ' CustomerNotes as its component.
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cn_cust_pk_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As Type
        Public Sub New()
            MyBase.New("cn_cust_pk")
            _PropertyType = GetType(Int32)
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomerNotes).cn_cust_pk
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomerNotes).cn_cust_pk = CType(Value, Int32)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cn_Subject_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As Type
        Public Sub New()
            MyBase.New("cn_Subject")
            _PropertyType = GetType(String)
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomerNotes).cn_Subject
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType of Nothing to String gives Nothing, which is then written into the current
            ' row.
            CType(component, CustomerNotes).cn_Subject = CType(Value, String)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cn_Note_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As Type
        Public Sub New()
            MyBase.New("cn_Note")
            _PropertyType = GetType(String)
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomerNotes).cn_Note
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomerNotes).cn_Note = CType(Value, String)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cn_Created_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As Type
        Public Sub New()
            MyBase.New("cn_Created")
            _PropertyType = GetType(DateTime)
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomerNotes).cn_Created
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' Value goes through the VB conversion to DateTime before reaching the row, so it must
            ' be a date or convertible to one.
            CType(component, CustomerNotes).cn_Created = CType(Value, DateTime)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class
    Private Class Field_cn_Version_Descriptor
        Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
        Private _PropertyType As Type
        Public Sub New()
            MyBase.New("cn_Version")
            _PropertyType = GetType(Int32)
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, CustomerNotes).cn_Version
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, CustomerNotes).cn_Version = CType(Value, Int32)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Shared flag behind AreCustomDescriptorsEvaluated; it starts False and becomes True on the
    ''' first read.
    ''' </summary>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
    ''' <summary>
    ''' Type returned by each nested descriptor's ComponentType.
    ''' </summary>
    Private Shared ReadOnly _ComponentType As Type = GetType(CustomerNotes)
    ''' <summary>
    ''' Field initializers run before the shared constructor body, so the dictionary already exists
    ''' when the Adds there run; 11 is only the initial capacity, and six descriptors are added.
    ''' </summary>
    Private Shared _PropertyDescriptors As Business.PropertyDescriptorDictionary = _
                                  New Business.PropertyDescriptorDictionary(11)

    ''' <summary>
    ''' Reading this property also sets the flag: the first read in the process returns False and
    ''' every later read, from any instance, returns True. Trace: flag False, store True, return
    ''' False; next read, flag True, return True. A read from a debugger or a log also counts as the
    ''' first read.
    ''' </summary>
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            Dim flag As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return flag
        End Get
    End Property

    ''' <summary>
    ''' Returns the shared dictionary filled in the shared constructor, keyed by column name.
    ''' </summary>
    Protected Overrides ReadOnly Property PropertyDescriptors() As Business.PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

    ''' <summary>
    ''' Runs once per process before the type is first used and fills every shared table with the
    ''' same six column names. Dictionary.Add throws ArgumentException on a duplicate key, so each
    ''' name may appear only once per table.
    ''' </summary>
    Shared Sub New()
        _PropertyDescriptors.Add("cn_pk", New Field_cn_pk_Descriptor)
        _PropertyDescriptors.Add("cn_cust_pk", New Field_cn_cust_pk_Descriptor)
        _PropertyDescriptors.Add("cn_Subject", New Field_cn_Subject_Descriptor)
        _PropertyDescriptors.Add("cn_Note", New Field_cn_Note_Descriptor)
        _PropertyDescriptors.Add("cn_Created", New Field_cn_Created_Descriptor)
        _PropertyDescriptors.Add("cn_Version", New Field_cn_Version_Descriptor)

        _AllFieldsList = New Generic.List(Of String)(6)
        _AllFieldsList.Add("cn_pk")
        _AllFieldsList.Add("cn_cust_pk")
        _AllFieldsList.Add("cn_Subject")
        _AllFieldsList.Add("cn_Note")
        _AllFieldsList.Add("cn_Created")
        _AllFieldsList.Add("cn_Version")

        ' AnsiString marks cn_Subject and cn_Note as non-Unicode strings, matching the VarChar
        ' native types below.
        _FieldDbTypes = New Generic.Dictionary(Of String, System.Data.DbType)(6)
        _FieldDbTypes.Add("cn_pk", System.Data.DbType.Int32)
        _FieldDbTypes.Add("cn_cust_pk", System.Data.DbType.Int32)
        _FieldDbTypes.Add("cn_Subject", System.Data.DbType.AnsiString)
        _FieldDbTypes.Add("cn_Note", System.Data.DbType.AnsiString)
        _FieldDbTypes.Add("cn_Created", System.Data.DbType.DateTime)
        _FieldDbTypes.Add("cn_Version", System.Data.DbType.Int32)

        _FieldEnums = New MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary(7)
        _FieldEnums.Add("cn_pk", CustomerNotesFieldNames.cn_pk)
        _FieldEnums.Add("cn_cust_pk", CustomerNotesFieldNames.cn_cust_pk)
        _FieldEnums.Add("cn_Subject", CustomerNotesFieldNames.cn_Subject)
        _FieldEnums.Add("cn_Note", CustomerNotesFieldNames.cn_Note)
        _FieldEnums.Add("cn_Created", CustomerNotesFieldNames.cn_Created)
        _FieldEnums.Add("cn_Version", CustomerNotesFieldNames.cn_Version)
        _FieldEnums.Add("CUSTOM_FIELD", CustomerNotesFieldNames.CUSTOM_FIELD)

        ' Integer and date columns get 0 here; only the two string columns carry a nonzero value.
        _FieldLengths = New Generic.Dictionary(Of String, Integer)(6)
        _FieldLengths.Add("cn_pk", 0)
        _FieldLengths.Add("cn_cust_pk", 0)
        _FieldLengths.Add("cn_Subject", 512)
        _FieldLengths.Add("cn_Note", -1)
        _FieldLengths.Add("cn_Created", 0)
        _FieldLengths.Add("cn_Version", 0)

        ' Columns of the same DbType share a SqlDbType: Int for the Int32 columns, VarChar for the
        ' AnsiString ones, DateTime for the DateTime one. A new column should copy the SqlDbType
        ' used by its DbType.
        _FieldNativeDbTypes = New Generic.Dictionary(Of String, Integer)(6)
        ' SqlDbType values are stored as their Integer values because the dictionary's value type
        ' is Integer.
        _FieldNativeDbTypes.Add("cn_pk", System.Data.SqlDbType.Int)
        _FieldNativeDbTypes.Add("cn_cust_pk", System.Data.SqlDbType.Int)
        _FieldNativeDbTypes.Add("cn_Subject", System.Data.SqlDbType.VarChar)
        _FieldNativeDbTypes.Add("cn_Note", System.Data.SqlDbType.VarChar)
        _FieldNativeDbTypes.Add("cn_Created", System.Data.SqlDbType.DateTime)
        _FieldNativeDbTypes.Add("cn_Version", System.Data.SqlDbType.Int)

        _FieldPermissionKeys = New Generic.Dictionary(Of String, String)(6)
    End Sub

    ''' <summary>
    ''' Deserialization constructor: the base restores state from info, then the same
    ''' InitializeComponent and AddHandlers calls run as in the other constructors, so a
    ''' deserialized object gets the same handlers as one built with New.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)

        'Required for Windows.Forms Class Composition Designer support
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        AddHandlers()
    End Sub
#Region " Business Rules "
    ''' <summary>
    ''' Called once by each constructor; calling it again would attach each handler a second time,
    ''' and each would then run twice per event.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler CheckRulesOnCurrentRow, AddressOf CustomerNotes_CheckRulesOnCurrentRow
        AddHandler SetDefaultValues, AddressOf CustomerNotes_SetDefaultValues
    End Sub
    ''' <summary>
    ''' Handler attached to CheckRulesOnCurrentRow by AddHandlers; rule code here would report
    ''' problems through the AddBrokenRule or AddBrokenRuleByKey overloads.
    ''' </summary>
    Private Sub CustomerNotes_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)
        'Put your custom code here to check you business rules on the Current Row.  This Sub will be called everytime a value in a column changes,
        'and Save.
    End Sub
    ''' <summary>
    ''' Handler attached to SetDefaultValues by AddHandlers; values set here would go through the
    ''' typed properties into the current row.
    ''' </summary>
    Private Sub CustomerNotes_SetDefaultValues()
        'Put your code here to set default values on the current row of the table.
    End Sub
#End Region


#End Region

#End Region

End Class
