' Lists inventory count sessions in a paged, searchable grid and opens dialogs to add, edit, view
' or delete them. Reload filters on the search text, passes a matching count to the pagination
' control, then reads one page of sessions, with their summed counted quantity and employee name,
' into the grid. Entering a cell stores its position in mouseLocation, which the context menu, its
' item handlers and double-click use to find the target row. Dialogs that finish with OK trigger a
' reload of page 1 with no filter.
Namespace POS5
Public Partial Class CountList
    Public Sub New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()
        RowMenus(dataGridView1)
    End Sub
    Public Sub Reload(Optional page As Integer = 0, Optional search As String = Nothing)
        Dim cond As String = ""
        ' pagination calls Reload(page) alone: the page then keeps the search typed in textBox1.
        If search Is Nothing Then search = textBox1.Text.ToLower
        ' Backslashes and single quotes are doubled so the text can sit inside a quoted SQL
        ' literal, so O'Brien becomes O''Brien.
        search = search.Replace("\", "\\").Replace("'", "''")
        If search.Length > 0 Then
            cond = "lcase(countdate) Like " & "'%" & search & "%' OR lcase(empname) Like " & "'%" & search & "%' OR lcase(comment) Like '%" & search & "%'"
        End If

        ' The total number of matching sessions lets pagination1 work out how many pages to offer
        ' before any rows are read.
        Dim count As Integer = Dcount("itemcount LEFT JOIN employee ON employee.id=itemcount.employee", cond, "*", False)
        pagination1.myParent = Me
        pagination1.Paginate(count)
        ' A page below 1 becomes 1 so the LIMIT offset is never negative; with ItemsPerPage of 20,
        ' page 3 gives LIMIT 40, 20.
        If page < 1 Then page = 1
        dataGridView1.Rows.Clear()

        Using db As New LNBase
            Try
                If search.Length > 0 Then
                    cond = " AND lcase(countdate) Like " & "'%" & search & "%' OR lcase(empname) Like " & "'%" & search & "%' OR lcase(comment) Like '%" & search & "%'"
                End If
                ' The derived table totals qty per cid, so each session row carries its counted
                ' quantity as cqoh; a session with no itemcounting rows gets null, which ToString
                ' shows as an empty cell.
                Dim sums As String = "(SELECT SUM(qty) as cqoh, cid FROM itemcounting GROUP BY cid) C"
                db.SQL = "SELECT * FROM (itemcount LEFT JOIN " & sums & " ON C.cid=itemcount.id) LEFT JOIN employee ON employee.id=itemcount.employee WHERE 1=1 " & cond & " GROUP BY itemcount.id ORDER BY countdate DESC, status DESC LIMIT " & CInt((page - 1) * ItemsPerPage) & ", " & ItemsPerPage & ";"
                db.InitializeCommand()
                db.OpenConnection()
                db.DataReader = db.Command.ExecuteReader

                Dim i = 0

                If db.DataReader.HasRows Then
                    ' The grid-level menu is removed and contextMenuStrip1 is attached to each row
                    ' instead, so right-clicking below the rows shows no menu.
                    dataGridView1.ContextMenuStrip = Nothing
                    
                    While db.DataReader.Read
                        dataGridView1.Rows.Add()

                        ' Rows were cleared above, so each Rows.Add appends at index i and i ends
                        ' as the number of rows on this page.
                        dataGridView1.Rows(i).Height = 30
                        dataGridView1.Rows(i).Cells(0).Value = db.DataReader("id")
                        dataGridView1.Rows(i).Cells(1).Value = Format(db.DataReader("countdate"), "yyyy-MM-dd HH:mm")
                        dataGridView1.Rows(i).Cells(2).Value = db.DataReader("cqoh").ToString
                        dataGridView1.Rows(i).Cells(3).Value = db.DataReader("empname").ToString
                        dataGridView1.Rows(i).Cells(4).Value = db.DataReader("comment")

                        ' A true status marks the session closed; the "Closed" text written here
                        ' is what the menu and open handlers compare against.
                        If db.DataReader("status") Then
                            dataGridView1.Rows(i).Cells(5).Value = "Closed"
                            dataGridView1.Rows(i).Cells(5).Style.BackColor = Color.LightPink
                        Else
                            dataGridView1.Rows(i).Cells(5).Value = "Open"
                            dataGridView1.Rows(i).Cells(5).Style.BackColor = Color.LightGreen
                        End If

                        dataGridView1.Rows(i).ContextMenuStrip = contextMenuStrip1
                        i = i + 1
                    End While
                End If

                pagination1.ItemsCount(i, page)

                db.DataReader.Close()
                db.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Inventory Items")
            End Try
        End Using
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        Dim f As New AddCountList
        ShowPlexiglass(f, mForm)
        ' Passing "" reloads without any filter, even if textBox1 still holds text.
        If f.OK Then Reload(1, "")
        f.Dispose()

        Threading.Thread.Sleep(200)
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click

    End Sub
    ''' <summary>
    ''' Last cell the mouse entered; it stays Nothing until the pointer first enters a cell.
    ''' </summary>
    Private mouseLocation As DataGridViewCellEventArgs
    Sub DataGridView1CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView1.CellMouseEnter
        mouseLocation = e
    End Sub
    Sub OpenToolStripMenuItemClick(sender As Object, e As EventArgs) Handles openToolStripMenuItem.Click
        Try
            Dim f As New Counting
            f.label3.Text = dataGridView1.Rows(mouseLocation.RowIndex).Cells(1).Value
            f.Edit = True
            f.ID = dataGridView1.Rows(mouseLocation.RowIndex).Cells(0).Value

            ' Closed sessions open in the Counting form with View set, alongside Edit.
            If dataGridView1.Rows(mouseLocation.RowIndex).Cells(5).Value = "Closed" Then f.View = True

            ShowPlexiglass(f, mForm)
            If f.OK Then Reload(1, "")
            f.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Opening Count list")
        End Try

        Threading.Thread.Sleep(200)
    End Sub
    Sub ContextMenuStrip1Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles contextMenuStrip1.Opening
        ' The menu is cancelled when no cell has been hovered, the hovered row is the header
        ' (RowIndex -1), or the index is past the current rows after a reload.
        If mouseLocation Is Nothing OrElse mouseLocation.RowIndex < 0 OrElse mouseLocation.RowIndex >= dataGridView1.Rows.Count Then
            e.Cancel = True
            Exit Sub
        End If
        If dataGridView1.Rows(mouseLocation.RowIndex).Cells(5).Value = "Closed" Then
            openToolStripMenuItem.Text = "View"
            editToolStripMenuItem.Enabled = False
            deleteToolStripMenuItem.Enabled = False
        Else
            openToolStripMenuItem.Text = "Open"
            editToolStripMenuItem.Enabled = True
            deleteToolStripMenuItem.Enabled = True
        End If
    End Sub
    Sub EditToolStripMenuItemClick(sender As Object, e As EventArgs) Handles editToolStripMenuItem.Click
        Dim f As New AddCountList
        f.Edit = True
        f.ID = dataGridView1.Rows(mouseLocation.RowIndex).Cells(0).Value
        ShowPlexiglass(f, mForm)
        If f.OK Then Reload(1, "")
        f.Dispose()

        Threading.Thread.Sleep(200)
    End Sub
    Sub TextBox1KeyUp(sender As Object, e As KeyEventArgs) Handles textBox1.KeyUp
        Reload(1, textBox1.Text.ToLower)
    End Sub
    Sub DeleteToolStripMenuItemClick(sender As Object, e As EventArgs) Handles deleteToolStripMenuItem.Click
        ' The session's itemcounting rows are deleted first, then the itemcount row; success
        ' depends only on the second RunQuery.
        Dim id As Integer = CInt(dataGridView1.Rows(mouseLocation.RowIndex).Cells(0).Value)
        If MsgBox("Are you sure you want to delete the Inventory count session?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim OK As Boolean = False
            RunQuery("DELETE FROM itemcounting WHERE cid=" & id, False)
            If RunQuery("DELETE FROM itemcount WHERE id=" & id, False) Then
                AuditLog("Inventory Item Count Session #" & id & " Deleted.")
                OK = True
            End If

            If OK Then
                Reload(1, "")
                XMessagebox("Data Deleted successfully.", 1)
            Else
                MessageBox.Show("Inventory Count could not be deleted.", "Error Deleting")
            End If
        End If
    End Sub
    Sub DataGridView1CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dataGridView1.CellMouseDoubleClick
        ' Header double-clicks (RowIndex -1) are ignored; the open handler takes its row from
        ' mouseLocation, which CellMouseEnter set when the pointer entered the clicked cell.
        If e.RowIndex >= 0 Then OpenToolStripMenuItemClick(Nothing, Nothing)
    End Sub

    Private Sub CountList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
