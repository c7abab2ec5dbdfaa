' Stand-in for the business-object framework's Business namespace: only the members that BOLibrary
' calls or overrides. A business object keeps its rows in a DataTable built from CreateTableSchema and
' writes them through the data source of DataLayer.DataSources.
Option Strict On

Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Runtime.Serialization
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Security

Namespace Business

    Public Enum SaveUndoResult
        Success
        FailedValidation
    End Enum

    <Serializable()> _
    Public MustInherit Class BusinessLayer
        Inherits Component

        Private ReadOnly _Table As DataTable
        Private ReadOnly _View As DataView
        Private _CurrentRow As DataRow
        Private ReadOnly _BrokenRules As New List(Of String)
        Private _RequiredFields As New RequiredFieldsCollection()
        Private _ParentRelationship As IBusinessParentRelationship

        Public Event SetDefaultValues()
        Public Event CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)

        Public Sub New()
            _Table = New DataTable(TableName)
            _Table.Columns.AddRange(CreateTableSchema())
            _View = New DataView(_Table)
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Me.New()
        End Sub

#Region " Members the business objects override "

        Protected MustOverride ReadOnly Property AllFieldNames() As String
        Public MustOverride ReadOnly Property Database() As String
        Public MustOverride ReadOnly Property PrimaryKeyFields() As String()
        Public MustOverride ReadOnly Property TableName() As String
        Public MustOverride ReadOnly Property TableSchema() As String
        Protected MustOverride Function CreateTableSchema() As DataColumn()
        Public MustOverride ReadOnly Property AllFieldsList() As List(Of String)
        Public MustOverride ReadOnly Property FieldDbTypes() As Dictionary(Of String, DbType)
        Public MustOverride ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
        Public MustOverride ReadOnly Property FieldLengths() As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldPermissionKeys() As Dictionary(Of String, String)
        Public MustOverride Function GetFieldEnumType() As Type
        Protected MustOverride Function CreateNewFieldSecurityEventArgs(ByVal Field As [Enum], ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo) As CheckFieldSecurityEventArgsBase
        Protected MustOverride Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
        Protected MustOverride ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Protected MustOverride ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary

        Public Overridable Property RequiredFields() As RequiredFieldsCollection
            Get
                Return _RequiredFields
            End Get
            Set(ByVal value As RequiredFieldsCollection)
                _RequiredFields = value
            End Set
        End Property

        Public Overridable Property ParentRelationship() As IBusinessParentRelationship
            Get
                Return _ParentRelationship
            End Get
            Set(ByVal value As IBusinessParentRelationship)
                _ParentRelationship = value
            End Set
        End Property

#End Region

#Region " Rows "

        Public ReadOnly Property CurrentRow() As DataRow
            Get
                Return _CurrentRow
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _View.Count
            End Get
        End Property

        Public Property Sort() As String
            Get
                Return _View.Sort
            End Get
            Set(ByVal value As String)
                _View.Sort = value
            End Set
        End Property

        ''' <summary>Adds a row, makes it the current row and lets the object set its defaults.</summary>
        Public Sub NewRow()
            _CurrentRow = _Table.NewRow()
            _Table.Rows.Add(_CurrentRow)
            RaiseEvent SetDefaultValues()
        End Sub

        Public Sub Clear()
            _Table.Rows.Clear()
            _CurrentRow = Nothing
        End Sub

        ''' <summary>Removes the current row; a row already stored is deleted from the database too.</summary>
        Public Sub DeleteCurrentRow()
            Dim stored As Boolean = _CurrentRow.RowState <> DataRowState.Added
            _CurrentRow.Delete()
            If stored Then WriteRow(_CurrentRow)
            _CurrentRow = If(_View.Count > 0, _View(0).Row, Nothing)
        End Sub

#End Region

