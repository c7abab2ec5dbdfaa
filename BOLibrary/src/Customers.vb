' Maps rows of the dbo.Customers table in the StrataFrameSample database onto a business object,
' and adds a name search that returns up to 20 formatted customer names. Each typed field property
' reads or writes the framework's CurrentRow by column name. The nested descriptor classes wrap
' those properties so that property grids and data binding see each column as an ordinary
' property. The shared constructor runs once per AppDomain, before first use, and builds the
' descriptor dictionary and the per-field lookup tables (names, DbTypes, enum values, lengths,
' native SQL types), which the base class reads through the overridden properties. Every instance
' constructor attaches the rule-check and default-value handlers, so those handlers are live
' before any row is added or checked.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Generic

Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Security
Imports MicroFour.StrataFrame.Configuration
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.UI.Windows.Validation

''' <summary>
''' Marked serializable so instances can be serialized. The protected constructor that takes
''' SerializationInfo restores an instance, and like the public constructors it reattaches the event
''' handlers, which are not part of the serialized state.
''' </summary>
<Serializable()> _
Public Class Customers
	Inherits BusinessLayer

#Region " INITIALIZATION & HOUSEKEEPING CODE "
	
#Region " Designer Generated Code "

	' Required by the Component Designer
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Parameterless constructor. It runs InitializeComponent first and then attaches this
	''' instance's own rule and default-value handlers.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponent()
		' Every constructor must end with this call. Without it, the base class would still raise
		' CheckRulesOnCurrentRow and SetDefaultValues, but no code in this class would run for
		' them.
		AddHandlers()

	End Sub

	''' <summary>
	''' Registers the new instance with a designer or form container, so disposing that container
	''' also disposes this object.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		' The container is used before any initialization. Passing Nothing throws a
		' NullReferenceException here, and the instance then never gets its handlers.
		Container.Add(Me)
		InitializeComponent()
		AddHandlers()

	End Sub

	''' <summary>
	''' Deserialization path. MyBase.New restores the base state from the serialized data first, and
	''' only then are the component and handlers set up again, in the same order as the public
	''' constructors.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info, context)
		InitializeComponent()
		AddHandlers()

	End Sub

	' Component overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' disposing is False when the call comes from a finalizer. In that case the components
		' container is not touched, because it may already have been finalized.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		
		' The base Dispose runs on both paths, whether or not disposing is True.
		MyBase.Dispose(disposing)
	End Sub

	' Required by the Component Designer
	' Do not modify with the code editor--use the Component Designer.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Private Sub InitializeComponent()

	End Sub

#End Region

	''' <summary>
	''' Passes straight through to the base value. The attributes only hide it from the property
	''' grid and stop the designer from writing it into generated code.
	''' </summary>
	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public Overrides Property RequiredFields() As RequiredFieldsCollection
		Get
			Return MyBase.RequiredFields
		End Get
		Set(Value As RequiredFieldsCollection)
			MyBase.RequiredFields = Value
		End Set
	End Property
	
	''' <summary>
	''' Same pass-through pattern as RequiredFields. Any parent relationship set on this object is
	''' stored by the base class, not here.
	''' </summary>
	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public Overrides Property ParentRelationship() As IBusinessParentRelationship
		Get
			Return MyBase.ParentRelationship
		End Get
		Set(Value As IBusinessParentRelationship)
			MyBase.ParentRelationship = Value
		End Set
	End Property


#End Region


	#Region " CONCRETE BusinessLayer OVERRIDES "
	
	
	' This method is overridden to provide the ordered list of fields in the table(s) in this
	' Business Layer.  The syntax should be: [Table].[Field],[Table].[Field]
	' Note that in a related set of Business Layers, this method is automatically
	' implemented for you.
	Protected Overrides ReadOnly Property AllFieldNames() As String
		Get
			' Holds the 20 bracketed column names in the same order as CreateTableSchema, the
			' CustomersFieldNames enum and _AllFieldsList. Adding or removing a column means
			' changing all four lists, and every per-field dictionary in the shared constructor,
			' together.
			Return "[cust_pk],[cust_Company],[cust_Prefix],[cust_FirstName],[cust_MiddleName],[cust_LastName],[cust_Suffix],[cust_Address1],[cust_Address2],[cust_City],[cust_State],[cust_Postal],[cust_Country],[cust_Email],[cust_PhoneDay],[cust_PhoneDayType],[cust_PhoneNight],[cust_PhoneNightType],[cust_Created],[cust_Version]"
		End Get
	End Property
	
	
	' Provides the name of the database associated with the table(s) in the Business Layer.
	Public Overrides ReadOnly Property Database() As String
		Get
			' Database key used by the framework to choose a data source. It is a name, not a
			' connection string.
			Return "StrataFrameSample"
		End Get
	End Property
	
	
	' Provides an array that lists the primary key fields for the table(s) in the Business Layer.
	Public Overrides ReadOnly Property PrimaryKeyFields() As String()
		Get
			' Returns the shared array itself, so every caller gets the same instance. Changing an
			' element would change the key for every Customers object in the process.
			Return _PrimaryKeyFields
		End Get
	End Property
	''' <summary>
	''' The key has only one column, so a row is identified by cust_pk alone.
	''' </summary>
	Private Shared _PrimaryKeyFields() As String = { _
				"cust_pk" }
	
	
	' Provides the name of the primary table for the Business Layer.
	Public Overrides ReadOnly Property TableName() As String
		Get
			' Combined with TableSchema, queries generated by the framework target dbo.Customers.
			Return "Customers"
		End Get
	End Property
	
	
	' Returns the name of the schema associated with the table used by this DataSource
	Public Overrides ReadOnly Property TableSchema() As String
		Get
			Return "dbo"
		End Get
	End Property
	
	' Provides the schema collection for the business layer.
	Protected Overrides Function CreateTableSchema() As DataColumn()
		' In VB, Columns(19) declares an upper bound, not a length. The array therefore holds 20
		' slots, indexed 0 to 19, and each index equals the ordinal of the matching
		' CustomersFieldNames member (cust_pk = 0 through cust_Version = 19).
		Dim Columns(19) As DataColumn
		' The key column is Int32, which matches FieldDbTypes (DbType.Int32) and
		' FieldNativeDbTypes (SqlDbType.Int).
		Columns(0) = New DataColumn( "cust_pk", GetType(System.Int32) )
		Columns(1) = New DataColumn( "cust_Company", GetType(System.String) )
		Columns(2) = New DataColumn( "cust_Prefix", GetType(System.String) )
		Columns(3) = New DataColumn( "cust_FirstName", GetType(System.String) )
		Columns(4) = New DataColumn( "cust_MiddleName", GetType(System.String) )
		Columns(5) = New DataColumn( "cust_LastName", GetType(System.String) )
		Columns(6) = New DataColumn( "cust_Suffix", GetType(System.String) )
		Columns(7) = New DataColumn( "cust_Address1", GetType(System.String) )
		Columns(8) = New DataColumn( "cust_Address2", GetType(System.String) )
		Columns(9) = New DataColumn( "cust_City", GetType(System.String) )
		Columns(10) = New DataColumn( "cust_State", GetType(System.String) )
		Columns(11) = New DataColumn( "cust_Postal", GetType(System.String) )
		Columns(12) = New DataColumn( "cust_Country", GetType(System.String) )
		Columns(13) = New DataColumn( "cust_Email", GetType(System.String) )
		Columns(14) = New DataColumn( "cust_PhoneDay", GetType(System.String) )
		' The phone type columns hold integers while the phone numbers beside them are strings.
		' The same split appears in every field table below.
		Columns(15) = New DataColumn( "cust_PhoneDayType", GetType(System.Int32) )
		Columns(16) = New DataColumn( "cust_PhoneNight", GetType(System.String) )
		Columns(17) = New DataColumn( "cust_PhoneNightType", GetType(System.Int32) )
		' cust_Created is the only DateTime column. Its typed property and descriptor cast to
		' DateTime accordingly.
		Columns(18) = New DataColumn( "cust_Created", GetType(System.DateTime) )
		Columns(19) = New DataColumn( "cust_Version", GetType(System.Int32) )
		Return Columns 
	End Function

	
	' The next few overrides allow this business layer to return required information
	' from the corresponding value within the enumeration generated below.
	' We deliberately exclude documentation because these are not meant to be used
	' except by the underlying business framework.
	
