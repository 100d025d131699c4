Imports MySql.Data.MySqlClient
Namespace POS5
''' <summary>
''' Counts the stock items in count session ID (CountList opens it; View for a closed session).
''' Save keeps the counted quantities in itemcounting; Close Count also sets each counted item's
''' quantity on hand (and its expiry batches, counted in Exp_product_Counting) to what was counted
''' and closes the session. itemcounting.qoh keeps the quantity the system held.
''' </summary>
Public Class Counting
    ''' <summary>
    ''' Id of the itemcount session; every itemcounting row saved here carries it as cid.
    ''' </summary>
    Public ID As Integer
    Public Edit As Boolean = False
    ''' <summary>
    ''' View opens a closed session: LoadItems then reads only its saved rows and their stored
    ''' system quantities, and the grid and buttons are locked.
    ''' </summary>
    Public View As Boolean = False
    ''' <summary>
    ''' Set only after SaveCount succeeds, so the caller knows to refresh.
    ''' </summary>
    Public OK As Boolean = False
    ''' <summary>
    ''' Store counted in multistore; stays 1 when the session row has no locid, since Dlookup then
    ''' gives "".
    ''' </summary>
    Private loc As Integer = 1
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub CountingLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        FlatBtn(button1, btnStyle.OK)
        FlatBtn(button2, btnStyle.Other)
        FlatBtn(button3, btnStyle.Cancel)
        ' With View, neither Save nor Close Count is offered, so SaveCount cannot run on a closed
        ' session.
        button1.Visible = Not View
        button2.Visible = Not View
        dataGridView1.ReadOnly = View
        LoadItems()
    End Sub
    ''' <summary>
    ''' Grid columns: 0 item id, 1 code, 2 name, 3 system quantity, 4 counted, 5 difference, 6 has
    ''' expiry dates, 7 batch text.
    ''' </summary>
    Public Sub LoadItems()
        dataGridView1.Rows.Clear()
        Dim lc As String = Dlookup("locid", "itemcount", "id=" & CInt(ID)).ToString
        If lc <> "" Then loc = CInt(lc)
        Using cn As New LNBase
            Try
                ' The two open-session queries list every stock item (item_type below 2), with the
                ' session's earlier counts left-joined; multistore takes the quantity this store
                ' holds from items_qty, else items.qoh.
                If View Then
                    cn.SQL = "SELECT itemcounting.itemid AS id, code, i_name, itemcounting.qoh AS sqoh, qty, has_exp_date, expdet FROM itemcounting LEFT JOIN items ON items.id=itemcounting.itemid WHERE cid=@1 ORDER BY i_name;"
                ElseIf MultiStore Then
                    cn.SQL = "SELECT items.id, code, i_name, IFNULL(q.lqoh, 0) AS sqoh, c.qty, has_exp_date, c.expdet FROM (items LEFT JOIN itemcounting c ON c.itemid=items.id AND c.cid=@1) LEFT JOIN items_qty q ON q.itemid=items.id AND q.locid=@2 WHERE item_type < 2 ORDER BY i_name;"
                Else
                    cn.SQL = "SELECT items.id, code, i_name, IFNULL(items.qoh, 0) AS sqoh, c.qty, has_exp_date, c.expdet FROM items LEFT JOIN itemcounting c ON c.itemid=items.id AND c.cid=@1 WHERE item_type < 2 ORDER BY i_name;"
                End If
                cn.InitializeCommand()
                cn.AddParameter("@1", MySqlDbType.Int32, 11, ID)
                cn.AddParameter("@2", MySqlDbType.Int32, 11, loc)
                cn.OpenConnection()
                cn.DataReader = cn.Command.ExecuteReader
                ' i tracks the row just added, so Rows(i) is the one being filled.
                Dim i As Integer = 0
                While cn.DataReader.Read
                    dataGridView1.Rows.Add()
                    With dataGridView1.Rows(i)
                        .Height = 28
                        .Cells(0).Value = cn.DataReader("id")
                        .Cells(1).Value = cn.DataReader("code").ToString
                        .Cells(2).Value = cn.DataReader("i_name").ToString
                        .Cells(3).Value = cn.DataReader("sqoh")
                        ' A NULL qty leaves the cell empty, which means not counted, as distinct
                        ' from a count of 0.
                        If cn.DataReader("qty") IsNot DBNull.Value Then .Cells(4).Value = cn.DataReader("qty").ToString
                        ' A NULL has_exp_date reads as False.
                        .Cells(6).Value = cn.DataReader("has_exp_date") IsNot DBNull.Value AndAlso CBool(cn.DataReader("has_exp_date"))
                        .Cells(7).Value = cn.DataReader("expdet").ToString
                        ' Items with expiry dates are counted batch by batch in Exp_product_Counting.
                        If .Cells(6).Value Then
                            .Cells(4).ReadOnly = True
                            .Cells(4).Style.BackColor = Color.LightYellow
                        End If
                    End With
                    ShowDifference(i)
                    i += 1
                End While
                cn.DataReader.Close()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Count Items")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' The difference is counted minus system quantity: counted 8 against 10 held shows -2; an
    ''' uncounted row shows blank.
    ''' </summary>
    Private Sub ShowDifference(ByVal row As Integer)
        With dataGridView1.Rows(row)
            If .Cells(4).Value Is Nothing OrElse .Cells(4).Value.ToString = "" Then
                .Cells(5).Value = ""
            Else
                .Cells(5).Value = xVal(.Cells(4).Value) - xVal(.Cells(3).Value)
            End If
        End With
    End Sub
    Sub DataGridView1CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView1.CellEndEdit
        If e.RowIndex >= 0 Then ShowDifference(e.RowIndex)
    End Sub
    Sub DataGridView1CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView1.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 4 Then Exit Sub
        ' Only rows whose items have expiry dates open the batch dialog; the others are typed into
        ' directly.
        If Not dataGridView1.Rows(e.RowIndex).Cells(6).Value Then Exit Sub
        CountExpiry(e.RowIndex)
    End Sub
    ''' <summary>Opens Exp_product_Counting for the row's item with its earlier batch counts, and takes its Result and Total.</summary>
    Public Sub CountExpiry(ByVal row As Integer)
        Dim f As New Exp_product_Counting
        f.ID = CInt(dataGridView1.Rows(row).Cells(0).Value)
        ' The earlier batch text is passed in so the dialog reopens with the counts already made.
        f.Result = dataGridView1.Rows(row).Cells(7).Value.ToString
        f.view = View
        f.label10.Text = dataGridView1.Rows(row).Cells(2).Value.ToString
        f.ShowDialog()
        ' A cancelled dialog, or one opened in View, leaves the row as it was.
        If f.OK And Not View Then
            dataGridView1.Rows(row).Cells(7).Value = f.Result
            dataGridView1.Rows(row).Cells(4).Value = f.Total.ToString
            ShowDifference(row)
        End If
        f.Dispose()
    End Sub
    Sub TextBox1TextChanged(sender As Object, e As EventArgs) Handles textBox1.TextChanged
        Dim s As String = LCase(textBox1.Text)
        ' The current cell is cleared first because the grid will not hide the row that holds it.
        dataGridView1.CurrentCell = Nothing
        For Each r As DataGridViewRow In dataGridView1.Rows
            ' The typed text is matched, ignoring case, against code, name and id; empty text
            ' shows every row.
            r.Visible = s = "" OrElse LCase(r.Cells(1).Value & " " & r.Cells(2).Value & " " & r.Cells(0).Value).Contains(s)
        Next
    End Sub
    ''' <summary>
    ''' Writes the counted rows of the session; with close, also moves the counts into stock and
    ''' closes the session. All in one transaction.
    ''' </summary>
    Public Function SaveCount(ByVal close As Boolean) As Boolean
        ' EndEdit commits a cell still being typed in, so its value is saved.
        dataGridView1.EndEdit()
        Dim st As Object = Dlookup("status", "itemcount", "id=" & CInt(ID))
        ' "" means the session row is gone or has no status; True means it is already closed.
        If st.ToString = "" OrElse CBool(st) Then
            MessageBox.Show("This count is closed or no longer exists.", "Counting")
            Return False
        End If
        Using cn As New LNBase
            Try
                cn.InitializeTransaction()
                ' Earlier rows of the session are deleted and the grid written again, so each save
                ' replaces the last one.
                cn.ExecuteTransaction("DELETE FROM itemcounting WHERE cid=" & CInt(ID) & ";")
                For Each r As DataGridViewRow In dataGridView1.Rows
                    ' Rows left blank are not saved and, on close, their stock is not touched.
                    If r.Cells(4).Value Is Nothing OrElse Trim(r.Cells(4).Value.ToString) = "" Then Continue For
                    Dim item As Integer = CInt(r.Cells(0).Value)
                    Dim qty As Decimal = xVal(r.Cells(4).Value)
                    Dim expdet As String = r.Cells(7).Value & ""
                    cn.Command.Parameters.Clear()
                    cn.Command.CommandText = "INSERT INTO itemcounting (cid, itemid, qoh, qty, expdet) VALUES (@1, @2, @3, @4, @5);"
                    cn.AddParameter("@1", MySqlDbType.Int32, 11, ID)
                    cn.AddParameter("@2", MySqlDbType.Int32, 11, item)
                    ' qoh keeps the system quantity shown in the grid at save time; View shows it
                    ' later.
                    cn.AddParameter("@3", MySqlDbType.Decimal, 15, xVal(r.Cells(3).Value))
                    cn.AddParameter("@4", MySqlDbType.Decimal, 15, qty)
                    cn.AddParameter("@5", MySqlDbType.Text, 0, expdet)
                    cn.Command.ExecuteNonQuery()
                    If Not close Then Continue For
                    If MultiStore Then
                        ' items.qoh holds every store: it moves by this store's difference.
                        cn.ExecuteTransaction("UPDATE items SET qoh = IFNULL(qoh, 0) + (" & DBVAL(qty, "") & " - IFNULL((SELECT lqoh FROM items_qty WHERE itemid=" & item & " AND locid=" & loc & "), 0)) WHERE id=" & item & ";")
                        cn.ExecuteTransaction("INSERT INTO items_qty (itemid, locid, lqoh) VALUES (" & item & ", " & loc & ", " & DBVAL(qty, "") & ") ON DUPLICATE KEY UPDATE lqoh=" & DBVAL(qty, "") & ";")
                    Else
                        cn.ExecuteTransaction("UPDATE items SET qoh = " & DBVAL(qty, "") & " WHERE id=" & item & ";")
                    End If
                    ' Batches: "date:QOH:count:existing|..." from Exp_product_Counting.
                    For Each batch As String In expdet.Split("|"c)
                        ' p(0) is the batch date and p(2) its count; entries with fewer parts,
                        ' such as the single empty one from a blank text, are skipped.
                        Dim p() As String = batch.Split(":"c)
                        If p.Length < 3 Then Continue For
                        Dim cond As String = " WHERE item_id=@2 AND exp_date=@6" & If(MultiStore, " AND locid=@7", "")
                        cn.Command.Parameters.Clear()
                        cn.AddParameter("@2", MySqlDbType.Int32, 11, item)
                        cn.AddParameter("@4", MySqlDbType.Decimal, 15, xVal(p(2)))
                        cn.AddParameter("@6", MySqlDbType.Date, 0, CDate(p(0)))
                        ' @7 is bound in both modes because the INSERT below always writes locid.
                        cn.AddParameter("@7", MySqlDbType.Int32, 11, loc)
                        ' Every batch of that date is zeroed first, then the count is put on the
                        ' one with the lowest trans_id, so two rows of one date end as one holding
                        ' the count and one holding 0.
                        cn.Command.CommandText = "UPDATE item_expiry SET qty=0" & cond & ";"
                        cn.Command.ExecuteNonQuery()
                        cn.Command.CommandText = "UPDATE item_expiry SET qty=@4" & cond & " ORDER BY trans_id LIMIT 1;"
                        ' No batch of that date exists yet, so the counted batch is added.
                        If cn.Command.ExecuteNonQuery() = 0 Then
                            cn.Command.CommandText = "INSERT INTO item_expiry (item_id, exp_date, qty, locid) VALUES (@2, @6, @4, @7);"
                            cn.Command.ExecuteNonQuery()
                        End If
                    Next
                Next
                ' Closing happens in the same transaction, so a session is only marked closed once
                ' all of its stock writes have succeeded.
                If close Then cn.ExecuteTransaction("UPDATE itemcount SET status=TRUE WHERE id=" & CInt(ID) & ";")
                cn.CommitTransaction()
            Catch ex As Exception
                ' Rollback also restores the itemcounting rows deleted at the start.
                cn.RollbackTransaction()
                MessageBox.Show(ex.Message, "Error Saving Count")
                Return False
            End Try
        End Using
        If close Then AuditLog("Inventory Item Count Session #" & ID & " Closed.")
        Return True
    End Function
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        If SaveCount(False) Then
            OK = True
            Me.Close()
        End If
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Dim d As New confirm("Close this count? The counted quantities become the quantities on hand, and the count can no longer be changed.")
        d.ShowDialog()
        Dim yes As Boolean = d.Ok
        d.Dispose()
        ' SaveCount runs only when the user confirmed; on a failed save the form stays open.
        If yes AndAlso SaveCount(True) Then
            OK = True
            Me.Close()
        End If
    End Sub
    Sub Button3Click(sender As Object, e As EventArgs) Handles button3.Click
        Me.Close()
    End Sub
End Class
End Namespace
