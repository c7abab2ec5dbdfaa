' Maps the dbo.Products table in the StrataFrameSample database to a business object with typed
' properties, one for each of nine columns. Each property reads or writes a cell of CurrentRow,
' and the nested descriptor classes route data-binding get and set calls through those same
' properties. The shared constructor runs once per type and fills the static metadata collections:
' descriptors, field list, DbType, enum, length and SqlDbType maps. Every instance returns those
' same collections. Each instance constructor then attaches the rule-check and default-value
' handlers. Option Strict Off lets the Object values of row cells and descriptor arguments convert
' implicitly to each property's type.
Option Strict Off
Option Explicit On

Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Security
Imports MicroFour.StrataFrame.UI.Windows.Forms

''' <summary>
''' Serializable works together with the protected serialization constructor further down, which
''' passes the stored data to the base class.
''' </summary>
<Serializable()> _
Public Class Products
	Inherits BusinessLayer

#Region " Component Designer Generated Code "

	''' <summary>
	''' Managed resources are released only when disposing is True; the base Dispose runs in both
	''' cases.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

		If disposing Then
			' InitializeComponent creates nothing, so components stays Nothing unless the designer
			' adds to it, and the check keeps Dispose from failing.
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If

		MyBase.Dispose(disposing)
	End Sub
	'Required by the Component Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Component Designer
	'It can be modified using the Component Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerNonUserCode()> Private Sub InitializeComponent()
	End Sub

#End Region

	''' <summary>
	''' Delegates unchanged to the base; the attributes keep the designer from serializing the value
	''' and hide it from the property grid.
	''' </summary>
	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<System.ComponentModel.Browsable(False)> _
	Public Overrides Property RequiredFields() As RequiredFieldsCollection
		Get
			Return MyBase.RequiredFields
		End Get
		Set(ByVal Value As RequiredFieldsCollection)
			MyBase.RequiredFields = Value
		End Set
	End Property

	''' <summary>
	''' Same pass-through pattern as RequiredFields, hidden from the designer and property grid.
	''' </summary>
	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<System.ComponentModel.Browsable(False)> _
	Public Overrides Property ParentRelationship() As IBusinessParentRelationship
		Get
			Return MyBase.ParentRelationship
		End Get
		Set(ByVal Value As IBusinessParentRelationship)
			MyBase.ParentRelationship = Value
		End Set
	End Property

	''' <summary>
	''' Bracketed, comma-separated list of the same nine columns in the same order as
	''' CreateTableSchema and _AllFieldsList; renaming a column means changing all three together.
	''' </summary>
	Protected Overrides ReadOnly Property AllFieldNames() As String
		Get
			Return "[prod_pk],[prod_SKU],[prod_Name],[prod_Desc],[prod_Price],[prod_Image],[prod_IsActive],[prod_Created],[prod_Version]"
		End Get
	End Property

	''' <summary>
	''' The name returned to the base class as this object's database; TableSchema and TableName
	''' below complete the location as dbo.Products.
	''' </summary>
	Public Overrides ReadOnly Property Database() As String
		Get
			Return "StrataFrameSample"
		End Get
	End Property

	''' <summary>
	''' Shared single-element array, returned as is, so every caller receives the same array
	''' instance.
	''' </summary>
	Private Shared _PrimaryKeyFields() As String = New String() {"prod_pk"}
	Public Overrides ReadOnly Property PrimaryKeyFields() As String()
		Get
			Return _PrimaryKeyFields
		End Get
	End Property

	Public Overrides ReadOnly Property TableName() As String
		Get
			Return "Products"
		End Get
	End Property

	Public Overrides ReadOnly Property TableSchema() As String
		Get
			Return "dbo"
		End Get
	End Property

	''' <summary>
	''' Builds the in-memory column set. DataColumns(8) declares an upper bound of 8 in VB, which
	''' gives nine slots, index 0 through 8, one per column.
	''' </summary>
	Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
		Dim DataColumns(8) As System.Data.DataColumn

		DataColumns(0) = New System.Data.DataColumn("prod_pk", GetType(Integer))
		DataColumns(1) = New System.Data.DataColumn("prod_SKU", GetType(String))
		DataColumns(2) = New System.Data.DataColumn("prod_Name", GetType(String))
		DataColumns(3) = New System.Data.DataColumn("prod_Desc", GetType(String))
		' Decimal matches the Currency DbType and Money SqlDbType given for prod_Price in the
		' shared constructor.
		DataColumns(4) = New System.Data.DataColumn("prod_Price", GetType(Decimal))
		' Byte() pairs with the Binary DbType, the VarBinary SqlDbType and the length of -1 set
		' for prod_Image.
		DataColumns(5) = New System.Data.DataColumn("prod_Image", GetType(Byte()))
		DataColumns(6) = New System.Data.DataColumn("prod_IsActive", GetType(Boolean))
		DataColumns(7) = New System.Data.DataColumn("prod_Created", GetType(Date))
		DataColumns(8) = New System.Data.DataColumn("prod_Version", GetType(Integer))

		Return DataColumns
	End Function

	''' <summary>
	''' The enum overload lets rule code name a field through ProductsFieldNames; the string
	''' overload takes a raw name. Both forward their arguments unchanged to the base.
	''' </summary>
	Protected Sub AddBrokenRule(ByVal Field As ProductsFieldNames, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule(Field, ErrorMessage)
	End Sub

	Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule(FieldName, ErrorMessage)
	End Sub

	''' <summary>
	''' Same pair as AddBrokenRule, but the second argument is passed on as a message key rather
	''' than message text.
	''' </summary>
	Protected Sub AddBrokenRuleByKey(ByVal Field As ProductsFieldNames, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
	End Sub

	Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
	End Sub

	''' <summary>
	''' Filled once in the shared constructor and shared by all instances, so a change made to the
	''' returned list is seen by every Products object.
	''' </summary>
	Private Shared _AllFieldsList As List(Of String)
	Public Overrides ReadOnly Property AllFieldsList() As List(Of String)
		Get
			Return _AllFieldsList
		End Get
	End Property

	''' <summary>
	''' Maps each column name to its DbType; filled in the shared constructor.
	''' </summary>
	Private Shared _FieldDbTypes As Dictionary(Of String, System.Data.DbType)
	Public Overrides ReadOnly Property FieldDbTypes() As Dictionary(Of String, System.Data.DbType)
		Get
			Return _FieldDbTypes
		End Get
	End Property

	''' <summary>
	''' Maps names to ProductsFieldNames values, including CUSTOM_FIELD, which has no column.
	''' </summary>
	Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary
	Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
		Get
			Return _FieldEnums
		End Get
	End Property

	''' <summary>
	''' Per-column lengths from the shared constructor; text columns carry 20, 100 and 1000.
	''' </summary>
	Private Shared _FieldLengths As Dictionary(Of String, Integer)
	Public Overrides ReadOnly Property FieldLengths() As Dictionary(Of String, Integer)
		Get
			Return _FieldLengths
		End Get
	End Property

	''' <summary>
	''' Holds SqlDbType values stored as Integer.
	''' </summary>
	Private Shared _FieldNativeDbTypes As Dictionary(Of String, Integer)
	Public Overrides ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Integer)
		Get
			Return _FieldNativeDbTypes
		End Get
	End Property

	''' <summary>
	''' Created empty in the shared constructor, so no field has an entry here.
	''' </summary>
	Private Shared _FieldPermissionKeys As Dictionary(Of String, String)
	Public Overrides ReadOnly Property FieldPermissionKeys() As Dictionary(Of String, String)
		Get
			Return _FieldPermissionKeys
		End Get
	End Property


	''' <summary>
	''' Each field property reads or writes the CurrentRow cell of the same name; the Description
	''' attribute repeats that name.
	''' </summary>
	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_pk")> _
	Public Property prod_pk() As Integer
		Get
			' Option Strict Off converts the Object cell to Integer implicitly on return.
			Return CurrentRow.Item("prod_pk")
		End Get
		Set(ByVal Value As Integer)
			CurrentRow.Item("prod_pk") = Value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_SKU")> _
	Public Property prod_SKU() As String
		Get
			Return CurrentRow.Item("prod_SKU")
		End Get
		Set(ByVal Value As String)
			CurrentRow.Item("prod_SKU") = Value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_Name")> _
	Public Property prod_Name() As String
		Get
			Return CurrentRow.Item("prod_Name")
		End Get
		Set(ByVal Value As String)
			CurrentRow.Item("prod_Name") = Value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_Desc")> _
	Public Property prod_Desc() As String
		Get
			Return CurrentRow.Item("prod_Desc")
		End Get
		Set(ByVal Value As String)
			CurrentRow.Item("prod_Desc") = Value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_Price")> _
	Public Property prod_Price() As Decimal
		Get
			Return CurrentRow.Item("prod_Price")
		End Get
		Set(ByVal Value As Decimal)
			CurrentRow.Item("prod_Price") = Value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_Image")> _
	Public Property prod_Image() As Byte()
		Get
			' Returns the array stored in the cell, not a copy, so changing its bytes changes the
			' row's value.
			Return CurrentRow.Item("prod_Image")
		End Get
		Set(ByVal Value() As Byte)
			CurrentRow.Item("prod_Image") = Value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_IsActive")> _
	Public Property prod_IsActive() As Boolean
		Get
			Return CurrentRow.Item("prod_IsActive")
		End Get
		Set(ByVal Value As Boolean)
			CurrentRow.Item("prod_IsActive") = Value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_Created")> _
	Public Property prod_Created() As Date
		Get
			Return CurrentRow.Item("prod_Created")
		End Get
		Set(ByVal Value As Date)
			CurrentRow.Item("prod_Created") = Value
		End Set
	End Property

	<System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	<BusinessFieldDisplayInEditor()> _
	<System.ComponentModel.Browsable(False)> _
	<System.ComponentModel.Description("prod_Version")> _
	Public Property prod_Version() As Integer
		Get
			Return CurrentRow.Item("prod_Version")
		End Get
		Set(ByVal Value As Integer)
			CurrentRow.Item("prod_Version") = Value
		End Set
	End Property

#Region "Security"

	''' <summary>
	''' Gives the base the enum type whose members name this object's fields.
	''' </summary>
	Public Overrides Function GetFieldEnumType() As System.Type
		Return GetType(Products.ProductsFieldNames)
	End Function

	''' <summary>
	''' Builds the generic event args typed on ProductsFieldNames. OnCheckFieldSecurity casts back
	''' to that same type with DirectCast, so both must use the same generic argument, or the cast
	''' throws InvalidCastException.
	''' </summary>
	Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo) As CheckFieldSecurityEventArgsBase
		Return New CheckFieldSecurityEventArgs(Of ProductsFieldNames)(Field, CustomField, PermissionKey, Perm)
	End Function

	''' <summary>
	''' Strongly typed form of the field-security check, raised only from OnCheckFieldSecurity.
	''' </summary>
	Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As CheckFieldSecurityEventArgs(Of ProductsFieldNames))

	Protected Overrides Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
		RaiseEvent CheckFieldSecurity(Me, DirectCast(e, CheckFieldSecurityEventArgs(Of ProductsFieldNames)))
	End Sub