#Region " Business Layer Infrastructural Code "

	''' <summary>
	''' The enum overload lets rule code name a field in a type-checked way, and the enum value's
	''' name matches the column name exactly. Both overloads forward unchanged to the base class.
	''' </summary>
	Protected Sub AddBrokenRule(ByVal Field As CustomersFieldNames, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule( Field, ErrorMessage )
	End Sub

	''' <summary>
	''' String overload for field names that have no enum member, such as custom fields.
	''' </summary>
	Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule( FieldName, ErrorMessage )
	End Sub

	''' <summary>
	''' Like AddBrokenRule, but it hands the base class a message key instead of literal message
	''' text.
	''' </summary>
	Protected Sub AddBrokenRuleByKey(ByVal Field As CustomersFieldNames, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey( Field, ErrorMessageKey )
	End Sub

	Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey( FieldName, ErrorMessageKey )
	End Sub

	''' <summary>
	''' Returns the shared list filled in the shared constructor, in column order. Every instance
	''' sees the same list object.
	''' </summary>
	Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
		Get
			Return _AllFieldsList
		End Get
	End Property
	Private Shared _AllFieldsList As System.Collections.Generic.List(Of String)

	''' <summary>
	''' Returns the shared map from column name to DbType. Here String stands for the NVarChar
	''' columns and AnsiString for the VarChar ones.
	''' </summary>
	Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, DbType)
		Get
			Return _FieldDbTypes
		End Get
	End Property
	Private Shared _FieldDbTypes As System.Collections.Generic.Dictionary(Of String, DbType)

	''' <summary>
	''' Unlike the other field tables, this dictionary also holds CUSTOM_FIELD, so it has 21 entries
	''' instead of 20.
	''' </summary>
	Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
		Get
			Return _FieldEnums
		End Get
	End Property
	Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary

	''' <summary>
	''' Returns the shared map of column name to maximum length. Non-string columns are stored as 0.
	''' </summary>
	Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
		Get
			Return _FieldLengths
		End Get
	End Property
	Private Shared _FieldLengths As System.Collections.Generic.Dictionary(Of String, Integer)

	''' <summary>
	''' Values are SqlDbType members stored as Integer. This is why the dictionary's value type is
	''' Integer and not SqlDbType.
	''' </summary>
	Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
		Get
			Return _FieldNativeDbTypes
		End Get
	End Property
	Private Shared _FieldNativeDbTypes As System.Collections.Generic.Dictionary(Of String, Integer)

	''' <summary>
	''' Stays empty after the shared constructor. Nothing in this class adds a permission key.
	''' </summary>
	Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, String)
		Get
			Return _FieldPermissionKeys
		End Get
	End Property
	Private Shared _FieldPermissionKeys As System.Collections.Generic.Dictionary(Of String, String)

#End Region

	''' <summary>
	''' Ordinals follow declaration order: cust_pk = 0 through cust_Version = 19. These line up with
	''' the indexes in CreateTableSchema.
	''' </summary>
	Public Enum CustomersFieldNames
		cust_pk
		cust_Company
		cust_Prefix
		cust_FirstName
		cust_MiddleName
		cust_LastName
		cust_Suffix
		cust_Address1
		cust_Address2
		cust_City
		cust_State
		cust_Postal
		cust_Country
		cust_Email
		cust_PhoneDay
		cust_PhoneDayType
		cust_PhoneNight
		cust_PhoneNightType
		cust_Created
		cust_Version
		''' <summary>
		''' CUSTOM_FIELD has ordinal 20 and no matching column, typed property or descriptor. It
		''' appears only in FieldEnums.
		''' </summary>
		CUSTOM_FIELD
	End Enum


	''' <summary>
	''' Each typed property below follows one pattern: the getter casts the current row's column
	''' value, and the setter writes the value back into that column. Neither does any DBNull
	''' handling of its own.
	''' </summary>
	<DescriptionAttribute("cust_pk")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_pk() As System.Int32
		Get
			' Reads from whichever row CurrentRow points at when the property is read. Moving to
			' another row changes what this returns.
			Return CType( CurrentRow("cust_pk"), System.Int32 )
		End Get
		Set(ByVal Value As System.Int32)
			' Writes into the row current at the time of the call. Callers must move to the
			' intended record before assigning.
			CurrentRow("cust_pk") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Company")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Company() As System.String
		Get
			' The column is declared as String in CreateTableSchema. Its FieldLengths entry of 150
			' matches its NVarChar size.
			Return CType( CurrentRow("cust_Company"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_Company") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Prefix")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Prefix() As System.String
		Get
			Return CType( CurrentRow("cust_Prefix"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_Prefix") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_FirstName")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_FirstName() As System.String
		Get
			Return CType( CurrentRow("cust_FirstName"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_FirstName") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_MiddleName")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_MiddleName() As System.String
		Get
			Return CType( CurrentRow("cust_MiddleName"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_MiddleName") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_LastName")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_LastName() As System.String
		Get
			Return CType( CurrentRow("cust_LastName"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_LastName") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Suffix")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Suffix() As System.String
		Get
			Return CType( CurrentRow("cust_Suffix"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_Suffix") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Address1")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Address1() As System.String
		Get
			Return CType( CurrentRow("cust_Address1"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_Address1") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Address2")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Address2() As System.String
		Get
			Return CType( CurrentRow("cust_Address2"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_Address2") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_City")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_City() As System.String
		Get
			Return CType( CurrentRow("cust_City"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_City") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_State")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_State() As System.String
		Get
			Return CType( CurrentRow("cust_State"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_State") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Postal")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Postal() As System.String
		Get
			Return CType( CurrentRow("cust_Postal"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_Postal") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Country")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Country() As System.String
		Get
			Return CType( CurrentRow("cust_Country"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_Country") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Email")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Email() As System.String
		Get
			Return CType( CurrentRow("cust_Email"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_Email") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_PhoneDay")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_PhoneDay() As System.String
		Get
			Return CType( CurrentRow("cust_PhoneDay"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_PhoneDay") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_PhoneDayType")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_PhoneDayType() As System.Int32
		Get
			' The phone type is an Int32 in the row, so a value stored with a different type fails
			' in this CType rather than being silently read.
			Return CType( CurrentRow("cust_PhoneDayType"), System.Int32 )
		End Get
		Set(ByVal Value As System.Int32)
			CurrentRow("cust_PhoneDayType") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_PhoneNight")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_PhoneNight() As System.String
		Get
			Return CType( CurrentRow("cust_PhoneNight"), System.String )
		End Get
		Set(ByVal Value As System.String)
			CurrentRow("cust_PhoneNight") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_PhoneNightType")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_PhoneNightType() As System.Int32
		Get
			Return CType( CurrentRow("cust_PhoneNightType"), System.Int32 )
		End Get
		Set(ByVal Value As System.Int32)
			CurrentRow("cust_PhoneNightType") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Created")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Created() As System.DateTime
		Get
			' The cast target matches the DateTime column that CreateTableSchema declares for
			' cust_Created.
			Return CType( CurrentRow("cust_Created"), System.DateTime )
		End Get
		Set(ByVal Value As System.DateTime)
			CurrentRow("cust_Created") = Value
		End Set
	End Property

	<DescriptionAttribute("cust_Version")> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditorAttribute()> _
	<Browsable(False)> _
	Public Property cust_Version() As System.Int32
		Get
			' An ordinary Int32 column in this class, read and written like any other field.
			Return CType( CurrentRow("cust_Version"), System.Int32 )
		End Get
		Set(ByVal Value As System.Int32)
			CurrentRow("cust_Version") = Value
		End Set
	End Property


#Region " Overrides for GetFieldEnumType and CreateNewFieldSecurityEventArgs "

	''' <summary>
	''' Tells the base class which enum names this object's fields. The enum is also used to type
	''' the security event arguments below.
	''' </summary>
	Public Overrides Function GetFieldEnumType() As System.Type
		Return GetType(CustomersFieldNames)
	End Function
	
	''' <summary>
	''' Builds the generic argument type, so that handlers of CheckFieldSecurity receive a Field
	''' value typed as CustomersFieldNames rather than a plain Enum.
	''' </summary>
	Protected Overrides Function CreateNewFieldSecurityEventArgs(Field As [Enum], CustomField As String, PermissionKey As String, Perm As PermissionInfo) As CheckFieldSecurityEventArgsBase
		Return New CheckFieldSecurityEventArgs(Of CustomersFieldNames)(Field, CustomField, PermissionKey, Perm)
	End Function

	' Event used for field security.
	Public Event CheckFieldSecurity(sender As Object, e As CheckFieldSecurityEventArgs(Of CustomersFieldNames))
	
	' Event handler raising the CheckFieldSecurity event.
	Protected Overrides Sub OnCheckFieldSecurity(e As CheckFieldSecurityEventArgsBase)
		' The cast succeeds for arguments built by CreateNewFieldSecurityEventArgs. An argument of
		' any other CheckFieldSecurityEventArgsBase subtype would throw an InvalidCastException
		' here.
		RaiseEvent CheckFieldSecurity(Me, CType( e, CheckFieldSecurityEventArgs(Of CustomersFieldNames) ))
	End Sub
	

#End Region

#End Region
	
#Region " DESIGN TIME SUPPORT CODE "

#Region " Custom TypeDescriptor, PropertyDescriptor and PropertyGridItem "

#Region " Field Property Descriptors "

	''' <summary>
	''' Exposes cust_pk as a bindable property through the shared descriptor dictionary. Each of the
	''' 20 descriptor classes below has this same shape and differs only in its field name and value
	''' type.
	''' </summary>
	Private Class Field_cust_pk_Descriptor
		Inherits FieldPropertyDescriptor
		
		''' <summary>
		''' Instance field, set once per descriptor, and returned unchanged by PropertyType.
		''' </summary>
		Private _PropertyType As Type = GetType(System.Int32)
		
		Public Sub New()
			' The name passed to the base must equal the key used for this descriptor in
			' _PropertyDescriptors.
			MyBase.New( "cust_pk" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			' The component must be a Customers instance, otherwise this CType throws an
			' InvalidCastException. The value returned comes from the component's current row.
			Return CType( component, Customers ).cust_pk
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' CType from Object uses VB's conversion rules. For example, the string "42" becomes
			' 42, while "abc" throws an InvalidCastException before anything is written.
			CType( component, Customers ).cust_pk = CType( Value, System.Int32 )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				' Reads the outer class's shared _ComponentType, so every descriptor reports
				' GetType(Customers).
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Company_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_Company" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			' String descriptor. CType to String converts non-string values, so the number 5 is
			' stored as "5".
			Return CType( component, Customers ).cust_Company
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Company = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Prefix_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_Prefix" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_Prefix
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Prefix = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_FirstName_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_FirstName" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_FirstName
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_FirstName = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_MiddleName_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_MiddleName" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_MiddleName
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_MiddleName = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_LastName_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_LastName" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_LastName
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_LastName = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Suffix_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_Suffix" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_Suffix
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Suffix = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Address1_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_Address1" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_Address1
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Address1 = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Address2_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_Address2" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_Address2
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Address2 = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_City_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_City" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_City
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_City = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_State_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_State" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_State
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_State = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Postal_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_Postal" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_Postal
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Postal = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Country_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_Country" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_Country
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Country = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Email_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_Email" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_Email
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Email = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_PhoneDay_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_PhoneDay" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_PhoneDay
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_PhoneDay = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_PhoneDayType_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.Int32)
		
		Public Sub New()
			MyBase.New( "cust_PhoneDayType" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			' Boxes the Int32 phone type. The phone number itself is handled by the separate
			' cust_PhoneDay descriptor.
			Return CType( component, Customers ).cust_PhoneDayType
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_PhoneDayType = CType( Value, System.Int32 )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_PhoneNight_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.String)
		
		Public Sub New()
			MyBase.New( "cust_PhoneNight" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_PhoneNight
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_PhoneNight = CType( Value, System.String )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_PhoneNightType_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.Int32)
		
		Public Sub New()
			MyBase.New( "cust_PhoneNightType" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType( component, Customers ).cust_PhoneNightType
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_PhoneNightType = CType( Value, System.Int32 )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Created_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.DateTime)
		
		Public Sub New()
			MyBase.New( "cust_Created" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			' The DateTime property value is boxed on return. In SetValue, a string is converted
			' using VB date parsing before it is assigned.
			Return CType( component, Customers ).cust_Created
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Created = CType( Value, System.DateTime )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

	Private Class Field_cust_Version_Descriptor
		Inherits FieldPropertyDescriptor
		
		Private _PropertyType As Type = GetType(System.Int32)
		
		Public Sub New()
			MyBase.New( "cust_Version" )
		End Sub
		
		Public Overrides Function GetValue(ByVal component As Object) As Object
			' Same Int32 pattern as the other integer descriptors, with nothing specific to this
			' column.
			Return CType( component, Customers ).cust_Version
		End Function
		
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType( component, Customers ).cust_Version = CType( Value, System.Int32 )
		End Sub

		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As Type
			Get
				Return _ComponentType
			End Get
		End Property
		
	End Class

#End Region


#Region " Custom Descriptors "

	' There are no custom field descriptors for this class.

#End Region


#End Region

#End Region
	
	' We deliberately exclude documentation because this is used only by the
	' designer to provide design time support--it has no effect on runtime.
	
	' Static Constructor for shared variables associated with design-time support.
	' In this case, this method creates and initializes the PropertyDescriptors.
	Shared Sub New()

		' Add one property descriptor for each field
		_PropertyDescriptors = New PropertyDescriptorDictionary(25)
		' The descriptor dictionary is created with capacity 25 but receives 20 entries, one per
		' column. The keys must equal the names passed to each descriptor's base constructor.
		_PropertyDescriptors.Add( "cust_pk", New Field_cust_pk_Descriptor() )
		_PropertyDescriptors.Add( "cust_Company", New Field_cust_Company_Descriptor() )
		_PropertyDescriptors.Add( "cust_Prefix", New Field_cust_Prefix_Descriptor() )
		_PropertyDescriptors.Add( "cust_FirstName", New Field_cust_FirstName_Descriptor() )
		_PropertyDescriptors.Add( "cust_MiddleName", New Field_cust_MiddleName_Descriptor() )
		_PropertyDescriptors.Add( "cust_LastName", New Field_cust_LastName_Descriptor() )
		_PropertyDescriptors.Add( "cust_Suffix", New Field_cust_Suffix_Descriptor() )
		_PropertyDescriptors.Add( "cust_Address1", New Field_cust_Address1_Descriptor() )
		_PropertyDescriptors.Add( "cust_Address2", New Field_cust_Address2_Descriptor() )
		_PropertyDescriptors.Add( "cust_City", New Field_cust_City_Descriptor() )
		_PropertyDescriptors.Add( "cust_State", New Field_cust_State_Descriptor() )
		_PropertyDescriptors.Add( "cust_Postal", New Field_cust_Postal_Descriptor() )
		_PropertyDescriptors.Add( "cust_Country", New Field_cust_Country_Descriptor() )
		_PropertyDescriptors.Add( "cust_Email", New Field_cust_Email_Descriptor() )
		_PropertyDescriptors.Add( "cust_PhoneDay", New Field_cust_PhoneDay_Descriptor() )
		_PropertyDescriptors.Add( "cust_PhoneDayType", New Field_cust_PhoneDayType_Descriptor() )
		_PropertyDescriptors.Add( "cust_PhoneNight", New Field_cust_PhoneNight_Descriptor() )
		_PropertyDescriptors.Add( "cust_PhoneNightType", New Field_cust_PhoneNightType_Descriptor() )
		_PropertyDescriptors.Add( "cust_Created", New Field_cust_Created_Descriptor() )
		_PropertyDescriptors.Add( "cust_Version", New Field_cust_Version_Descriptor() )


		' Initialize the AllFieldsList collection.
		_AllFieldsList = New System.Collections.Generic.List(Of String)(20)
		' The list is filled in column order, with an initial capacity of exactly 20.
		_AllFieldsList.Add("cust_pk")
		_AllFieldsList.Add("cust_Company")
		_AllFieldsList.Add("cust_Prefix")
		_AllFieldsList.Add("cust_FirstName")
		_AllFieldsList.Add("cust_MiddleName")
		_AllFieldsList.Add("cust_LastName")
		_AllFieldsList.Add("cust_Suffix")
		_AllFieldsList.Add("cust_Address1")
		_AllFieldsList.Add("cust_Address2")
		_AllFieldsList.Add("cust_City")
		_AllFieldsList.Add("cust_State")
		_AllFieldsList.Add("cust_Postal")
		_AllFieldsList.Add("cust_Country")
		_AllFieldsList.Add("cust_Email")
		_AllFieldsList.Add("cust_PhoneDay")
		_AllFieldsList.Add("cust_PhoneDayType")
		_AllFieldsList.Add("cust_PhoneNight")
		_AllFieldsList.Add("cust_PhoneNightType")
		_AllFieldsList.Add("cust_Created")
		_AllFieldsList.Add("cust_Version")


		' Initialize the FieldDbType collection.
		_FieldDbTypes = New System.Collections.Generic.Dictionary(Of String, DbType)(20)
		' The Unicode (NVarChar) columns map to DbType.String, and the VarChar columns map to
		' DbType.AnsiString.
		_FieldDbTypes.Add("cust_pk", DbType.Int32)
		_FieldDbTypes.Add("cust_Company", DbType.String)
		_FieldDbTypes.Add("cust_Prefix", DbType.String)
		_FieldDbTypes.Add("cust_FirstName", DbType.String)
		_FieldDbTypes.Add("cust_MiddleName", DbType.String)
		_FieldDbTypes.Add("cust_LastName", DbType.String)
		_FieldDbTypes.Add("cust_Suffix", DbType.String)
		_FieldDbTypes.Add("cust_Address1", DbType.String)
		_FieldDbTypes.Add("cust_Address2", DbType.String)
		_FieldDbTypes.Add("cust_City", DbType.String)
		_FieldDbTypes.Add("cust_State", DbType.String)
		' cust_Postal, cust_Email and the two phone-number columns are the four AnsiString
		' entries. Each matches a VarChar entry in FieldNativeDbTypes.
		_FieldDbTypes.Add("cust_Postal", DbType.AnsiString)
		_FieldDbTypes.Add("cust_Country", DbType.String)
		_FieldDbTypes.Add("cust_Email", DbType.AnsiString)
		_FieldDbTypes.Add("cust_PhoneDay", DbType.AnsiString)
		_FieldDbTypes.Add("cust_PhoneDayType", DbType.Int32)
		_FieldDbTypes.Add("cust_PhoneNight", DbType.AnsiString)
		_FieldDbTypes.Add("cust_PhoneNightType", DbType.Int32)
		_FieldDbTypes.Add("cust_Created", DbType.DateTime)
		_FieldDbTypes.Add("cust_Version", DbType.Int32)

		' Initialize the FieldEnums dictionary
		_FieldEnums = New BusinessLayerFieldEnumDictionary(21)
		' Maps each column name to its enum member so field-level code can move from the string
		' form to the enum form.
		_FieldEnums.Add("cust_pk", CustomersFieldNames.cust_pk)
		_FieldEnums.Add("cust_Company", CustomersFieldNames.cust_Company)
		_FieldEnums.Add("cust_Prefix", CustomersFieldNames.cust_Prefix)
		_FieldEnums.Add("cust_FirstName", CustomersFieldNames.cust_FirstName)
		_FieldEnums.Add("cust_MiddleName", CustomersFieldNames.cust_MiddleName)
		_FieldEnums.Add("cust_LastName", CustomersFieldNames.cust_LastName)
		_FieldEnums.Add("cust_Suffix", CustomersFieldNames.cust_Suffix)
		_FieldEnums.Add("cust_Address1", CustomersFieldNames.cust_Address1)
		_FieldEnums.Add("cust_Address2", CustomersFieldNames.cust_Address2)
		_FieldEnums.Add("cust_City", CustomersFieldNames.cust_City)
		_FieldEnums.Add("cust_State", CustomersFieldNames.cust_State)
		_FieldEnums.Add("cust_Postal", CustomersFieldNames.cust_Postal)
		_FieldEnums.Add("cust_Country", CustomersFieldNames.cust_Country)
		_FieldEnums.Add("cust_Email", CustomersFieldNames.cust_Email)
		_FieldEnums.Add("cust_PhoneDay", CustomersFieldNames.cust_PhoneDay)
		_FieldEnums.Add("cust_PhoneDayType", CustomersFieldNames.cust_PhoneDayType)
		_FieldEnums.Add("cust_PhoneNight", CustomersFieldNames.cust_PhoneNight)
		_FieldEnums.Add("cust_PhoneNightType", CustomersFieldNames.cust_PhoneNightType)
		_FieldEnums.Add("cust_Created", CustomersFieldNames.cust_Created)
		_FieldEnums.Add("cust_Version", CustomersFieldNames.cust_Version)
		' Extra entry with no column behind it. It lets the framework resolve the name
		' CUSTOM_FIELD to an enum value.
		_FieldEnums.Add("CUSTOM_FIELD", CustomersFieldNames.CUSTOM_FIELD)

		' Initialize the FieldLengths collection.
		_FieldLengths = New System.Collections.Generic.Dictionary(Of String, Integer)(20)
		' 0 marks a non-string column. Only string columns carry a real length, for example 60 for
		' names and 150 for company and address lines.
		_FieldLengths.Add("cust_pk", 0)
		_FieldLengths.Add("cust_Company", 150)
		_FieldLengths.Add("cust_Prefix", 20)
		_FieldLengths.Add("cust_FirstName", 60)
		_FieldLengths.Add("cust_MiddleName", 60)
		_FieldLengths.Add("cust_LastName", 60)
		_FieldLengths.Add("cust_Suffix", 20)
		_FieldLengths.Add("cust_Address1", 150)
		_FieldLengths.Add("cust_Address2", 150)
		_FieldLengths.Add("cust_City", 60)
		' cust_State is longer (128) than the name columns, so it can store full region names
		' rather than short codes.
		_FieldLengths.Add("cust_State", 128)
		_FieldLengths.Add("cust_Postal", 20)
		_FieldLengths.Add("cust_Country", 120)
		_FieldLengths.Add("cust_Email", 100)
		_FieldLengths.Add("cust_PhoneDay", 20)
		_FieldLengths.Add("cust_PhoneDayType", 0)
		_FieldLengths.Add("cust_PhoneNight", 20)
		_FieldLengths.Add("cust_PhoneNightType", 0)
		_FieldLengths.Add("cust_Created", 0)
		_FieldLengths.Add("cust_Version", 0)


		' Initialize the FieldNativeDbTypes collection.
		_FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String, Integer)(20)
		' Each SqlDbType is widened to its Integer value when added. Consumers must cast back to
		' SqlDbType to use it.
		_FieldNativeDbTypes.Add("cust_pk", SqlDbType.Int)
		_FieldNativeDbTypes.Add("cust_Company", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Prefix", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_FirstName", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_MiddleName", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_LastName", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Suffix", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Address1", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Address2", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_City", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_State", SqlDbType.NVarChar)
		' VarChar here pairs with DbType.AnsiString for the same column. The two tables must stay
		' consistent.
		_FieldNativeDbTypes.Add("cust_Postal", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cust_Country", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Email", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cust_PhoneDay", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cust_PhoneDayType", SqlDbType.Int)
		_FieldNativeDbTypes.Add("cust_PhoneNight", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cust_PhoneNightType", SqlDbType.Int)
		_FieldNativeDbTypes.Add("cust_Created", SqlDbType.DateTime)
		_FieldNativeDbTypes.Add("cust_Version", SqlDbType.Int)

		' Initialize the FieldPermissionKeys collection.
		' Note that the keys are only added if the field is set.
		_FieldPermissionKeys = New System.Collections.Generic.Dictionary(Of String, String)(20)

	End Sub

	' Shared variable that lets us track whether custom descriptors have been evaluated
	' or not.  Custom descriptors are evaluated one time per process.
	Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
	''' <summary>
	''' Read-once flag. The first read in the process returns False and sets the shared field, and
	''' every later read returns True, so whatever the caller does on False happens only once.
	''' </summary>
	Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
		Get
			Dim AreEvaluated As Boolean = _AreCustomDescriptorsEvaluated
			' The flag is set before returning, which is why a second read never sees False.
			_AreCustomDescriptorsEvaluated = True
			Return AreEvaluated
		End Get
	End Property

	' Shared variable that provides lookup to custom PropertyDescriptor objects
	Private Shared _PropertyDescriptors As PropertyDescriptorDictionary
	
	' This method should be overridden with code that will provide the collection of
	' property descriptor objects for this business layer.  If overridden, this method is
	' automatically called by PropertyDescriptorDictionary.PopulateDictionary method.
	Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
		Get
			' Returns the shared dictionary built in the shared constructor. All instances expose
			' the same descriptor objects.
			Return _PropertyDescriptors
		End Get
	End Property

	' Required for design time support -- stores the current type of this instance
	Private Shared _ComponentType As Type = GetType(Customers)


	''' <summary>
	''' Searches by name prefix and returns a DataTable with one column, CustomerName, holding at
	''' most 20 rows ordered by last and then first name. The argument must not be Nothing, because
	''' Contains is called on it first. Input "Last" searches last names only, "Last, First"
	''' searches both names, and "Last," falls back to last name only.
	''' </summary>
	Public Function GetCustomers(ByVal CustomerName As String) As DataTable

		' Both query paths assign dt from GetDataTable, and exactly one of them runs for any
		' non-null input.
		Dim dt As New DataTable
		Dim CheckLastNameOnly As Boolean
		Dim lname, Fname As String
		Dim arrNameParts() As String
		' The comma is the only separator, so "Smith Jo" without a comma is searched as one last
		' name.
		Dim arrSeparators() As Char = {","c}

		' A single command object is shared by both query blocks. They never both run, so
		' parameter names are added only once.
		Dim cmd As New SqlClient.SqlCommand
		' Stays False only when the input contains a comma and a non-blank part follows the first
		' comma.
		CheckLastNameOnly = False

		'find out if we got lastname or comma delimited name
		If CustomerName.Contains(",") Then
			lname = String.Empty
			Fname = String.Empty
			'remove all unnecesary spaces
			arrNameParts = CustomerName.Split(arrSeparators)

			If arrNameParts.Length = 1 Then
				CheckLastNameOnly = True
			Else
				' Both parts are trimmed, so "Smith , Jo" gives lname "Smith" and Fname "Jo". Any
				' parts after the second are ignored, so "Smith, Jo, Jr" searches the same as
				' "Smith, Jo".
				lname = arrNameParts(0).Trim
				Fname = arrNameParts(1).Trim
				' "Smith," or "Smith,   " leaves Fname empty after trimming, so the search falls
				' back to last name only.
				If Fname = "" Then   'No First name just last
					CheckLastNameOnly = True
				Else
					CustomerName = CustomerName.Replace(",", "")
					' Both names use LIKE with trailing wildcards. The selected text is built from
					' trimmed last and first names, and TOP 20 caps the result however many rows
					' match.
					cmd.CommandText = "SELECT TOP 20 RTRIM( cust_LastName ) + ', ' + RTRIM( cust_FirstName ) + ' ' + RTRIM( cust_LastName) AS CustomerName " & _
										"FROM Customers " & _
										"WHERE cust_LastName LIKE @LastName " & _
											"AND cust_FirstName LIKE @FirstName " & _
										"ORDER BY cust_LastName, cust_FirstName"
					cmd.CommandType = CommandType.Text

					' The size 60 matches the 60-character length recorded for cust_LastName and
					' cust_FirstName in FieldLengths.
					cmd.Parameters.Add("@LastName", SqlDbType.NVarChar, 60)
					' The trailing % makes this a prefix match. For "Sm, J", @LastName becomes
					' "Sm%" and @FirstName becomes "J%".
					cmd.Parameters.Item("@LastName").Value = lname.Trim & "%"
					cmd.Parameters.Add("@FirstName", SqlDbType.NVarChar, 60)
					cmd.Parameters.Item("@FirstName").Value = Fname.Trim & "%"
					' Executed through the base class's GetDataTable. The result replaces the
					' empty table created at the start of the method.
					dt = MyBase.GetDataTable(cmd)

				End If    ' If Fname = "" Then
			End If    'arrNameParts.Length = 1 Then
		Else
			' Input without a comma is used whole as the last-name prefix.
			CheckLastNameOnly = True
		End If	'  If CustomerName.Contains(",") Then

		' If CheckLastNameOnly is true, then only last name or no name was passed
		If CheckLastNameOnly = True Then
			' Commas are removed before the value is used as a pattern. "Smith," becomes "Smith",
			' so @LastName ends up as "Smith%".
			CustomerName = CustomerName.Replace(",", "")
			cmd.CommandText = "SELECT TOP 20 RTRIM( cust_LastName ) + ', ' + RTRIM( cust_FirstName ) + ' ' + RTRIM( cust_LastName) AS CustomerName " & _
					"FROM Customers " & _
					"WHERE cust_LastName LIKE @LastName " & _
					"ORDER BY cust_LastName, cust_FirstName"
			cmd.CommandType = CommandType.Text
			cmd.Parameters.Add("@LastName", SqlDbType.NVarChar, 60)
			' An empty or all-blank input becomes "%", which matches every last name, so the
			' method returns the first 20 customers in name order.
			cmd.Parameters.Item("@LastName").Value = CustomerName.Trim & "%"
			dt = MyBase.GetDataTable(cmd)

		End If

		' The caller gets whatever GetDataTable produced. Rows are not copied into this object's
		' own row set.
		Return dt

	End Function
	

	#Region " Rules Management "
	
	''' <summary>
	''' Attached once per instance by every constructor. Calling it a second time on the same object
	''' would make each handler run twice per event.
	''' </summary>
	Private Sub AddHandlers()
		AddHandler CheckRulesOnCurrentRow, AddressOf Customers_CheckRulesOnCurrentRow
		AddHandler SetDefaultValues, AddressOf Customers_SetDefaultValues
	End Sub
	
	''' <summary>
	''' No AddBrokenRule calls are made here, so a row passes the rule check whatever its field
	''' values. Add rule checks in this handler, using the CustomersFieldNames overloads of
	''' AddBrokenRule.
	''' </summary>
	Private Sub Customers_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
		' NOTE: Sub CheckRulesOnCurrentRow is only fired when the row is not flagged as deleted.
		
		' Generally, rules are checked by calling AddBrokenRule() when the underlying business rule
		' evaluates as False.  This can be as easy as calling AddBrokenRule() when
		' Me.FieldName = String.Empty to make non-null fields required, etc.

	End Sub
	
	''' <summary>
	''' Sets no defaults, so a newly added row keeps whatever values the base class gives it. Field
	''' assignments placed here apply to every new row.
	''' </summary>
	Private Sub Customers_SetDefaultValues()
		' This method is called when a new row is added.  Here you can provide
		' code to set the default values for one or more fields in the row
		' for the sake of making new records easier to deal with.
		
		' Note that you can leave this empty if there are no default values for fields
		' in this row.

	End Sub

	#End Region


#Region " Table, Query and Stored Procedure Specific Code "

	' NOTE:  Add methods to support custom Stored Procedures, Table-Valued 
	' functions, and custom queries here.  These are special methods that retrieve 
	' columns which do not map to the table (or view) directly, and therefore cannot
	' simply be appended to the AllFieldNames property (if they could be, the standard
	' select would accomplish the task that way and you wouldn't need them!).

	#End Region  ' Table, Query and Stored Procedure Specific Code
	
End Class
