''' <summary>
''' Maps an order-items table to a business object. Six typed properties read and write columns of
''' the base class's current row. The same six columns are declared again as a table schema, a
''' bracketed column list, type and length maps, an enumeration and property descriptors, and a new
''' column appears in each of these parallel lists in the same order. A shared constructor fills the
''' maps once per type, so every instance shares them and the overriding properties just return
''' them. Each instance constructor attaches the rule and default-value handlers. Field-security
''' checks build a typed argument in CreateNewFieldSecurityEventArgs, which OnCheckFieldSecurity
''' casts back and raises as CheckFieldSecurity.
''' </summary>
<Serializable()> _
Public Class OrderItems
	Inherits MicroFour.StrataFrame.Business.BusinessLayer

#Region " Construction "

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		' AddHandlers runs after InitializeComponent in each constructor, so an instance has both
		' handlers attached once, whichever constructor built it.
		AddHandlers()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New()
		' Adding the object to the supplied container means the container disposes it along with
		' its other components; a Nothing container throws NullReferenceException here, before any
		' handler is attached.
		Container.Add(Me)
		InitializeComponent()
		AddHandlers()
	End Sub

	''' <summary>
	''' Deserialization constructor: the base rebuilds its state from info and context, and then the
	''' same component and handler setup as the other constructors runs.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info, context)
		InitializeComponent()
		AddHandlers()
	End Sub

	''' <summary>
	''' Attaching a handler twice would make it run twice per event, so each constructor calls this
	''' exactly once.
	''' </summary>
	Private Sub AddHandlers()
		AddHandler CheckRulesOnCurrentRow, AddressOf Me.OrderItems_CheckRulesOnCurrentRow
		AddHandler SetDefaultValues, AddressOf Me.OrderItems_SetDefaultValues
	End Sub


#End Region

#Region " Validation Rules "

	''' <summary>
	''' Handler for the base class's per-row rule check. Its body is empty, so the current row
	''' raises no broken rules here. Any rules added here would report through the AddBrokenRule
	''' overloads below.
	''' </summary>
	Private Sub OrderItems_CheckRulesOnCurrentRow( _
	ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)
  End Sub

#End Region

#Region " Default Values "

	''' <summary>
	''' Handler for the base class's default-values event; it has no body, so new rows get no values
	''' from this class.
	''' </summary>
	Private Sub OrderItems_SetDefaultValues()
	End Sub

#End Region