#Region " Rules and saving "

        Protected Sub AddBrokenRule(ByVal Field As [Enum], ByVal ErrorMessage As String)
            AddBrokenRule(Field.ToString(), ErrorMessage)
        End Sub

        Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
            _BrokenRules.Add(FieldName & ": " & ErrorMessage)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal Field As [Enum], ByVal ErrorMessageKey As String)
            ' The key itself is stored as the message text, while the framework looks the text up
            ' by key in its localized messages.
            AddBrokenRule(Field.ToString(), ErrorMessageKey)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
            AddBrokenRule(FieldName, ErrorMessageKey)
        End Sub

        ''' <summary>
        ''' Checks the rules and required fields of the current row; when none is broken, writes every
        ''' new and changed row.
        ''' </summary>
        Public Function Save() As SaveUndoResult
            _BrokenRules.Clear()
            If _CurrentRow IsNot Nothing Then
                RaiseEvent CheckRulesOnCurrentRow(New CheckRulesEventArgs())
                For Each field As String In RequiredFields
                    If _CurrentRow(field).ToString().Length = 0 Then AddBrokenRule(field, "A value is required.")
                Next
            End If
            If _BrokenRules.Count > 0 Then Return SaveUndoResult.FailedValidation

            For Each row As DataRow In _Table.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent)
                WriteRow(row)
            Next
            Return SaveUndoResult.Success
        End Function

        ''' <summary>Runs the INSERT, UPDATE or DELETE for one row and accepts its changes.</summary>
        Private Sub WriteRow(ByVal row As DataRow)
            Dim keys As New List(Of String)(PrimaryKeyFields)
            Dim fields As List(Of String) = AllFieldsList.FindAll(Function(f) Not keys.Contains(f))
            Dim cmd As New SqlCommand()
            Dim where As New List(Of String)
            For Each key As String In keys
                where.Add("[" & key & "] = @key_" & key)
                If row.RowState <> DataRowState.Added Then cmd.Parameters.AddWithValue("@key_" & key, row(key, DataRowVersion.Original))
            Next
            If row.RowState <> DataRowState.Deleted Then
                For Each field As String In fields
                    cmd.Parameters.AddWithValue("@" & field, row(field))
                Next
            End If

            Select Case row.RowState
                Case DataRowState.Added
                    cmd.CommandText = "INSERT INTO [" & TableName & "] ([" & String.Join("], [", fields.ToArray()) & "]) VALUES (@" & _
                        String.Join(", @", fields.ToArray()) & "); SELECT last_insert_rowid()"
                Case DataRowState.Modified
                    cmd.CommandText = "UPDATE [" & TableName & "] SET " & String.Join(", ", fields.ConvertAll(Function(f) "[" & f & "] = @" & f).ToArray()) & _
                        " WHERE " & String.Join(" AND ", where.ToArray())
                Case Else
                    cmd.CommandText = "DELETE FROM [" & TableName & "] WHERE " & String.Join(" AND ", where.ToArray())
            End Select

            Dim newKey As Object = DataLayer.DataSources("").ExecuteScalar(cmd)
            If row.RowState = DataRowState.Added Then row(keys(0)) = newKey
            row.AcceptChanges()
        End Sub

#End Region

        ''' <summary>Runs a query and returns its rows in a new DataTable.</summary>
        Protected Function GetDataTable(ByVal Command As DbCommand) As DataTable
            Return DataLayer.DataSources("").GetDataTable(Command)
        End Function

    End Class

    Public Class RequiredFieldsCollection
        Inherits System.Collections.ObjectModel.Collection(Of String)
    End Class

    Public Interface IBusinessParentRelationship
    End Interface

    Public Class BusinessLayerFieldEnumDictionary
        Inherits Dictionary(Of String, [Enum])

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    Public Class PropertyDescriptorDictionary
        Inherits Dictionary(Of String, PropertyDescriptor)

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    ''' <summary>A property descriptor for one field of a business object.</summary>
    Public MustInherit Class FieldPropertyDescriptor
        Inherits PropertyDescriptor

        Public Sub New(ByVal FieldName As String)
            MyBase.New(FieldName, Nothing)
        End Sub

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    Public Class CheckRulesEventArgs
        Inherits EventArgs
    End Class

    Public MustInherit Class CheckFieldSecurityEventArgsBase
        Inherits EventArgs
    End Class

    Public Class CheckFieldSecurityEventArgs(Of T)
        Inherits CheckFieldSecurityEventArgsBase

        Public Sub New(ByVal Field As [Enum], ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo)
        End Sub
    End Class

End Namespace
