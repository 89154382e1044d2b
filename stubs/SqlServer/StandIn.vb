' Stand-in for Microsoft SQL Server, which can't be had here: an ADO.NET provider that hands the work
' on to SQLite (Debian's Mono.Data.Sqlite over libsqlite3) and rewrites the T-SQL that the program
' and its schema send into SQLite's dialect. Registered in the host's config as "SqlServerStandIn".
Imports System.Data
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public NotInheritable Class StandInFactory
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New StandInFactory

    Public Overrides Function CreateConnection() As DbConnection
        Return New StandInConnection
    End Function

    Public Overrides Function CreateDataAdapter() As DbDataAdapter
        Return New StandInDataAdapter
    End Function
End Class

Public Class StandInDataAdapter
    Inherits DbDataAdapter
End Class

''' <summary>
''' Connection string: "Data Source=file;Scripts=a.sql|b.sql", paths from the program's folder. A
''' database file that does not exist yet is created by running the scripts in turn.
''' </summary>
Public Class StandInConnection
    Inherits DbConnection

    Private inner As New SqliteConnection
    Private settings As New DbConnectionStringBuilder

    Public Overrides Property ConnectionString As String
        Get
            Return settings.ConnectionString
        End Get
        Set(value As String)
            settings.ConnectionString = value
        End Set
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, CStr(settings("Data Source")))
        End Get
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return inner.Database
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return inner.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return inner.State
        End Get
    End Property

    Public Overrides Sub Open()
        Dim created As Boolean = Not File.Exists(DataSource)
        inner.ConnectionString = "Data Source=" & DataSource
        inner.Open()
        If Not created Then Return
        For Each script As String In CStr(settings("Scripts")).Split("|"c)
            Using command = CreateCommand()
                command.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, script))
                command.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Public Overrides Sub Close()
        inner.Close()
    End Sub

    Public Overrides Sub ChangeDatabase(databaseName As String)
        inner.ChangeDatabase(databaseName)
    End Sub

    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Return inner.BeginTransaction(isolationLevel)
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New StandInCommand(Me, inner.CreateCommand())
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>A SQLite command whose text is rewritten from T-SQL as it is set.</summary>
Public Class StandInCommand
    Inherits DbCommand

    Private owner As DbConnection
    Private ReadOnly inner As SqliteCommand

    Friend Sub New(connection As DbConnection, inner As SqliteCommand)
        owner = connection
        Me.inner = inner
    End Sub

    ''' <summary>
    ''' The T-SQL that SQLite does not take as it is: DELETE without FROM, N'...' literals, a number
    ''' run into a keyword ("=5AND"), IDENTITY columns and the datetime type (SQLite keeps a date
    ''' as the text that the program sends). Table names need nothing, as SQLite ignores their
    ''' case. String literals and comments are left alone.
    ''' </summary>
    Friend Shared Function ToSqlite(sql As String) As String
        ' Split keeps each literal and comment at an odd index; only the text between is rewritten.
        Dim parts As String() = Regex.Split(sql, "('(?:[^']|'')*'|--[^\n]*)")
        For i = 0 To parts.Length - 1 Step 2
            Dim text As String = parts(i)
            If i + 1 < parts.Length AndAlso parts(i + 1).StartsWith("'") Then text = Regex.Replace(text, "\bN$", "")
            text = Regex.Replace(text, "(^|;)(\s*)DELETE\s+(?!FROM\b)", "$1$2DELETE FROM ", RegexOptions.IgnoreCase)
            text = Regex.Replace(text, "\b(\d+)([A-Za-z_])", "$1 $2")
            text = Regex.Replace(text, "\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+PRIMARY\s+KEY)?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            parts(i) = Regex.Replace(text, "\bdatetime\b", "text", RegexOptions.IgnoreCase)
        Next
        Return String.Concat(parts)
    End Function

    Public Overrides Property CommandText As String
        Get
            Return inner.CommandText
        End Get
        Set(value As String)
            inner.CommandText = ToSqlite(value)
        End Set
    End Property

    Public Overrides Property CommandTimeout As Integer
        Get
            Return inner.CommandTimeout
        End Get
        Set(value As Integer)
            inner.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property CommandType As CommandType
        Get
            Return inner.CommandType
        End Get
        Set(value As CommandType)
            inner.CommandType = value
        End Set
    End Property

    Public Overrides Property UpdatedRowSource As UpdateRowSource
        Get
            Return inner.UpdatedRowSource
        End Get
        Set(value As UpdateRowSource)
            inner.UpdatedRowSource = value
        End Set
    End Property

    Public Overrides Property DesignTimeVisible As Boolean
        Get
            Return inner.DesignTimeVisible
        End Get
        Set(value As Boolean)
            inner.DesignTimeVisible = value
        End Set
    End Property

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return owner
        End Get
        Set(value As DbConnection)
            owner = value
        End Set
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return inner.Transaction
        End Get
        Set(value As DbTransaction)
            inner.Transaction = value
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return inner.Parameters
        End Get
    End Property

    Public Overrides Sub Cancel()
        inner.Cancel()
    End Sub

    Public Overrides Sub Prepare()
        inner.Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return inner.CreateParameter()
    End Function

    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Return inner.ExecuteReader(behavior)
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Return inner.ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Return inner.ExecuteScalar()
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
