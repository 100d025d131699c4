Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' One MySQL connection to the POS database (DB_Module server, uid, pwd, db), used as
''' "Using cn As New LNBase": set SQL, InitializeCommand, OpenConnection, read through DataReader,
''' CloseConnection. InitializeTransaction opens the connection and starts a transaction that
''' Command then runs in, until CommitTransaction or RollbackTransaction.
''' </summary>
Public Class LNBase
    Implements IDisposable

    Public SQL As String = ""
    Public Connection As MySqlConnection
    Public Command As MySqlCommand
    Public DataReader As MySqlDataReader
    Private Transaction As MySqlTransaction

    Public ReadOnly Property ConnectionString As String
        Get
            Dim csb As New MySqlConnectionStringBuilder()
            csb.Server = DB_Module.server
            csb.UserID = DB_Module.uid
            csb.Password = DB_Module.pwd
            csb.Database = DB_Module.db
            csb.CharacterSet = "utf8"
            If DB_Module.ConnTimeout > 0 Then csb.ConnectionTimeout = CUInt(DB_Module.ConnTimeout)
            Return csb.ConnectionString
        End Get
    End Property

    Private Sub MakeConnection()
        If Connection Is Nothing Then
            Connection = New MySqlConnection(ConnectionString)
        End If
    End Sub

    ''' <summary>Builds Command from SQL on this connection (inside the transaction if one runs).</summary>
    Public Sub InitializeCommand()
        MakeConnection()
        If Command Is Nothing Then
            Command = New MySqlCommand(SQL, Connection, Transaction)
        Else
            Command.Connection = Connection
            Command.Transaction = Transaction
            Command.CommandText = SQL
        End If
    End Sub

    Public Sub OpenConnection()
        MakeConnection()
        If Connection.State <> ConnectionState.Open Then
            Connection.Open()
        End If
    End Sub

    Public Sub CloseConnection()
        If DataReader IsNot Nothing AndAlso Not DataReader.IsClosed Then
            DataReader.Close()
        End If
        If Connection IsNot Nothing AndAlso Connection.State <> ConnectionState.Closed Then
            Connection.Close()
        End If
    End Sub

    ''' <summary>Runs SQL and fills dt with its rows (and columns the table does not have yet).</summary>
    Public Sub FillDataTable(ByVal dt As DataTable)
        InitializeCommand()
        Using da As New MySqlDataAdapter(Command)
            da.Fill(dt)
        End Using
    End Sub

    Public Sub AddParameter(ByVal name As String, ByVal type As MySqlDbType, ByVal size As Integer, ByVal value As Object)
        If Command Is Nothing Then InitializeCommand()
        Dim p As MySqlParameter = Command.Parameters.Add(name, type, size)
        p.Value = If(value, DBNull.Value)
    End Sub

    Public Sub InitializeTransaction()
        OpenConnection()
        Transaction = Connection.BeginTransaction()
        InitializeCommand()
    End Sub

    Public Sub ExecuteTransaction(ByVal sqlText As String)
        If Transaction Is Nothing Then InitializeTransaction()
        Command.Parameters.Clear()
        Command.CommandText = sqlText
        Command.ExecuteNonQuery()
    End Sub

    Public Sub CommitTransaction()
        Transaction.Commit()
        Transaction = Nothing
        CloseConnection()
    End Sub

    ''' <summary>Called from Catch blocks, so it does nothing when no transaction was started.</summary>
    Public Sub RollbackTransaction()
        Try
            If Transaction IsNot Nothing Then Transaction.Rollback()
        Catch ex As Exception
        End Try
        Transaction = Nothing
        CloseConnection()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Transaction IsNot Nothing Then RollbackTransaction()
        CloseConnection()
        If Command IsNot Nothing Then Command.Dispose()
        If Connection IsNot Nothing Then Connection.Dispose()
        Command = Nothing
        Connection = Nothing
    End Sub
End Class
End Namespace