#End Region

#Region "Function Catalog"

#Region "SFStartGeneratedRegion"

	''' <summary>
	''' Members run from 0 in column order, so prod_pk is 0 and prod_Version is 8.
	''' </summary>
	Public Enum ProductsFieldNames
		prod_pk
		prod_SKU
		prod_Name
		prod_Desc
		prod_Price
		prod_Image
		prod_IsActive
		prod_Created
		prod_Version
		''' <summary>
		''' Value 9, the only member with no column; it appears in _FieldEnums but in none of the
		''' other maps.
		''' </summary>
		CUSTOM_FIELD
	End Enum
#End Region

#End Region

#Region "Builder"
#Region "Property Descriptors"
#Region "SFStartGeneratedRegion"
	''' <summary>
	''' Shared flag that records whether the custom descriptors have been evaluated.
	''' </summary>
	Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
	Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
		Get
			' The getter returns the old value and then sets the flag. The first read in the
			' process gets False and every later read gets True, across all instances, and a
			' debugger watch counts as a read.
			Dim retVal As Boolean = _AreCustomDescriptorsEvaluated
			_AreCustomDescriptorsEvaluated = True
			Return retVal
		End Get
	End Property
	''' <summary>
	''' Shared so that every nested descriptor class can return it as its ComponentType.
	''' </summary>
	Private Shared _ComponentType As Type = GetType(Products)
	Private Shared _PropertyDescriptors As PropertyDescriptorDictionary
	Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
		Get
			Return _PropertyDescriptors
		End Get
	End Property

	''' <summary>
	''' Descriptor for prod_pk; the base constructor receives the field name. GetValue and SetValue
	''' cast the component to Products, so any other component type throws InvalidCastException.
	''' </summary>
	Private Class Field_prod_pk_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(Integer)
		Public Sub New()
			MyBase.New("prod_pk")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_pk
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' Value arrives as Object and converts implicitly to Integer under Option Strict Off;
			' a value that cannot convert throws at this line.
			DirectCast(component, Products).prod_pk = Value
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
	''' Same pattern as the prod_pk descriptor, for the String column prod_SKU.
	''' </summary>
	Private Class Field_prod_SKU_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(String)
		Public Sub New()
			MyBase.New("prod_SKU")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_SKU
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, Products).prod_SKU = Value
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
	''' Same pattern, for prod_Name.
	''' </summary>
	Private Class Field_prod_Name_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(String)
		Public Sub New()
			MyBase.New("prod_Name")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_Name
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, Products).prod_Name = Value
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
	''' Same pattern, for prod_Desc.
	''' </summary>
	Private Class Field_prod_Desc_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(String)
		Public Sub New()
			MyBase.New("prod_Desc")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_Desc
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, Products).prod_Desc = Value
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
	''' Same pattern; SetValue converts the Object argument to Decimal.
	''' </summary>
	Private Class Field_prod_Price_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(Decimal)
		Public Sub New()
			MyBase.New("prod_Price")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_Price
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, Products).prod_Price = Value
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
	''' Same pattern; PropertyType is Byte().
	''' </summary>
	Private Class Field_prod_Image_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(Byte())
		Public Sub New()
			MyBase.New("prod_Image")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_Image
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, Products).prod_Image = Value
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
	''' Same pattern, for the Boolean column prod_IsActive.
	''' </summary>
	Private Class Field_prod_IsActive_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(Boolean)
		Public Sub New()
			MyBase.New("prod_IsActive")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_IsActive
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, Products).prod_IsActive = Value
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
	''' Same pattern, for the Date column prod_Created.
	''' </summary>
	Private Class Field_prod_Created_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(Date)
		Public Sub New()
			MyBase.New("prod_Created")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_Created
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, Products).prod_Created = Value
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
	''' Same pattern, for the Integer column prod_Version.
	''' </summary>
	Private Class Field_prod_Version_Descriptor
		Inherits FieldPropertyDescriptor
		Private _PropertyType As System.Type = GetType(Integer)
		Public Sub New()
			MyBase.New("prod_Version")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, Products).prod_Version
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, Products).prod_Version = Value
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

#End Region

#Region " Constructors "
	''' <summary>
	''' Runs once, before the type is first used, so every instance sees these collections already
	''' filled.
	''' </summary>
	Shared Sub New()
		' 14 goes to the dictionary constructor, but only nine descriptors are added, keyed by the
		' same names the descriptors pass to their base.
		_PropertyDescriptors = New PropertyDescriptorDictionary(14)
		_PropertyDescriptors.Add("prod_pk", New Field_prod_pk_Descriptor())
		_PropertyDescriptors.Add("prod_SKU", New Field_prod_SKU_Descriptor())
		_PropertyDescriptors.Add("prod_Name", New Field_prod_Name_Descriptor())
		_PropertyDescriptors.Add("prod_Desc", New Field_prod_Desc_Descriptor())
		_PropertyDescriptors.Add("prod_Price", New Field_prod_Price_Descriptor())
		_PropertyDescriptors.Add("prod_Image", New Field_prod_Image_Descriptor())
		_PropertyDescriptors.Add("prod_IsActive", New Field_prod_IsActive_Descriptor())
		_PropertyDescriptors.Add("prod_Created", New Field_prod_Created_Descriptor())
		_PropertyDescriptors.Add("prod_Version", New Field_prod_Version_Descriptor())

		' Capacity 9 equals the nine names added; the order matches AllFieldNames and
		' CreateTableSchema.
		_AllFieldsList = New List(Of String)(9)
		_AllFieldsList.Add("prod_pk")
		_AllFieldsList.Add("prod_SKU")
		_AllFieldsList.Add("prod_Name")
		_AllFieldsList.Add("prod_Desc")
		_AllFieldsList.Add("prod_Price")
		_AllFieldsList.Add("prod_Image")
		_AllFieldsList.Add("prod_IsActive")
		_AllFieldsList.Add("prod_Created")
		_AllFieldsList.Add("prod_Version")

		_FieldDbTypes = New Dictionary(Of String, System.Data.DbType)(9)
		_FieldDbTypes.Add("prod_pk", System.Data.DbType.Int32)
		' prod_SKU is AnsiString, while prod_Name and prod_Desc are String, matching VarChar
		' against NVarChar in the native-type map.
		_FieldDbTypes.Add("prod_SKU", System.Data.DbType.AnsiString)
		_FieldDbTypes.Add("prod_Name", System.Data.DbType.String)
		_FieldDbTypes.Add("prod_Desc", System.Data.DbType.String)
		_FieldDbTypes.Add("prod_Price", System.Data.DbType.Currency)
		_FieldDbTypes.Add("prod_Image", System.Data.DbType.Binary)
		_FieldDbTypes.Add("prod_IsActive", System.Data.DbType.Boolean)
		_FieldDbTypes.Add("prod_Created", System.Data.DbType.DateTime)
		_FieldDbTypes.Add("prod_Version", System.Data.DbType.Int32)

		' Capacity 10 covers the nine columns plus CUSTOM_FIELD.
		_FieldEnums = New BusinessLayerFieldEnumDictionary(10)
		_FieldEnums.Add("prod_pk", ProductsFieldNames.prod_pk)
		_FieldEnums.Add("prod_SKU", ProductsFieldNames.prod_SKU)
		_FieldEnums.Add("prod_Name", ProductsFieldNames.prod_Name)
		_FieldEnums.Add("prod_Desc", ProductsFieldNames.prod_Desc)
		_FieldEnums.Add("prod_Price", ProductsFieldNames.prod_Price)
		_FieldEnums.Add("prod_Image", ProductsFieldNames.prod_Image)
		_FieldEnums.Add("prod_IsActive", ProductsFieldNames.prod_IsActive)
		_FieldEnums.Add("prod_Created", ProductsFieldNames.prod_Created)
		_FieldEnums.Add("prod_Version", ProductsFieldNames.prod_Version)
		_FieldEnums.Add("CUSTOM_FIELD", ProductsFieldNames.CUSTOM_FIELD)

		' Zero for the fixed-size columns; prod_Image alone gets -1.
		_FieldLengths = New Dictionary(Of String, Integer)(9)
		_FieldLengths.Add("prod_pk", 0)
		_FieldLengths.Add("prod_SKU", 20)
		_FieldLengths.Add("prod_Name", 100)
		_FieldLengths.Add("prod_Desc", 1000)
		_FieldLengths.Add("prod_Price", 0)
		_FieldLengths.Add("prod_Image", -1)
		_FieldLengths.Add("prod_IsActive", 0)
		_FieldLengths.Add("prod_Created", 0)
		_FieldLengths.Add("prod_Version", 0)

		' Both Int32 fields share the same SqlDbType, Int.
		_FieldNativeDbTypes = New Dictionary(Of String, Integer)(9)
		' Each SqlDbType value converts implicitly to Integer to fit the dictionary's value type.
		_FieldNativeDbTypes.Add("prod_pk", System.Data.SqlDbType.Int)
		_FieldNativeDbTypes.Add("prod_SKU", System.Data.SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("prod_Name", System.Data.SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("prod_Desc", System.Data.SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("prod_Price", System.Data.SqlDbType.Money)
		_FieldNativeDbTypes.Add("prod_Image", System.Data.SqlDbType.VarBinary)
		_FieldNativeDbTypes.Add("prod_IsActive", System.Data.SqlDbType.Bit)
		_FieldNativeDbTypes.Add("prod_Created", System.Data.SqlDbType.DateTime)
		_FieldNativeDbTypes.Add("prod_Version", System.Data.SqlDbType.Int)

		' Left empty, so no entries are added for any field.
		_FieldPermissionKeys = New Dictionary(Of String, String)(9)
	End Sub

	''' <summary>
	''' Parameterless constructor; like the other two, it ends with AddHandlers, so each way of
	''' creating the object attaches the two handlers once.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		AddHandlers()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New()
		' Adding to the container makes the container's Dispose also dispose this object. A
		' Nothing container throws NullReferenceException here.
		Container.Add(Me)
		InitializeComponent()
		AddHandlers()
	End Sub

	''' <summary>
	''' Serialization constructor used when the object is deserialized; the base restores the data,
	''' and the handlers are attached again here.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info, context)
		InitializeComponent()
		AddHandlers()
	End Sub

	''' <summary>
	''' Links the base class's CheckRulesOnCurrentRow and SetDefaultValues events to the two private
	''' handlers below.
	''' </summary>
	Private Sub AddHandlers()
		AddHandler Me.CheckRulesOnCurrentRow, AddressOf Products_CheckRulesOnCurrentRow
		AddHandler Me.SetDefaultValues, AddressOf Products_SetDefaultValues
	End Sub

#End Region
#Region " Implement Required Business Rules Here "

	''' <summary>
	''' Runs for the current-row rule check; as written, it records no broken rules, so no field
	''' fails validation here.
	''' </summary>
	Private Sub Products_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
	End Sub

#End Region

	''' <summary>
	''' Runs when the base raises SetDefaultValues; it assigns nothing, so new rows get no defaults
	''' from this class.
	''' </summary>
	Private Sub Products_SetDefaultValues()
	End Sub


End Class
