' Stand-in for the business-object framework's data layer and its SQL Server data source. The data
' source keeps the SQL Server connection string it is given and runs the commands on SQLite:
' database=NAME is the file NAME.db in |DataDirectory| (App_Data under ASP.NET).
Option Strict On

Imports System.Collections.ObjectModel
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Data

    Public Class DataLayer
        Public Shared ReadOnly DataSources As New DataSourceCollection()
    End Class

    Public Class DataSourceCollection
        Inherits KeyedCollection(Of String, SqlDataSourceItem)

        Protected Overrides Function GetKeyForItem(ByVal item As SqlDataSourceItem) As String
            Return item.DataSourceKey
        End Function
    End Class

    Public Class SqlDataSourceItem
        Private ReadOnly _DataSourceKey As String
        Private ReadOnly _ConnectionString As String

        Public Sub New(ByVal DataSourceKey As String, ByVal ConnectionString As String)
            _DataSourceKey = DataSourceKey
            _ConnectionString = ConnectionString
        End Sub

        Public ReadOnly Property DataSourceKey() As String
            Get
                Return _DataSourceKey
            End Get
        End Property

        Public Function GetDataTable(ByVal Command As DbCommand) As DataTable
            Dim table As New DataTable()
            Using connection As SqliteConnection = Open(), command2 As SqliteCommand = Copy(Command, connection), reader As DbDataReader = command2.ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Function

        Public Function ExecuteScalar(ByVal Command As DbCommand) As Object
            Using connection As SqliteConnection = Open(), command2 As SqliteCommand = Copy(Command, connection)
                Return command2.ExecuteScalar()
            End Using
        End Function

        Private Function Open() As SqliteConnection
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = _ConnectionString
            Dim file As String = Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), CStr(builder("database")) & ".db")
            Dim connection As New SqliteConnection("Data Source=" & file)
            connection.Open()
            Return connection
        End Function

        ''' <summary>Copies the command's text and parameters over to a SQLite command.</summary>
        Private Shared Function Copy(ByVal Command As DbCommand, ByVal connection As SqliteConnection) As SqliteCommand
            Dim result As New SqliteCommand(ToSqlite(Command.CommandText), connection)
            For Each parameter As DbParameter In Command.Parameters
                result.Parameters.AddWithValue(parameter.ParameterName, If(parameter.Value, DBNull.Value))
            Next
            Return result
        End Function

        ''' <summary>Rewrites the T-SQL that SQLite lacks: SELECT TOP n, and + between strings.</summary>
        Private Shared Function ToSqlite(ByVal sql As String) As String
            Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then sql = "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            Return Regex.Replace(sql, "'\s*\+|\+\s*'", Function(m) m.Value.Replace("+", "||"))
        End Function
    End Class

End Namespace
