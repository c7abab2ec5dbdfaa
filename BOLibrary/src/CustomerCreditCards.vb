''' <summary>
''' Maps rows of the dbo.CustomerCreditCards table in the StrataFrameSample database onto a
''' StrataFrame business object, exposing each of the eight columns as a typed property that reads
''' and writes the base class's CurrentRow. A shared constructor fills class-wide lookup tables once
''' per type: property descriptors, the field list, DbTypes, the field enum map, lengths, SQL Server
''' native types and permission keys. The instance overrides then hand those shared objects back to
''' the base layer. Nested descriptor classes let data binding get and set each column through the
''' typed properties, while the instance constructors attach the rule-checking and default-value
''' handlers, and field-security checks are re-raised as a typed event.
''' </summary>
<Serializable()> _
Public Class CustomerCreditCards
	Inherits MicroFour.StrataFrame.Business.BusinessLayer


	#Region " Windows.Form Designer generated code "

	'Required by the Component Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Releases the designer container only on an explicit Dispose(True), not during finalization,
	''' and then lets the base layer run its own cleanup.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' InitializeComponent below assigns nothing to components, so this check is what keeps a
		' Nothing container from being disposed.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' The base call comes after the local cleanup so the business layer's own resources are
		' released last, whichever branch ran above.
		MyBase.Dispose(disposing)
	End Sub

	'NOTE: The following procedure is required by the Component Designer
	'It can be modified using the Component Designer.  Do not modify it
	'using the code editor.
	<System.Diagnostics.DebuggerNonUserCode()> Private Sub InitializeComponent()
		'
		'CustomerCreditCards
		'

	End Sub

	#End Region


	''' <summary>
	''' Hidden and Browsable(False) keep the form designer from listing or serializing this
	''' collection; the override only forwards to the base property.
	''' </summary>
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
	Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
		Get
			Return MyBase.RequiredFields
		End Get
		Set(ByVal Value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
			MyBase.RequiredFields = Value
		End Set
	End Property
	''' <summary>
	''' Same designer hiding as RequiredFields; the parent relationship is still stored and read by
	''' the base layer.
	''' </summary>
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
	Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
		Get
			Return MyBase.ParentRelationship
		End Get
		Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
			MyBase.ParentRelationship = Value
		End Set
	End Property
	''' <summary>
	''' Bracketed column list in the same order as CreateTableSchema, the field enum and the shared
	''' lookups; adding or renaming a column means changing all of them together.
	''' </summary>
	Protected Overrides ReadOnly Property AllFieldNames() As String
		Get
			Return "[cc_pk],[cc_cust_pk],[cc_NameOnCard],[cc_CardNumber],[cc_Expiration],[cc_VerificationCode],[cc_Created],[cc_Version]"
		End Get
	End Property
	''' <summary>
	''' Fixed database name reported to the base layer for this object.
	''' </summary>
	Public Overrides ReadOnly Property Database() As String
		Get
			Return "StrataFrameSample"
		End Get
	End Property
	''' <summary>
	''' Hands out the shared array itself, so changing an element would change the key for every
	''' instance of this class.
	''' </summary>
	Public Overrides ReadOnly Property PrimaryKeyFields() As String()
		Get
			Return _PrimaryKeyFields
		End Get
	End Property
	''' <summary>
	''' Together with TableSchema this names the table as dbo.CustomerCreditCards.
	''' </summary>
	Public Overrides ReadOnly Property TableName() As String
		Get
			Return "CustomerCreditCards"
		End Get
	End Property
	Public Overrides ReadOnly Property TableSchema() As String
		Get
			Return "dbo"
		End Get
	End Property
	''' <summary>
	''' Builds one DataColumn per table column so the base layer has a typed schema even before any
	''' data is loaded.
	''' </summary>
	Protected Overrides Function CreateTableSchema() As DataColumn()
		' An upper bound of 7 gives eight slots, indexes 0 through 7, one for each column.
		Dim	tblSchema(7) As DataColumn
		tblSchema(0) = New DataColumn("cc_pk", GetType(Integer))
		tblSchema(1) = New DataColumn("cc_cust_pk", GetType(Integer))
		tblSchema(2) = New DataColumn("cc_NameOnCard", GetType(String))
		tblSchema(3) = New DataColumn("cc_CardNumber", GetType(String))
		' Date is the Visual Basic name for DateTime, matching the cc_Expiration property type.
		tblSchema(4) = New DataColumn("cc_Expiration", GetType(Date))
		tblSchema(5) = New DataColumn("cc_VerificationCode", GetType(String))
		tblSchema(6) = New DataColumn("cc_Created", GetType(Date))
		tblSchema(7) = New DataColumn("cc_Version", GetType(Integer))
		Return tblSchema
	End Function
	''' <summary>
	''' Lets rules name a field by the enum value instead of a string, so a misspelled field name
	''' fails at compile time; all four overloads pass straight to the base.
	''' </summary>
	Protected Overloads Sub AddBrokenRule(ByVal Field As CustomerCreditCardsFieldNames, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule(Field, ErrorMessage)
	End Sub
	Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule(FieldName, ErrorMessage)
	End Sub
	''' <summary>
	''' The ByKey forms take a message key rather than message text, passing it on unchanged to the
	''' base layer.
	''' </summary>
	Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As CustomerCreditCardsFieldNames, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
	End Sub
	Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
	End Sub

	''' <summary>
	''' Single-column primary key; the array is shared by every instance.
	''' </summary>
	Private Shared _PrimaryKeyFields() As String = {"cc_pk"}
	''' <summary>
	''' Member order matches the column order above. CUSTOM_FIELD has no column; it is registered
	''' only in _FieldEnums, not in the field list or the type tables.
	''' </summary>
	Public Enum CustomerCreditCardsFieldNames
		cc_pk
		cc_cust_pk
		cc_NameOnCard
		cc_CardNumber
		cc_Expiration
		cc_VerificationCode
		cc_Created
		cc_Version
		CUSTOM_FIELD
	End Enum

	'Lookup implementation-----------------------------------------------------
	Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
		Get
			' Returns the shared list built once in the shared constructor; callers get the same
			' list object.
			Return _AllFieldsList
		End Get
	End Property
	Private Shared _AllFieldsList As Generic.List(Of String)

	Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
		Get
			Return _FieldDbTypes
		End Get
	End Property
	Private Shared _FieldDbTypes As Generic.Dictionary(Of String, DbType)

	Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
		Get
			Return _FieldEnums
		End Get
	End Property
	Private Shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary

	Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
		Get
			Return _FieldLengths
		End Get
	End Property
	Private Shared _FieldLengths As Generic.Dictionary(Of String, Integer)

	Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
		Get
			Return _FieldNativeDbTypes
		End Get
	End Property
	Private Shared _FieldNativeDbTypes As Generic.Dictionary(Of String, Integer)

	Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, String)
		Get
			Return _FieldPermissionKeys
		End Get
	End Property
	''' <summary>
	''' Created empty in the shared constructor, so a lookup for any field finds no permission key.
	''' </summary>
	Private Shared _FieldPermissionKeys As Generic.Dictionary(Of String, String)


	'Property Definitions-------------------------------------------------------------------
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Description("cc_pk")> _
	Public Property cc_pk() As Integer
		Get
			' CType converts the boxed row value; a DBNull in this column cannot convert to
			' Integer and throws InvalidCastException.
			Return CType(CurrentRow("cc_pk"), Integer)
		End Get
		Set(ByVal Value As Integer)
			' Writes straight into the current row with no checks; validation happens in the
			' CheckRulesOnCurrentRow handler.
			CurrentRow("cc_pk") = Value
		End Set
	End Property
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<System.ComponentModel.Description("cc_cust_pk")> _
	<MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
	Public Property cc_cust_pk() As Integer
		Get
			Return CType(CurrentRow("cc_cust_pk"), Integer)
		End Get
		Set(ByVal Value As Integer)
			CurrentRow("cc_cust_pk") = Value
		End Set
	End Property
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
	<MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Description("cc_NameOnCard")> _
	Public Property cc_NameOnCard() As String
		Get
			' A DBNull in cc_NameOnCard also fails this conversion to String, so callers should
			' not read it on a row where the column was never set.
			Return CType(CurrentRow("cc_NameOnCard"), String)
		End Get
		Set(ByVal Value As String)
			CurrentRow("cc_NameOnCard") = Value
		End Set
	End Property
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("cc_CardNumber")> _
	<MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
	Public Property cc_CardNumber() As String
		Get
			' Declared as DbType.String and nvarchar in the lookups below, unlike the other text
			' columns, which are AnsiString and varchar.
			Return CType(CurrentRow("cc_CardNumber"), String)
		End Get
		Set(ByVal Value As String)
			CurrentRow("cc_CardNumber") = Value
		End Set
	End Property
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor(), System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("cc_Expiration")> _
	Public Property cc_Expiration() As DateTime
		Get
			' Returns DateTime; reading a DBNull here throws just as it does for the integer
			' fields.
			Return CType(CurrentRow("cc_Expiration"), DateTime)
		End Get
		Set(ByVal Value As DateTime)
			CurrentRow("cc_Expiration") = Value
		End Set
	End Property
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("cc_VerificationCode")> _
	<MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
	Public Property cc_VerificationCode() As String
		Get
			' The varchar length recorded for this column is 10 in the shared constructor.
			Return CType(CurrentRow("cc_VerificationCode"), String)
		End Get
		Set(ByVal Value As String)
			CurrentRow("cc_VerificationCode") = Value
		End Set
	End Property
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor(), System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("cc_Created")> _
	Public Property cc_Created() As DateTime
		Get
			' The value is read from the row as stored; nothing in this class fills cc_Created.
			Return CType(CurrentRow("cc_Created"), DateTime)
		End Get
		Set(ByVal Value As DateTime)
			CurrentRow("cc_Created") = Value
		End Set
	End Property
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Description("cc_Version")> _
	Public Property cc_Version() As Integer
		Get
			' Integer column listed with the others; this class applies no special handling to it.
			Return CType(CurrentRow("cc_Version"), Integer)
		End Get
		Set(ByVal Value As Integer)
			CurrentRow("cc_Version") = Value
		End Set
	End Property
	''' <summary>
	''' Gives the base layer the enum type that names this object's fields, so it can map enum
	''' values to column names.
	''' </summary>
	Public Overrides Function GetFieldEnumType() As System.Type
		Return GetType(CustomerCreditCardsFieldNames)
	End Function

	#Region "Custom Field Logic"
	'THIS SECTION CONTAINS THE REGION FOR ALL OF THE STANDARD CUSTOM FIELD CODE
	'PLEASE ALWAYS LEAVE THIS CODE IN THE BUSINESS LAYER SO THAT FUTURE UPGRADES AND FIXES CAN BE MADE

	''' <summary>
	''' This is a virtual function in the base businesslayer but is abstract in the generated code. The reason is that it needs to
	''' create a typed instance of the CheckFieldSecurityEventArgs class in order to fire an event to check
	''' field level security. One could code this manually in the class if they do not wish to use generation for their business layer.
	''' </summary>
	Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase
		' Wraps the security-check data in args typed by CustomerCreditCardsFieldNames, so
		' handlers of CheckFieldSecurity see this class's field enum rather than a plain
		' System.Enum.
		Return New MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomerCreditCardsFieldNames)(Field, CustomField, PermissionKey, Perm)
	End Function

	''' <summary>
	''' Typed event that OnCheckFieldSecurity raises for each security check the base layer runs.
	''' </summary>
	Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomerCreditCardsFieldNames))

	''' <summary>
	''' When the CheckFieldSecurity event is fired, this code is called by the base buisness layer. By default the
	''' events are raised so that they bubble up to the businesses that contain this data layer
	''' </summary>
	Protected Overrides Sub OnCheckFieldSecurity(ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase)
		' e is narrowed to the typed args the event declares; this works only when e is the object
		' built by CreateNewFieldSecurityEventArgs, otherwise the conversion throws
		' InvalidCastException.
		RaiseEvent CheckFieldSecurity(Me, e)
	End Sub

	#End Region

	#Region " CODE TEMPLATE: COLUMN PROPERTY DESCRIPTORS "

	''' <summary>		
	''' This is a property descriptor for the property cc_pk in the BusinessLayer class
	''' </summary>		

	Private Class Field_cc_pk_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
		''' <summary>
		''' Reported as PropertyType; it must match the cc_pk property type so bound controls format
		''' and parse the value correctly.
		''' </summary>
		Private _PropertyType As Type = GetType(Integer)
		Public Sub New()
			' The name given to the base must equal the key this descriptor is stored under in
			' _PropertyDescriptors.
			MyBase.New("cc_pk")
		End Sub
		Public Overrides Function GetValue(ByVal component As Object) As Object
			' component must be a CustomerCreditCards instance; anything else throws
			' InvalidCastException on the cast.
			Return (CType(component, CustomerCreditCards)).cc_pk
		End Function
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' Value arrives as Object and is converted implicitly to Integer on assignment, so a
			' value that cannot convert throws.
			CType(component, CustomerCreditCards).cc_pk = Value
		End Sub
		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				' Every descriptor returns the same shared Type object, set once when the class is
				' first used.
				Return CustomerCreditCards._ComponentType
			End Get
		End Property
	End Class


	''' <summary>		
	''' This is a property descriptor for the property cc_cust_pk in the BusinessLayer class
	''' </summary>		

	Private Class Field_cc_cust_pk_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
		''' <summary>
		''' Integer, matching cc_cust_pk.
		''' </summary>
		Private _PropertyType As Type = GetType(Integer)
		Public Sub New()
			MyBase.New("cc_cust_pk")
		End Sub
		Public Overrides Function GetValue(ByVal component As Object) As Object
			' Reads through the typed property, so a DBNull in the row throws here as well.
			Return (CType(component, CustomerCreditCards)).cc_cust_pk
		End Function
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomerCreditCards).cc_cust_pk = Value
		End Sub
		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomerCreditCards._ComponentType
			End Get
		End Property
	End Class


	''' <summary>		
	''' This is a property descriptor for the property cc_NameOnCard in the BusinessLayer class
	''' </summary>		

	Private Class Field_cc_NameOnCard_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
		''' <summary>
		''' [String] is the escaped form of the String type name and means the same type.
		''' </summary>
		Private _PropertyType As Type = GetType([String])
		Public Sub New()
			MyBase.New("cc_NameOnCard")
		End Sub
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return (CType(component, CustomerCreditCards)).cc_NameOnCard
		End Function
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' Passing Nothing stores Nothing in the row through the typed property setter.
			CType(component, CustomerCreditCards).cc_NameOnCard = Value
		End Sub
		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomerCreditCards._ComponentType
			End Get
		End Property
	End Class


	''' <summary>		
	''' This is a property descriptor for the property cc_CardNumber in the BusinessLayer class
	''' </summary>		

	Private Class Field_cc_CardNumber_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
		Private _PropertyType As Type = GetType([String])
		Public Sub New()
			MyBase.New("cc_CardNumber")
		End Sub
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return (CType(component, CustomerCreditCards)).cc_CardNumber
		End Function
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' Same path as the other string descriptors; the value goes to the row with no length
			' check against the length tables below.
			CType(component, CustomerCreditCards).cc_CardNumber = Value
		End Sub
		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomerCreditCards._ComponentType
			End Get
		End Property
	End Class


	''' <summary>		
	''' This is a property descriptor for the property cc_Expiration in the BusinessLayer class
	''' </summary>		

	Private Class Field_cc_Expiration_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
		''' <summary>
		''' Date, the same type returned by the cc_Expiration property.
		''' </summary>
		Private _PropertyType As Type = GetType(Date)
		Public Sub New()
			MyBase.New("cc_Expiration")
		End Sub
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return (CType(component, CustomerCreditCards)).cc_Expiration
		End Function
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' The Object value is converted to DateTime on assignment; an unparseable string
			' throws.
			CType(component, CustomerCreditCards).cc_Expiration = Value
		End Sub
		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomerCreditCards._ComponentType
			End Get
		End Property
	End Class


	''' <summary>		
	''' This is a property descriptor for the property cc_VerificationCode in the BusinessLayer class
	''' </summary>		

	Private Class Field_cc_VerificationCode_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
		''' <summary>
		''' String type for the varchar(10) cc_VerificationCode column.
		''' </summary>
		Private _PropertyType As Type = GetType([String])
		Public Sub New()
			MyBase.New("cc_VerificationCode")
		End Sub
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return (CType(component, CustomerCreditCards)).cc_VerificationCode
		End Function
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomerCreditCards).cc_VerificationCode = Value
		End Sub
		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomerCreditCards._ComponentType
			End Get
		End Property
	End Class


	''' <summary>		
	''' This is a property descriptor for the property cc_Created in the BusinessLayer class
	''' </summary>		

	Private Class Field_cc_Created_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
		''' <summary>
		''' Same Date type as cc_Expiration.
		''' </summary>
		Private _PropertyType As Type = GetType(Date)
		Public Sub New()
			MyBase.New("cc_Created")
		End Sub
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return (CType(component, CustomerCreditCards)).cc_Created
		End Function
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomerCreditCards).cc_Created = Value
		End Sub
		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomerCreditCards._ComponentType
			End Get
		End Property
	End Class


	''' <summary>		
	''' This is a property descriptor for the property cc_Version in the BusinessLayer class
	''' </summary>		

	Private Class Field_cc_Version_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor
		''' <summary>
		''' Integer, matching cc_Version.
		''' </summary>
		Private _PropertyType As Type = GetType(Integer)
		Public Sub New()
			MyBase.New("cc_Version")
		End Sub
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return (CType(component, CustomerCreditCards)).cc_Version
		End Function
		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomerCreditCards).cc_Version = Value
		End Sub
		Public Overrides ReadOnly Property PropertyType() As Type
			Get
				Return _PropertyType
			End Get
		End Property
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomerCreditCards._ComponentType
			End Get
		End Property
	End Class

	#End Region ' COLUMN PROPERTY DESCRIPTORS

	' This section implements the property descriptor collection class that allows us to assign custom attributes,
	' assign default values, set custom formatters, editors, etc through the CodeSmith template
	#Region " CODE TEMPLATE: PROPERTY DESCRIPTORS "

	''' <summary>
	''' The flag is shared, so across all instances the first read returns False and every later
	''' read returns True, because each read sets it after copying the old value.
	''' </summary>
	Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
		Get
			Dim ret As Boolean = _AreCustomDescriptorsEvaluated
			_AreCustomDescriptorsEvaluated = True
			Return ret
		End Get
	End Property
	''' <summary>
	''' Returns the dictionary filled by the shared constructor; every instance sees the same
	''' descriptors.
	''' </summary>
	Protected Overrides ReadOnly Property PropertyDescriptors() As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
		Get
			Return _PropertyDescriptors
		End Get
	End Property
	''' <summary>
	''' Shared by all instances; it is filled once and never replaced afterwards.
	''' </summary>
	Private Shared _PropertyDescriptors As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
	Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
	''' <summary>
	''' Cached for the descriptors' ComponentType so GetType runs only once.
	''' </summary>
	Private Shared _ComponentType As Type = GetType(CustomerCreditCards)

	#End Region ' PROPERTY DESCRIPTORS

	#Region " CODE TEMPLATES: SHARED CONSTRUCTOR "
	''' <summary>
	''' Runs once before the type is first used, so every lookup table exists before any instance
	''' reads it.
	''' </summary>
	Shared Sub New()
		' The capacity of 13 is only a starting size; eight descriptors are added.
		_PropertyDescriptors = New MicroFour.StrataFrame.Business.PropertyDescriptorDictionary(13)
		' Keys here match the names passed to each descriptor's base constructor and the column
		' names in AllFieldNames.
		_PropertyDescriptors.Add("cc_pk", New Field_cc_pk_Descriptor)
		_PropertyDescriptors.Add("cc_cust_pk", New Field_cc_cust_pk_Descriptor)
		_PropertyDescriptors.Add("cc_NameOnCard", New Field_cc_NameOnCard_Descriptor)
		_PropertyDescriptors.Add("cc_CardNumber", New Field_cc_CardNumber_Descriptor)
		_PropertyDescriptors.Add("cc_Expiration", New Field_cc_Expiration_Descriptor)
		_PropertyDescriptors.Add("cc_VerificationCode", New Field_cc_VerificationCode_Descriptor)
		_PropertyDescriptors.Add("cc_Created", New Field_cc_Created_Descriptor)
		_PropertyDescriptors.Add("cc_Version", New Field_cc_Version_Descriptor)
		'build lookup list
		_AllFieldsList = New Generic.List(Of String)(8)
		_AllFieldsList.Add("cc_pk")
		_AllFieldsList.Add("cc_cust_pk")
		_AllFieldsList.Add("cc_NameOnCard")
		_AllFieldsList.Add("cc_CardNumber")
		_AllFieldsList.Add("cc_Expiration")
		_AllFieldsList.Add("cc_VerificationCode")
		_AllFieldsList.Add("cc_Created")
		_AllFieldsList.Add("cc_Version")
		'build data types
		_FieldDbTypes = New Generic.Dictionary(Of String, DbType)(8)
		' DbTypes agree with the native types below: Int32 with Int, AnsiString with VarChar,
		' String with NVarChar, and DateTime with DateTime.
		_FieldDbTypes.Add("cc_pk", DbType.Int32)
		_FieldDbTypes.Add("cc_cust_pk", DbType.Int32)
		_FieldDbTypes.Add("cc_NameOnCard", DbType.AnsiString)
		_FieldDbTypes.Add("cc_CardNumber", DbType.String)
		_FieldDbTypes.Add("cc_Expiration", DbType.DateTime)
		_FieldDbTypes.Add("cc_VerificationCode", DbType.AnsiString)
		_FieldDbTypes.Add("cc_Created", DbType.DateTime)
		_FieldDbTypes.Add("cc_Version", DbType.Int32)
		'build field enum lookup
		_FieldEnums = New MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary(9)
		_FieldEnums.Add("cc_pk", CustomerCreditCardsFieldNames.cc_pk)
		_FieldEnums.Add("cc_cust_pk", CustomerCreditCardsFieldNames.cc_cust_pk)
		_FieldEnums.Add("cc_NameOnCard", CustomerCreditCardsFieldNames.cc_NameOnCard)
		_FieldEnums.Add("cc_CardNumber", CustomerCreditCardsFieldNames.cc_CardNumber)
		_FieldEnums.Add("cc_Expiration", CustomerCreditCardsFieldNames.cc_Expiration)
		_FieldEnums.Add("cc_VerificationCode", CustomerCreditCardsFieldNames.cc_VerificationCode)
		_FieldEnums.Add("cc_Created", CustomerCreditCardsFieldNames.cc_Created)
		_FieldEnums.Add("cc_Version", CustomerCreditCardsFieldNames.cc_Version)
		' CUSTOM_FIELD is mapped here so a field name string can resolve to that enum member even
		' though no column exists for it.
		_FieldEnums.Add("CUSTOM_FIELD", CustomerCreditCardsFieldNames.CUSTOM_FIELD)
		'build field lengths
		_FieldLengths = New Generic.Dictionary(Of String, Integer)(8)
		' Lengths are 0 for the non-character columns, 50 for cc_NameOnCard and 10 for
		' cc_VerificationCode; cc_CardNumber is given -1.
		_FieldLengths.Add("cc_pk", 0)
		_FieldLengths.Add("cc_cust_pk", 0)
		_FieldLengths.Add("cc_NameOnCard", 50)
		_FieldLengths.Add("cc_CardNumber", -1)
		_FieldLengths.Add("cc_Expiration", 0)
		_FieldLengths.Add("cc_VerificationCode", 10)
		_FieldLengths.Add("cc_Created", 0)
		_FieldLengths.Add("cc_Version", 0)
		'build native db types
		_FieldNativeDbTypes = New Generic.Dictionary(Of String, Integer)(8)
		' SqlDbType values are stored as Integer, widened from the enum on Add.
		_FieldNativeDbTypes.Add("cc_pk", SqlDbType.Int)
		_FieldNativeDbTypes.Add("cc_cust_pk", SqlDbType.Int)
		_FieldNativeDbTypes.Add("cc_NameOnCard", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cc_CardNumber", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cc_Expiration", SqlDbType.DateTime)
		_FieldNativeDbTypes.Add("cc_VerificationCode", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cc_Created", SqlDbType.DateTime)
		_FieldNativeDbTypes.Add("cc_Version", SqlDbType.Int)
		'permission key list
		_FieldPermissionKeys = New Generic.Dictionary(Of String, String)(8)
	End Sub
	#End Region


	''' <summary>
	''' InitializeComponent runs before AddHandlers, so handlers are attached only after the
	''' designer setup.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		' Each constructor calls AddHandlers exactly once; a second call would attach each handler
		' again and run it twice per event.
		AddHandlers()

	End Sub
	''' <summary>
	''' Registers the object with the designer container before initializing; passing Nothing makes
	''' Container.Add throw NullReferenceException.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New()
		' Adding to the container ties this object's disposal to the container's.
		Container.Add(Me)
		InitializeComponent()
		AddHandlers()

	End Sub
	''' <summary>
	''' Deserialization constructor for the Serializable class; the base restores the data from
	''' info.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info, context)
		InitializeComponent()
		' This path does not go through the other constructors, so the handlers are attached here
		' as well.
		AddHandlers()
	End Sub

	''' <summary>
	''' Connects the two base-layer events to the empty handlers below, where class-specific rules
	''' and defaults go.
	''' </summary>
	Private Sub AddHandlers()
		AddHandler CheckRulesOnCurrentRow, AddressOf CustomerCreditCards_CheckRulesOnCurrentRow
		AddHandler SetDefaultValues, AddressOf CustomerCreditCards_SetDefaultValues
	End Sub

	''' <summary>
	''' Empty, so no field rules are enforced; rules would be added here with the AddBrokenRule
	''' overloads above.
	''' </summary>
	Private Sub CustomerCreditCards_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)
		'This is an event handler for the CheckRulesOnCurrentRow event. This code will
		'be called before before the updaterow method is called and also when
		'the languages messages are loaded.
	End Sub

	''' <summary>
	''' Empty, so a new row gets no defaults from this class.
	''' </summary>
	Private Sub CustomerCreditCards_SetDefaultValues()
		' This event fires when the row to set the default values on
		' Fields can be set to default values either by coding them here, or
		' by enabling the Default.Value property in the CodeSmith template.
		' Any fields set by the CodeSmith template will override any values
		' placed here and will take precedence over defaults.
	End Sub

End Class
