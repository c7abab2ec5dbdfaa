Option Strict On
Option Explicit On

Imports MicroFour.StrataFrame.Business

Imports System.Runtime.Serialization

<Serializable()> _
Partial Public Class Orders
    Inherits BusinessLayer

#Region " Primary Key "
    ''' <summary>
    ''' The name must match a column built in CreateTableSchema and listed in AllFieldNames.
    ''' </summary>
    Private Shared _PrimaryKeyFields() As System.String = {"or_pk"}
#End Region


#Region " Setup Custom Property Descriptors "

    ' *********************************************************************************************************************************************
    ' WARNING: DO NOT CHANGE the name of the AreCustomDescriptorsEvaluated flag variable or statements in the PropertyDescriptors property getter.
    ' *********************************************************************************************************************************************

    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False

    ''' <summary>
    ''' The nested descriptor classes return this shared value from ComponentType, so all five
    ''' report Orders as their component type.
    ''' </summary>
    Private Shared _ComponentType As System.Type = GetType(Orders)

    Shared Sub New()
        _PropertyDescriptors = New PropertyDescriptorDictionary(10) 'Initialize the dictionary with 10 as the initial capacity. There are currently 5 custom properties in this class. Set the capacity to twice the # of custom properties.

        ' Each key must equal the name passed to its descriptor's constructor and an Orders
        ' property name, since GetValue and SetValue go through those typed properties.
        _PropertyDescriptors.Add("or_pk", New Field_or_pk_Descriptor())
        _PropertyDescriptors.Add("or_cust_pk", New Field_or_cust_pk_Descriptor())
        _PropertyDescriptors.Add("or_ponumber", New Field_or_ponumber_Descriptor())
        _PropertyDescriptors.Add("or_Created", New Field_or_Created_Descriptor())
        _PropertyDescriptors.Add("or_Version", New Field_or_Version_Descriptor())

        ' Keep the same names and order as AllFieldNames and the OrdersFieldNames enum when adding
        ' or removing a column.
        _AllFieldsList = New System.Collections.Generic.List(Of String)(5)
        _AllFieldsList.Add("or_pk")
        _AllFieldsList.Add("or_cust_pk")
        _AllFieldsList.Add("or_ponumber")
        _AllFieldsList.Add("or_Created")
        _AllFieldsList.Add("or_Version")

        _FieldDbTypes = New System.Collections.Generic.Dictionary(Of String, System.Data.DbType)(5)
        _FieldDbTypes.Add("or_pk", System.Data.DbType.Int32)
        _FieldDbTypes.Add("or_cust_pk", System.Data.DbType.Int32)
        _FieldDbTypes.Add("or_ponumber", System.Data.DbType.String)
        _FieldDbTypes.Add("or_Created", System.Data.DbType.DateTime)
        _FieldDbTypes.Add("or_Version", System.Data.DbType.Int32)

        ' This dictionary holds six entries, not five, because the enum also has CUSTOM_FIELD.
        _FieldEnums = New BusinessLayerFieldEnumDictionary(6)
        _FieldEnums.Add("or_pk", OrdersFieldNames.or_pk)
        _FieldEnums.Add("or_cust_pk", OrdersFieldNames.or_cust_pk)
        _FieldEnums.Add("or_ponumber", OrdersFieldNames.or_ponumber)
        _FieldEnums.Add("or_Created", OrdersFieldNames.or_Created)
        _FieldEnums.Add("or_Version", OrdersFieldNames.or_Version)
        _FieldEnums.Add("CUSTOM_FIELD", OrdersFieldNames.CUSTOM_FIELD)

        ' Only or_ponumber has a nonzero length, 25; it is the one String column.
        _FieldLengths = New System.Collections.Generic.Dictionary(Of String, Integer)(5)
        _FieldLengths.Add("or_pk", 0)
        _FieldLengths.Add("or_cust_pk", 0)
        _FieldLengths.Add("or_ponumber", 25)
        _FieldLengths.Add("or_Created", 0)
        _FieldLengths.Add("or_Version", 0)

        _FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String, Integer)(5)
        _FieldNativeDbTypes.Add("or_pk", System.Data.SqlDbType.Int)
        _FieldNativeDbTypes.Add("or_cust_pk", System.Data.SqlDbType.Int)
        _FieldNativeDbTypes.Add("or_ponumber", System.Data.SqlDbType.NVarChar)
        _FieldNativeDbTypes.Add("or_Created", System.Data.SqlDbType.DateTime)
        _FieldNativeDbTypes.Add("or_Version", System.Data.SqlDbType.Int)

        ' No keys are added, so no field maps to a permission key here.
        _FieldPermissionKeys = New System.Collections.Generic.Dictionary(Of String, String)(5)

    End Sub

    ''' <summary>
    ''' Flag indicating that the custom descriptors have already been evaluated once for this object type. Since this is a Shared member, this is just a fail-safe
    ''' against adding duplicate custom descriptors to the PropertyDescriptors collection.
    ''' </summary>
    ''' <remarks>
    ''' The first read returns the previous value and sets the flag to True.
    ''' </remarks>
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            ' Reading this property changes it, so only the first read ever returns False, for
            ' every instance of Orders; an extra read anywhere means all later readers see True.
            Dim Evaluated As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return Evaluated
        End Get
    End Property

    ''' <summary>
    ''' The collection object that will hold the list of PropertyDescriptors for this BusinessObject. Since each object type will have just one dictionary,
    ''' the dictionary is shared/static
    ''' </summary>
    ''' <remarks>PropertyDescriptors is a shared member. There is just one collection of PropertyDescriptors for this object.</remarks>
    Private Shared _PropertyDescriptors As PropertyDescriptorDictionary
    Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

#End Region


#Region " Constructors "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandlers()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyBase.New()
        ' A Nothing container throws here before any handlers are attached.
        Container.Add(Me)
        InitializeComponent()
        AddHandlers()
    End Sub


    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' Handlers are attached in this constructor too, so a deserialized object runs the same
        ' rule and default hooks.
        MyBase.New(info, context)
        InitializeComponent()
        AddHandlers()
    End Sub

    Private Sub AddHandlers()
        AddHandler CheckRulesOnCurrentRow, AddressOf Orders_CheckRulesOnCurrentRow
        AddHandler SetDefaultValues, AddressOf Orders_SetDefaultValues
    End Sub

#End Region

#Region "Check Rules on Current Row"
    Private Sub Orders_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
    End Sub
#End Region

#Region "Set Default Values"
    Private Sub Orders_SetDefaultValues()
    End Sub
#End Region

End Class