#Region " Windows Form Designer generated code "

  ''' <summary>
	'''Disposes of BO by calling Base class
	'''</summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Owned components are released only when disposing is True; a False call skips them and goes
    ' straight to the base.
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    ' The base dispose runs in both cases and always last, after the owned components.
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Component Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Component Designer
  'It can be modified using the Component Designer.  Do not modify it
  'using the code editor.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Sub InitializeComponent()
    'Do Not add any Component generated code here
  End Sub

#End Region

#Region " Public Properties "
	''' <summary>
	''' Overridden only to re-apply attributes: Browsable(False) hides it from the property grid and
	''' Hidden keeps the designer from writing it into generated code. Get and set pass straight to
	''' the base.
	''' </summary>
	<System.ComponentModel.Browsable(False), _
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
		Get
			Return MyBase.RequiredFields
		End Get
		Set(ByVal Value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
			MyBase.RequiredFields = Value
		End Set
	End Property

	''' <summary>
	''' Specifies the relationship of the business object to its parent.
	''' </summary>
	<System.ComponentModel.Browsable(False), _
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
		Get
			' Same pass-through as RequiredFields, hidden from the designer in the same way.
			Return MyBase.ParentRelationship
		End Get
		Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
			MyBase.ParentRelationship = Value
		End Set
	End Property

  ''' <summary>
  ''' Returns one comma-separated string of bracketed column names, in the same order as the schema
  ''' columns and the field enumeration. The brackets keep each name a literal identifier in SQL
  ''' Server syntax.
  ''' </summary>
  Protected Overrides ReadOnly Property AllFieldNames() As String
    Get
      Return "[orit_pk],[orit_or_pk],[orit_prod_pk],[orit_Quantity],[orit_Created]," & _
        "[orit_Version]"
    End Get
  End Property

  ''' <summary>
  ''' This method returns the name of the database. 
  ''' </summary>
  ''' <returns>A String representing the object database type value.</returns>
  Public Overrides ReadOnly Property Database() As String
    Get
      ' Fixed name of the database the object reads and writes; every instance returns the same
      ' value.
      Return "StrataFrameSample"
    End Get
  End Property

  ''' <summary>
  ''' Shared single-element array; the property returns this same array object to every caller, so
  ''' its one entry names the key column for all instances.
  ''' </summary>
  Private Shared _PrimaryKeyFields As String() = New String() {"orit_pk"}
  ''' <summary>
  ''' This method returns the primary key collection of the business layer object.
  ''' </summary>
  Public Overrides ReadOnly Property PrimaryKeyFields() As String()
    Get
      Return _PrimaryKeyFields
    End Get
  End Property

	''' <summary>
	''' This method overrides the base TableName property.
	''' </summary>
	Public Overrides ReadOnly Property TableName() As String
		Get
			Return "OrderItems"
		End Get
	End Property

	''' <summary>
	''' Table schema name for the Business layer 
	''' </summary>
	Public Overrides ReadOnly Property TableSchema() As String
		Get
			' With TableName this gives the two-part table name dbo.OrderItems.
			Return "dbo"
		End Get
	End Property

	''' <summary>
	''' Creates the table schema to be used when creating the internal database tables.
	''' </summary>
	Protected Overrides Function CreateTableSchema() As DataColumn()
		' cols(5) declares an upper bound of 5, so the array holds six columns at indexes 0
		' through 5, one per field in enumeration order.
		Dim cols(5) As DataColumn
		cols(0) = New DataColumn("orit_pk", GetType(System.Int32))
		cols(1) = New DataColumn("orit_or_pk", GetType(System.Int32))
		cols(2) = New DataColumn("orit_prod_pk", GetType(System.Int32))
		' Quantity is held as Double, matching the Float native type and the Double DbType set in
		' the shared constructor, so a fractional quantity such as 2.5 fits.
		cols(3) = New DataColumn("orit_Quantity", GetType(System.Double))
		cols(4) = New DataColumn("orit_Created", GetType(System.DateTime))
		cols(5) = New DataColumn("orit_Version", GetType(System.Int32))
		Return cols
	End Function
  
#Region " AddBrokenRule "

  ''' <summary>
  ''' Overrides call the base class
  ''' </summary>
  ''' <param name="Field">A field defined in the field enums.</param>
  ''' <param name="ErrorMessage">A message that specifics the error just detected.</param>
  Protected Overloads Sub AddBrokenRule(ByVal Field As OrderItemsFieldNames, ByVal ErrorMessage As String)
    ' Enum overload: callers can name only this object's own fields, and the value is passed to
    ' the base unchanged.
    MyBase.AddBrokenRule(Field, ErrorMessage)
  End Sub

  ''' <summary>
  ''' Overrides call the base class
  ''' </summary>
  ''' <param name="FieldName">A string containing the name of a field</param>
  ''' <param name="ErrorMessage">A message that specifics the error just detected.</param>
  Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
    ' String overload for names outside the enumeration; the name is forwarded as given, with no
    ' check in this class.
    MyBase.AddBrokenRule(FieldName, ErrorMessage)
  End Sub
#End Region

#Region " AddBrokenRuleByKey "

  ''' <summary>
  ''' Overrides call the base class
  ''' </summary>
  ''' <param name="Field">A field defined in the field enums.</param>
  ''' <param name="ErrorMessageKey">An error Message key that specifics the error just detected.</param>
  Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As OrderItemsFieldNames, ByVal ErrorMessageKey As String)
    ' Same pairing as AddBrokenRule, but it forwards an error-message key instead of message text.
    MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
  End Sub

  ''' <summary>
  ''' Overrides call the base class
  ''' </summary>
  ''' <param name="FieldName">A string containing the name of a field</param>
  ''' <param name="ErrorMessageKey">An error Message key that specifics the error just detected.</param>
  Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
    MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
  End Sub

#End Region

  ''' <summary>
  ''' Filled once in the shared constructor; every instance returns this same list, so a change made
  ''' through one object is seen by all.
  ''' </summary>
  Private Shared _AllFieldsList As System.Collections.Generic.List(Of String)
  ''' <summary>
  ''' Gets a list containing all of the fields for the object.
  ''' </summary>
  Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
    Get
      Return _AllFieldsList
    End Get
  End Property

  ''' <summary>
  ''' Maps each column name to its provider-neutral DbType, alongside the SQL Server types in
  ''' FieldNativeDbTypes.
  ''' </summary>
  Private Shared _FieldDbTypes As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
  ''' <summary>
  ''' Returns a list containing all of the different Field Database Types
  ''' </summary>
  Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
    Get
      Return _FieldDbTypes
    End Get
  End Property

  ''' <summary>
  ''' Holds CUSTOM_FIELD as well as the six columns, so it has seven entries where the other maps
  ''' have six.
  ''' </summary>
  Private Shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
  ''' <summary>
  ''' Returns a list containing all of the different Field Enums
  ''' </summary>
  Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
    Get
      Return _FieldEnums
    End Get
  End Property

  Private Shared _FieldLengths As System.Collections.Generic.Dictionary(Of String, Integer)
  ''' <summary>
  ''' Returns a list containing all of the different Field Lengths
  ''' </summary>
  Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
    Get
      Return _FieldLengths
    End Get
  End Property

  Private Shared _FieldNativeDbTypes As System.Collections.Generic.Dictionary(Of String, Integer)
  ''' <summary>
  ''' Returns a list containing all of the different Field Database Native Types
  ''' </summary>
  Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
    Get
      Return _FieldNativeDbTypes
    End Get
  End Property

  ''' <summary>
  ''' Created empty in the shared constructor and never filled in this class, so no field here has a
  ''' permission key of its own.
  ''' </summary>
  Private Shared _FieldPermissionKeys As System.Collections.Generic.Dictionary(Of String, String)
  ''' <summary>
  ''' Returns a list containing all of the different Field Permission Keys
  ''' </summary>
  Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, String)
    Get
      Return _FieldPermissionKeys
    End Get
  End Property

