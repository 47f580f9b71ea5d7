' Stand-in for System.Data.SqlServerCe (SQL Server Compact, a Windows-only native engine).
' The work is handed to SQLite through Mono.Data.Sqlite: the file named by Data Source is that
' SQLite database. The T-SQL forms that SQLite lacks are turned into SQLite before they run, and
' the engine's errors reach the program as SqlCeException.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Carries only a message and the SQLite exception. The public SqlCeException also gives an
    ''' Errors collection and native error numbers, which this one lacks.
    ''' </summary>
    Public Class SqlCeException
        Inherits DbException

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Friend Module SqlCeEngineCalls

        ''' <summary>Runs one call of the engine, and rethrows its errors as SqlCeException.</summary>
        Friend Function Run(Of T)(ByVal engineCall As Func(Of T)) As T
            Try
                Return engineCall()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Friend Function DataSource(ByVal connectionString As String) As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Return CStr(builder("Data Source")).Trim()
        End Function

        ''' <summary>Turns the T-SQL forms that the program uses into SQLite.</summary>
        Friend Function ToSqlite(ByVal sql As String) As String
            sql = Regex.Replace(sql, "newid\(\)", "(randomblob(16))", RegexOptions.IgnoreCase)
            ' GETDATE() becomes local time as text with milliseconds, so stored dates are strings
            ' that SQLite compares as text. SQL Server Compact returns a datetime.
            sql = Regex.Replace(sql, "getdate\(\)", "(strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime'))", RegexOptions.IgnoreCase)
            ' Only a TABLE_NAME column is given. SQL Server Compact's INFORMATION_SCHEMA.TABLES
            ' also has TABLE_TYPE and other columns.
            sql = Regex.Replace(sql, "INFORMATION_SCHEMA\.TABLES", "(SELECT name AS TABLE_NAME FROM sqlite_master WHERE type = 'table')", RegexOptions.IgnoreCase)
            Return Regex.Replace(sql, "OUTER APPLY\s*\(\s*select\s.+?\sfrom\s+(\w+)\s+where\s(.+?)\)\s*as\s+(\w+)",
                                 "LEFT JOIN $1 AS $3 ON $3.rowid = (SELECT rowid FROM $1 WHERE $2)", RegexOptions.IgnoreCase)
        End Function

    End Module

    Public Class SqlCeEngine
        Implements IDisposable

        Private ReadOnly path As String

        Public Sub New(ByVal connectionString As String)
            path = DataSource(connectionString)
        End Sub

        Public Sub CreateDatabase()
            If IO.File.Exists(path) Then Throw New SqlCeException("The database file already exists: " & path, Nothing)
            SqliteConnection.CreateFile(path)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New SqliteConnection("Data Source=" & DataSource(connectionString) & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Run(Function()
                    Inner.Open()
                    Return Inner
                End Function)
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SqlCeParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Friend ReadOnly Items As New List(Of SqlCeParameter)

        Public Function Add(ByVal parameter As SqlCeParameter) As SqlCeParameter
            Items.Add(parameter)
            Return parameter
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, value))
        End Function
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Friend ReadOnly Inner As SqliteCommand
        Public ReadOnly Parameters As New SqlCeParameterCollection

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Inner = New SqliteCommand(ToSqlite(commandText), connection.Inner)
        End Sub

        Public Property CommandType As CommandType
            Get
                Return Inner.CommandType
            End Get
            Set(ByVal value As CommandType)
                Inner.CommandType = value
            End Set
        End Property

        ''' <summary>Hands the parameters, as they are now, to the engine's command.</summary>
        Friend Function Prepared() As SqliteCommand
            Inner.Parameters.Clear()
            For Each parameter As SqlCeParameter In Parameters.Items
                Inner.Parameters.Add(New SqliteParameter(parameter.ParameterName, If(parameter.Value, DBNull.Value)))
            Next
            Return Inner
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function() Prepared().ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function() Prepared().ExecuteScalar())
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(Run(Function() Prepared().ExecuteReader()))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            inner = reader
        End Sub

        Public Function Read() As Boolean
            Return Run(Function() inner.Read())
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return inner(ordinal)
            End Get
        End Property

        Public Sub Close()
            inner.Close()
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Implements IDisposable

        Friend ReadOnly Inner As SqliteDataAdapter
        Private ReadOnly command As SqlCeCommand

        Public Sub New(ByVal selectCommand As SqlCeCommand)
            command = selectCommand
            Inner = New SqliteDataAdapter(selectCommand.Inner)
        End Sub

        Public Function Fill(ByVal table As DataTable) As Integer
            command.Prepared()
            Return Run(Function() Inner.Fill(table))
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            command.Prepared()
            Return Run(Function() Inner.Fill(dataSet, srcTable))
        End Function

        Public Function Update(ByVal table As DataTable) As Integer
            Return Run(Function() Inner.Update(table))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    ''' <summary>Gives the adapter the UPDATE, INSERT and DELETE of its SELECT, by primary key.</summary>
    Public Class SqlCeCommandBuilder
        Implements IDisposable

        Private ReadOnly inner As SqliteCommandBuilder

        Public Sub New(ByVal adapter As SqlCeDataAdapter)
            inner = New SqliteCommandBuilder(adapter.Inner)
            ' Updates and deletes here match a row by its primary key alone, so a row changed
            ' elsewhere since it was read is overwritten. The public SqlCeCommandBuilder by
            ' default also compares the original values, and the update then fails with a
            ' concurrency error when no row matches.
            inner.ConflictOption = ConflictOption.OverwriteChanges
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            inner.Dispose()
        End Sub
    End Class

End Namespace
