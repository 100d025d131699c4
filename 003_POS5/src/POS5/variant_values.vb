' Edits the list of values belonging to one variant, picked by varID, which the caller sets before
' the form loads. Load fills the grid with each saved value's id in column 0 and its text in
' column 1. Rows added through the context menu carry id 0 until saved. Removing a saved row
' records its id in deleted, and Save then writes the updates, inserts and those deletes in one
' transaction. OK turns True only after a successful commit, so the caller can tell a save from a
' cancel.
Imports MySql.Data.MySqlClient

Namespace POS5
Public Partial Class variant_values
    ''' <summary>
    ''' Must be set before Load runs; it filters the query and becomes the variant_var_id of
    ''' inserted rows.
    ''' </summary>
    Public varID As Integer
    Public OK As Boolean
	
    Public Sub New()
        ' The InitializeComponent() call is required for Windows Forms designer support.
        Me.InitializeComponent()
        RowMenus(dataGridView1)
    End Sub
    ''' <summary>
    ''' The last data cell the pointer entered; Delete and Edit act on its row, not on the selected
    ''' row.
    ''' </summary>
    Private hoverCell As DataGridViewCellEventArgs = Nothing
    ''' <summary>
    ''' Saved values removed with Delete Value; Save deletes them.
    ''' </summary>
    Private deleted As New List(Of Integer)
    Public Sub Variant_valuesLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT * FROM variant_value WHERE variant_var_id=" & varID & ";"
                cn.InitializeCommand()
                cn.OpenConnection()
                cn.DataReader = cn.Command.ExecuteReader()
                ' c is the index of the row just added, so the third record read fills row 2.
                Dim c As Integer = 0
                If cn.DataReader.HasRows Then
                    While cn.DataReader.Read
                        dataGridView1.Rows.Add()
                        ' Each loaded row gets the row menu, so Delete and Edit are offered on it.
                        dataGridView1.Rows(c).ContextMenuStrip = Me.ContextMenuStrip2
                        dataGridView1.Rows(c).Cells(0).Value = cn.DataReader!val_id
                        dataGridView1.Rows(c).Cells(1).Value = cn.DataReader!value.ToString
                        c += 1
                    End While
                End If
                cn.DataReader.Close()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading values")
            End Try
        End Using
    End Sub
    Public Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        ' Set only after the commit, so the form closes only when every write succeeded.
        Dim success As Boolean = False
        Using cn As New LNBase
            Try
                cn.InitializeTransaction()
                For i As Integer = 0 To dataGridView1.Rows.Count - 1
                    Dim r As DataGridViewRow = dataGridView1.Rows(i)
                    ' Column 0 holds the saved id, or 0 for a row added in this session.
                    Dim vid As Integer = r.Cells(0).Value
                    Dim value As String = ""
                    If Not (r.Cells(1).Value Is DBNull.Value Or r.Cells(1).Value Is Nothing) Then value = Trim(r.Cells(1).Value)
                    ' Rows whose trimmed text is empty are skipped entirely, so a saved value
                    ' cleared to blank keeps its old text in the table.
                    If value.Length > 0 Then
                        ' A positive id updates that row; id 0 inserts a new one under varID.
                        If vid > 0 Then
                            cn.Command.CommandText = "UPDATE variant_value SET value=@1 WHERE val_id=" & vid
                        Else
                            cn.Command.CommandText = "INSERT INTO variant_value (value, variant_var_id) VALUES (@1, " & varID & ");"
                        End If
                        cn.AddParameter("@1", MySqlDbType.VarChar, 45, value)
                        cn.Command.ExecuteNonQuery()
                        ' Clearing lets the next statement on the shared command add @1 again.
                        cn.Command.Parameters.Clear()
                    End If
                    r = Nothing
                Next
                ' Deletes run after the row loop, inside the same transaction.
                For Each vid As Integer In deleted
                    cn.Command.CommandText = "DELETE FROM variant_value WHERE val_id=@1;"
                    cn.AddParameter("@1", MySqlDbType.Int32, 11, vid)
                    cn.Command.ExecuteNonQuery()
                    cn.Command.Parameters.Clear()
                Next
                ' Committing here makes the updates, inserts and deletes land together; any
                ' exception above rolls all of them back.
                cn.CommitTransaction()
                success = True
            Catch ex As Exception
                cn.RollbackTransaction()
                MessageBox.Show(ex.Message, "Error Saving variant")
            End Try
        End Using

        If success Then
            OK = True
            Close()
        End If
    End Sub
    Public Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        Close()
    End Sub

    Private Sub DeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeToolStripMenuItem.Click
        Dim ln As Integer = hoverCell.RowIndex
        If MsgBox("Are you sure you want to remove '" & dataGridView1.Rows(ln).Cells(1).Value & "' from the list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Only a saved row (id above 0) needs a DELETE; an unsaved row is just dropped.
            ' Nothing leaves the database until Save.
            If dataGridView1.Rows(ln).Cells(0).Value > 0 Then deleted.Add(dataGridView1.Rows(ln).Cells(0).Value)
            dataGridView1.Rows.RemoveAt(ln)
        End If
    End Sub

    Private Sub dataGridView1_CellMouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dataGridView1.CellMouseEnter
        ' The header row has index -1, so hoverCell only ever holds a data row.
        If e.RowIndex >= 0 Then hoverCell = e
    End Sub

    Private Sub NewValueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewValueToolStripMenuItem.Click, NewValueToolStripMenuItem1.Click
        Dim n As New AddVariantValue
        n.value = ""
        n.ShowDialog()
        If n.OK Then
            Dim r As Integer = dataGridView1.Rows.Count
            Me.dataGridView1.Rows.Add()
            dataGridView1.Rows(r).ContextMenuStrip = Me.ContextMenuStrip2
            ' Id 0 marks the row as unsaved, so Save inserts it.
            dataGridView1.Rows(r).Cells(0).Value = 0
            dataGridView1.Rows(r).Cells(1).Value = n.value
        End If
        n.Dispose()
    End Sub

    Private Sub EditValueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditValueToolStripMenuItem.Click
        ' Mono's right click leaves the current cell in edit, whose end would write its old text back.
        dataGridView1.EndEdit()
        Dim ln As Integer = hoverCell.RowIndex
        Dim ed As New AddVariantValue
        ' The dialog starts with the row's current text, which is replaced only when the dialog
        ' reports OK.
        ed.value = dataGridView1.Rows(ln).Cells(1).Value
        ed.ShowDialog()
        If ed.OK Then
            dataGridView1.Rows(ln).Cells(1).Value = ed.value
        End If
        ed.Dispose()
    End Sub
End Class
End Namespace