#Region " Public Fields "

  ''' <summary>
  ''' Declares the Field orit_pk of type int
  ''' </summary>
  <System.ComponentModel.Description("orit_pk")> _
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  <System.ComponentModel.Browsable(False)> _
  <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
  Public Property orit_pk() As Integer
    Get
      ' Reads the column from the base class's current row and converts it with CInt. A DBNull
      ' value there makes the conversion throw InvalidCastException rather than return 0.
      Return CInt(CurrentRow("orit_pk"))
    End Get
    Set(ByVal Value As Integer)
      ' The write goes straight into the current row, with no range or rule check in this class.
      CurrentRow("orit_pk") = Value
    End Set
  End Property

  ''' <summary>
  ''' Declares the Field orit_or_pk of type int
  ''' </summary>
  <System.ComponentModel.Description("orit_or_pk")> _
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  <System.ComponentModel.Browsable(False)> _
  <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
  Public Property orit_or_pk() As Integer
    Get
      Return CInt(CurrentRow("orit_or_pk"))
    End Get
    Set(ByVal Value As Integer)
      CurrentRow("orit_or_pk") = Value
    End Set
  End Property

  ''' <summary>
  ''' Declares the Field orit_prod_pk of type int
  ''' </summary>
  <System.ComponentModel.Description("orit_prod_pk")> _
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  <System.ComponentModel.Browsable(False)> _
  <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
  Public Property orit_prod_pk() As Integer
    Get
      Return CInt(CurrentRow("orit_prod_pk"))
    End Get
    Set(ByVal Value As Integer)
      CurrentRow("orit_prod_pk") = Value
    End Set
  End Property

  ''' <summary>
  ''' Declares the Field orit_Quantity of type float
  ''' </summary>
  <System.ComponentModel.Description("orit_Quantity")> _
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  <System.ComponentModel.Browsable(False)> _
  <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
  Public Property orit_Quantity() As Double
    Get
      ' CDbl converts the stored value; an integer stored there, such as 3, comes back as 3.0.
      Return CDbl(CurrentRow("orit_Quantity"))
    End Get
    Set(ByVal Value As Double)
      CurrentRow("orit_Quantity") = Value
    End Set
  End Property

  ''' <summary>
  ''' Declares the Field orit_Created of type DateTime
  ''' </summary>
  <System.ComponentModel.Description("orit_Created")> _
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  <System.ComponentModel.Browsable(False)> _
  <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
  Public Property orit_Created() As Date
    Get
      ' As with the other getters, CDate of DBNull throws InvalidCastException.
      Return CDate(CurrentRow("orit_Created"))
    End Get
    Set(ByVal Value As Date)
      CurrentRow("orit_Created") = Value
    End Set
  End Property

  ''' <summary>
  ''' Declares the Field orit_Version of type int
  ''' </summary>
  <System.ComponentModel.Description("orit_Version")> _
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  <System.ComponentModel.Browsable(False)> _
  <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
  Public Property orit_Version() As Integer
    Get
      ' Read like the other Integer columns; nothing in this class sets or increments it.
      Return CInt(CurrentRow("orit_Version"))
    End Get
    Set(ByVal Value As Integer)
      CurrentRow("orit_Version") = Value
    End Set
  End Property

