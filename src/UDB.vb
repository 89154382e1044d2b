Imports System.Configuration
Imports System.Data.Common

Namespace Global.TELVILIO.Machine
    ''' <summary>
    ''' Runs SQL on the database that the host program's config names under "TELVILIO", through the
    ''' provider that its providerName registers. Values go in as parameters @p0, @p1, ...
    ''' </summary>
    Public Class UDB
        ''' <summary>
        ''' Names the connectionStrings entry that both Settings and Factory read again each time
        ''' they are used.
        ''' </summary>
        Private Const ConnectionName As String = "TELVILIO"

        Public Shared Function SelectTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            ' Both are disposed in reverse order when the block ends, so the connection closes
            ' even when Fill throws.
            Using connection = Open(), command = NewCommand(connection, sql, values)
                ' The adapter comes from the same provider factory as the connection, read again
                ' from the config.
                Dim adapter = Factory.CreateDataAdapter()
                adapter.SelectCommand = command
                ' Fill finds the connection already open, so it leaves it open for the Using block
                ' to close.
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>Returns the number of rows affected.</summary>
        Public Shared Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using connection = Open(), command = NewCommand(connection, sql, values)
                ' Returning inside Using still disposes the command and the connection after
                ' ExecuteNonQuery has returned.
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Private Shared ReadOnly Property Settings As ConnectionStringSettings
            Get
                Return ConfigurationManager.ConnectionStrings(ConnectionName)
            End Get
        End Property

        Private Shared ReadOnly Property Factory As DbProviderFactory
            Get
                Return DbProviderFactories.GetFactory(Settings.ProviderName)
            End Get
        End Property

        Private Shared Function Open() As DbConnection
            Dim connection = Factory.CreateConnection()
            connection.ConnectionString = Settings.ConnectionString
            ' The caller owns the open connection and must dispose it.
            connection.Open()
            Return connection
        End Function

        Private Shared Function NewCommand(ByVal connection As DbConnection, ByVal sql As String, ByVal values() As Object) As DbCommand
            Dim command = connection.CreateCommand()
            command.CommandText = sql
            ' Value i becomes parameter @p i, so Execute(sql, 7, Nothing) adds @p0 = 7 and @p1 =
            ' DBNull.Value.
            For i = 0 To values.Length - 1
                Dim parameter = command.CreateParameter()
                parameter.ParameterName = "@p" & i
                ' Nothing is turned into DBNull.Value so that it reaches the database as NULL.
                parameter.Value = If(values(i), DBNull.Value)
                command.Parameters.Add(parameter)
            Next
            Return command
        End Function
    End Class
End Namespace
