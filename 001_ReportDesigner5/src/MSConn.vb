Option Explicit On
Imports System.Data.OleDb
Public Class MSConn
    Private Conn As OleDbConnection
    ''' <summary>
    ''' No Catch here, so open or query errors reach the caller instead of a message box; the
    ''' connection is closed either way and stays usable for the next call.
    ''' </summary>
    Public Function GetDataTable(ByVal sql As String) As DataTable
        Dim DT As New DataTable
        Conn.Open()
        Try
            Dim CMD As New OleDbCommand(sql, Conn)
            Dim DA As New OleDbDataAdapter(CMD)
            DA.Fill(DT)
        Finally
            Conn.Close()
        End Try

        Return DT
    End Function
    Public Function GetSchema() As DataTable
        Dim DT As New DataTable
        Try
            Conn.Open()
            ' Four Nothing restrictions mean no filter on catalog, schema, name or type.
            DT = Conn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, Nothing})
            Dim lastRow As Integer = DT.Rows.Count - 1
            For i As Integer = 0 To lastRow Step 1
                ' Walks from the last row to the first, so removing a row never shifts a row not
                ' yet checked. Column 3 is TABLE_TYPE; the case-insensitive test keeps only plain
                ' tables.
                If LCase(DT.Rows(lastRow - i).Item(3)) <> LCase("TABLE") Then DT.Rows.RemoveAt(lastRow - i)
            Next
            Conn.Close()
            'Check if view or table
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Getting Database Tables")
        End Try
        Return DT
    End Function
    Public Function Connect() As Boolean
        Dim result As Boolean = False
        Try
            Conn.Open()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
                result = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error connecting to Microsoft Database")
        End Try
        Return result
    End Function
    'Connection string in the form of:
    '"provider=microsoft.jet.oledb.4.0;Data Source=" & MSConn & ";Persist Security Info=False"
    Public Sub New(ByVal DT As DataTable, ByVal sql As String, ByVal connstr As String)
        Try
            Conn = New OleDbConnection(connstr)
            Conn.Open()
            Dim CMD As New OleDbCommand(sql, Conn)
            Dim DA As New OleDbDataAdapter(CMD)
            ' Clears earlier rows so the table holds only this query's results.
            DT.Rows.Clear()
            DA.Fill(DT)
            Conn.Close()
        Catch ex As Exception
            If Conn IsNot Nothing Then Conn.Close()
            MessageBox.Show("Cannot connect to database: " & ex.Message, "Cannot connect to OLEDb database")
        End Try
    End Sub
    Public Sub New(ByVal connstr As String)
        Conn = New System.Data.OleDb.OleDbConnection(connstr)
    End Sub
End Class