#End Region

  ' Represents the different fields using a enumeration list.

#Region " Field Enumeration "

	''' <summary>
	''' Values are numbered from 0 in declaration order: orit_pk is 0, orit_Version is 5 and
	''' CUSTOM_FIELD is 6. The first six match the schema indexes in CreateTableSchema.
	''' </summary>
	Public Enum OrderItemsFieldNames
    [orit_pk]
    [orit_or_pk]
    [orit_prod_pk]
    [orit_Quantity]
    [orit_Created]
    [orit_Version]
    ''' <summary>
    ''' Has no column behind it; the shared constructor maps it only in the field-enum dictionary.
    ''' </summary>
    [CUSTOM_FIELD]
  End Enum

#End Region

	''' <summary>
	''' Tells the base which enumeration names this object's fields, so generic field lookups use
	''' OrderItemsFieldNames.
	''' </summary>
	Public Overrides Function GetFieldEnumType() As System.Type
		Return GetType(OrderItemsFieldNames)
	End Function

	Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase
		' Builds the typed argument that OnCheckFieldSecurity later casts back. The two have to
		' agree on the generic type, or that cast fails.
		Return New MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of OrderItemsFieldNames)(Field, CustomField, PermissionKey, Perm)
	End Function

	''' <summary>
	''' Typed event, so handlers receive the field as OrderItemsFieldNames rather than a bare
	''' System.Enum.
	''' </summary>
	Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of OrderItemsFieldNames))

	Protected Overrides Sub OnCheckFieldSecurity(ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase)
		' CType throws InvalidCastException if e is not the typed argument; RaiseEvent with no
		' handlers attached does nothing.
		RaiseEvent CheckFieldSecurity(Me, CType(e, MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of OrderItemsFieldNames)))
	End Sub

#Region " Custom Property Descriptors "

	''' <summary>
	''' Shared across all instances, so evaluation is tracked once per type, not once per object.
	''' </summary>
	Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
	Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
		Get
			' The getter also sets the flag. The first read in the process returns False and every
			' later read, from any instance, returns True. For example, the first caller sees
			' False and evaluates the descriptors, and a second caller sees True.
			Dim ReturnVal As Boolean = _AreCustomDescriptorsEvaluated
			_AreCustomDescriptorsEvaluated = True
			Return ReturnVal
		End Get
	End Property

	''' <summary>
	''' Returned by every descriptor's ComponentType, so all six descriptors report OrderItems as
	''' their owner.
	''' </summary>
	Private Shared _ComponentType As System.Type = GetType(OrderItems)
	''' <summary>
	''' Keyed by field name with one descriptor per column, and shared by all instances.
	''' </summary>
	Private Shared _PropertyDescriptors As New MicroFour.StrataFrame.Business.PropertyDescriptorDictionary(11)

	Protected Overrides ReadOnly Property PropertyDescriptors() As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
		Get
			Return _PropertyDescriptors
		End Get
	End Property

  ''' <summary>
  ''' Runs once before the type is first used. Dictionary.Add throws ArgumentException on a repeated
  ''' key, so each name is added only once per map.
  ''' </summary>
  Shared Sub New()
    ' Each key matches the name passed to that descriptor's base constructor and the property it
    ' reads.
    _PropertyDescriptors.Add("orit_pk", New Field_orit_pk_Descriptor)
    _PropertyDescriptors.Add("orit_or_pk", New Field_orit_or_pk_Descriptor)
    _PropertyDescriptors.Add("orit_prod_pk", New Field_orit_prod_pk_Descriptor)
    _PropertyDescriptors.Add("orit_Quantity", New Field_orit_Quantity_Descriptor)
    _PropertyDescriptors.Add("orit_Created", New Field_orit_Created_Descriptor)
    _PropertyDescriptors.Add("orit_Version", New Field_orit_Version_Descriptor)

    ' The capacity of 6 matches the six real columns; CUSTOM_FIELD is not listed here.
    _AllFieldsList = New System.Collections.Generic.List(Of String)(6)
    _AllFieldsList.Add("orit_pk")
    _AllFieldsList.Add("orit_or_pk")
    _AllFieldsList.Add("orit_prod_pk")
    _AllFieldsList.Add("orit_Quantity")
    _AllFieldsList.Add("orit_Created")
    _AllFieldsList.Add("orit_Version")

    _FieldDbTypes = New System.Collections.Generic.Dictionary(Of String, System.Data.DbType)(6)
    _FieldDbTypes.Add("orit_pk", System.Data.DbType.Int32)
    _FieldDbTypes.Add("orit_or_pk", System.Data.DbType.Int32)
    _FieldDbTypes.Add("orit_prod_pk", System.Data.DbType.Int32)
    _FieldDbTypes.Add("orit_Quantity", System.Data.DbType.Double)
    _FieldDbTypes.Add("orit_Created", System.Data.DbType.DateTime)
    _FieldDbTypes.Add("orit_Version", System.Data.DbType.Int32)

    ' Capacity 7 because CUSTOM_FIELD is added alongside the six columns.
    _FieldEnums = New MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary(7)
    _FieldEnums.Add("orit_pk", OrderItems.OrderItemsFieldNames.orit_pk)
    _FieldEnums.Add("orit_or_pk", OrderItems.OrderItemsFieldNames.orit_or_pk)
    _FieldEnums.Add("orit_prod_pk", OrderItems.OrderItemsFieldNames.orit_prod_pk)
    _FieldEnums.Add("orit_Quantity", OrderItems.OrderItemsFieldNames.orit_Quantity)
    _FieldEnums.Add("orit_Created", OrderItems.OrderItemsFieldNames.orit_Created)
    _FieldEnums.Add("orit_Version", OrderItems.OrderItemsFieldNames.orit_Version)
    _FieldEnums.Add("CUSTOM_FIELD", OrderItems.OrderItemsFieldNames.CUSTOM_FIELD)

    ' Every length is 0; all six columns are fixed-size integer, float or datetime types with no
    ' text length to record.
    _FieldLengths = New System.Collections.Generic.Dictionary(Of String, Integer)(6)
    _FieldLengths.Add("orit_pk", 0)
    _FieldLengths.Add("orit_or_pk", 0)
    _FieldLengths.Add("orit_prod_pk", 0)
    _FieldLengths.Add("orit_Quantity", 0)
    _FieldLengths.Add("orit_Created", 0)
    _FieldLengths.Add("orit_Version", 0)

    ' Each field gets one SqlDbType here, and every Int32 field gets the same one. A new column needs
    ' an entry here as well.
    _FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String, Integer)(6)
    _FieldNativeDbTypes.Add("orit_pk", System.Data.SqlDbType.Int)
    _FieldNativeDbTypes.Add("orit_or_pk", System.Data.SqlDbType.Int)
    _FieldNativeDbTypes.Add("orit_prod_pk", System.Data.SqlDbType.Int)
    _FieldNativeDbTypes.Add("orit_Quantity", System.Data.SqlDbType.Float)
    _FieldNativeDbTypes.Add("orit_Created", System.Data.SqlDbType.DateTime)
    _FieldNativeDbTypes.Add("orit_Version", System.Data.SqlDbType.Int)

    _FieldPermissionKeys = New System.Collections.Generic.Dictionary(Of String, String)(6)
  End Sub

  ''' <summary>
  ''' Lets data binding read and write orit_pk through the typed property instead of the row
  ''' directly. The five descriptor classes below follow the same pattern for their own columns.
  ''' </summary>
  Private Class Field_orit_pk_Descriptor
    Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
    ''' <summary>
    ''' Type reported to binding; it matches the Integer type of the property.
    ''' </summary>
    Private _PropertyType As System.Type = GetType(Int32)

    Public Sub New()
      MyBase.New("orit_pk")
    End Sub

    Public Overrides Function GetValue(ByVal component As Object) As Object
      ' Casts the component to OrderItems, so any other object throws InvalidCastException. The
      ' read goes through the typed getter and its CInt conversion.
      Return CType(component, OrderItems).orit_pk
    End Function

    Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
      ' CType from Object uses the runtime conversion, so the string "12" sets 12 and Nothing sets
      ' 0.
      CType(component, OrderItems).orit_pk = CType(Value, Int32)
    End Sub

    Public Overrides ReadOnly Property PropertyType() As System.Type
      Get
        Return _PropertyType
      End Get
    End Property

    ''' <summary>
    ''' Reads the outer class's shared type field, which a nested class can reach even though the
    ''' field is Private.
    ''' </summary>
    Public Overrides ReadOnly Property ComponentType() As System.Type
      Get
        Return _ComponentType
      End Get
    End Property
  End Class

  Private Class Field_orit_or_pk_Descriptor
    Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
    Private _PropertyType As System.Type = GetType(Int32)

    Public Sub New()
      MyBase.New("orit_or_pk")
    End Sub

    Public Overrides Function GetValue(ByVal component As Object) As Object
      ' Reads through orit_or_pk's getter, with the same DBNull behaviour as the property.
      Return CType(component, OrderItems).orit_or_pk
    End Function

    Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
      CType(component, OrderItems).orit_or_pk = CType(Value, Int32)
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

  Private Class Field_orit_prod_pk_Descriptor
    Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
    Private _PropertyType As System.Type = GetType(Int32)

    Public Sub New()
      MyBase.New("orit_prod_pk")
    End Sub

    Public Overrides Function GetValue(ByVal component As Object) As Object
      Return CType(component, OrderItems).orit_prod_pk
    End Function

    Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
      ' Same conversion as the orit_pk descriptor: "7" becomes 7 and Nothing becomes 0.
      CType(component, OrderItems).orit_prod_pk = CType(Value, Int32)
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

  Private Class Field_orit_Quantity_Descriptor
    Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
    ''' <summary>
    ''' Double here keeps binding in line with the Double column in the schema.
    ''' </summary>
    Private _PropertyType As System.Type = GetType(Double)

    Public Sub New()
      MyBase.New("orit_Quantity")
    End Sub

    Public Overrides Function GetValue(ByVal component As Object) As Object
      Return CType(component, OrderItems).orit_Quantity
    End Function

    Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
      ' A string value is parsed with the current culture, so a value such as "2.5" becomes 2.5
      ' only where the period is the decimal separator.
      CType(component, OrderItems).orit_Quantity = CType(Value, Double)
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

  Private Class Field_orit_Created_Descriptor
    Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
    Private _PropertyType As System.Type = GetType(DateTime)

    Public Sub New()
      MyBase.New("orit_Created")
    End Sub

    Public Overrides Function GetValue(ByVal component As Object) As Object
      Return CType(component, OrderItems).orit_Created
    End Function

    Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
      ' Nothing converts to DateTime's default value instead of throwing; an unparsable string
      ' throws InvalidCastException.
      CType(component, OrderItems).orit_Created = CType(Value, DateTime)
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

  Private Class Field_orit_Version_Descriptor
    Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
    Private _PropertyType As System.Type = GetType(Int32)

    Public Sub New()
      MyBase.New("orit_Version")
    End Sub

    Public Overrides Function GetValue(ByVal component As Object) As Object
      Return CType(component, OrderItems).orit_Version
    End Function

    Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
      ' Version is written like any other column through this descriptor; nothing here compares or
      ' increments it.
      CType(component, OrderItems).orit_Version = CType(Value, Int32)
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

#End Region

End Class
