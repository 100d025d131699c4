' Shows a running quantity-on-hand ledger for the item whose key is in ID, over a date range
' picked from presets in comboBox1 or typed into the two date pickers. Choosing a preset fills the
' pickers and then calls LoadTrans. LoadTrans merges the item's sales, purchases and closed counts
' into one date-ordered query and derives an opening quantity from data before the range. It then
' walks the rows and updates a running total. Editing a picker reloads only while the user has
' focus on it, so values the code writes into the pickers do not cause extra loads.
Namespace POS5
Public Class Item_transaction
    ''' <summary>
    ''' Item key placed directly into every query, so it must be set before any handler runs.
    ''' </summary>
    Public ID As Integer
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub ComboBox1SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles comboBox1.SelectionChangeCommitted
        ' Index 0 unlocks the pickers for manual dates; every other choice is matched on
        ' SelectedValue, not on the index.
        If comboBox1.SelectedIndex = 0 Then 'custom
            dateTimePicker1.Enabled = True
            dateTimePicker2.Enabled = True
        Else
            Dim DateNow As DateTime = Date.Now
            ' Values outside 2 to 8 leave the pickers as they were, but they are still disabled
            ' and reloaded below.
            Select Case CInt(comboBox1.SelectedValue)
                Case 2 'today
                    dateTimePicker1.Value = DateNow
                    dateTimePicker2.Value = DateNow
                Case 3 'yesterday
                    DateNow = DateNow.AddDays(-1)
                    dateTimePicker1.Value = DateNow
                    dateTimePicker2.Value = DateNow
                Case 4 'this week
                    ' Sunday is 0, so it is mapped to 7 to make Monday the first day; on a
                    ' Wednesday (3) this steps back 2 days to Monday, and the end is Monday plus
                    ' 6, which is Sunday.
                    Dim DiffDate As Integer = DateNow.DayOfWeek
                    If DiffDate = 0 Then DiffDate = 7 'sunday
                    DateNow = DateNow.AddDays(-DiffDate + 1)
                    dateTimePicker1.Value = DateNow
                    dateTimePicker2.Value = DateNow.AddDays(6)
                Case 5 'previous week
                    Dim DiffDate As Integer = DateNow.DayOfWeek
                    If DiffDate = 0 Then DiffDate = 7 'sunday
                    ' Same Monday as above, moved back seven more days.
                    DateNow = DateNow.AddDays(-DiffDate + 1 - 7)
                    dateTimePicker1.Value = DateNow
                    dateTimePicker2.Value = DateNow.AddDays(6)
                Case 6 'this month
                    ' For the 15th this steps back 14 days to the 1st; in March the end is then
                    ' the 1st plus 30 days, the 31st.
                    DateNow = DateNow.AddDays(-(DateNow.Day - 1))
                    dateTimePicker1.Value = DateNow
                    dateTimePicker2.Value = DateNow.AddDays(DateTime.DaysInMonth(DateNow.Year, DateNow.Month) - 1)
                Case 7 'previous month
                    ' Stepping back Day days lands on the last day of the previous month, for
                    ' example 15 March to the last day of February; the next line then moves back
                    ' to its 1st.
                    DateNow = DateNow.AddDays(-DateNow.Day)
                    DateNow = DateNow.AddDays(-(DateNow.Day - 1))
                    dateTimePicker1.Value = DateNow
                    dateTimePicker2.Value = DateNow.AddDays(DateTime.DaysInMonth(DateNow.Year, DateNow.Month) - 1)
                Case 8 'this year
                    dateTimePicker1.Value = New Date(DateNow.Year, 1, 1)
                    dateTimePicker2.Value = New Date(DateNow.Year, 12, 31)
            End Select
            dateTimePicker1.Enabled = False
            dateTimePicker2.Enabled = False
        End If
        LoadTrans()
    End Sub

    Sub LoadTrans()
        metroDatagridview1.Rows.Clear()
        Using db As New LNBase
            Try
                ' Sales quantities are negated as n, so adding n lowers the total, while purchases
                ' add it. The time bounds make both picker dates whole days.
                Dim sale As String = "SELECT `date`, qty as aqty,up as p,amount,`sales`.`id` as x, units.unit as u, trans_type, -ext_qty as n FROM (sales LEFT JOIN units ON units.id=sales.unit), sales_orders WHERE rec_id=sales_orders.id AND held = false AND items_id=" & ID & " AND `date`>='" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "' AND `date`<='" & Format(dateTimePicker2.Value, "yyyy-MM-dd 23:59:59") & "'"
                Dim purc As String = "SELECT `date`, qty as aqty,cp as p,amount,purchases.id as x, units.unit as u, trans_type, ext_qty as n FROM (purchases LEFT JOIN units ON units.id=purchases.unit), purchase_orders WHERE rec_id=purchase_orders.id AND held = false AND items_id=" & ID & " AND `date`>='" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "' AND `date`<='" & Format(dateTimePicker2.Value, "yyyy-MM-dd 23:59:59") & "'"
                ' Count rows carry the counted quantity, or qoh when qty is null, and are tagged
                ' 'count' so the loop replaces the total instead of adding to it.
                Dim count As String = "SELECT countdate as date, qoh as aqty, NULL as p, NULL as amount, cid as x, null as u, 'count' as trans_type, if(qty IS NULL, qoh, qty) as n FROM itemcount INNER JOIN itemcounting ON (id=cid) WHERE status = TRUE AND itemid = " & ID & " AND countdate >='" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "' AND `countdate`<='" & Format(dateTimePicker2.Value, "yyyy-MM-dd 23:59:59") & "'"
                ' The three SELECTs share column aliases so that UNION ALL can stack them, and
                ' sorting by date gives the chronological order the running total depends on.
                db.SQL = sale & " UNION ALL " & purc & " UNION ALL " & count & " ORDER BY `date` ASC;"
                db.InitializeCommand()
                db.OpenConnection()
                db.DataReader = db.Command.ExecuteReader
                ' The opening quantity is this item's last closed count before the first day, plus
                ' its purchases minus its sales (not held) after that count and before the first day.
                Dim since As String = ""
                Dim lastCount As Object = Dlookup("countdate", "itemcount INNER JOIN itemcounting ON (id=cid)", "status = TRUE AND itemid = " & ID & " AND countdate <='" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "'", False, "countdate")
                ' If no count is found, since stays empty and every earlier purchase and sale is
                ' summed.
                If lastCount.ToString <> "" Then since = " AND date > '" & Format(lastCount, "yyyy-MM-dd HH:mm:ss") & "'"
                Dim row As Integer = 0, qoh As Integer = CInt(DSum("purchases INNER JOIN purchase_orders ON purchase_orders.id=purchases.rec_id", "ext_qty", "items_id=" & ID & " AND date < '" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "' AND held = false" & since)) - CInt(DSum("sales INNER JOIN sales_orders ON sales_orders.id=sales.rec_id", "ext_qty", "items_id=" & ID & " AND date < '" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "'  AND held = false" & since))
                ' Val turns a missing count into 0. For example, a count of 50 followed by
                ' purchases of 20 and sales of 8 gives an opening 62.
                qoh = CInt(qoh + Val(Dlookup("if(qty is null, qoh, qty) as q", "itemcount INNER JOIN itemcounting ON (id=cid)", "status = TRUE AND itemid = " & ID & " AND countdate <='" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "'", False, "countdate")))
                metroDatagridview1.Rows.Add()
                ' Row 0 is a synthetic opening row with id 0 and no quantity, unit or price.
                metroDatagridview1.Rows(row).Cells(0).Value = 0
                metroDatagridview1.Rows(row).Cells(1).Value = "Starting QOH"
                metroDatagridview1.Rows(row).Cells(2).Value = Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00")
                metroDatagridview1.Rows(row).Cells(4).Value = qoh
                row += 1
                If db.DataReader.HasRows Then
                    While db.DataReader.Read
                        metroDatagridview1.Rows.Add()
                        metroDatagridview1.Rows(row).Cells(0).Value = db.DataReader("x")
                        metroDatagridview1.Rows(row).Cells(1).Value = db.DataReader("trans_type").ToString
                        metroDatagridview1.Rows(row).Cells(2).Value = Format(db.DataReader("date"), "yyyy-MM-dd hh:mm:ss tt")
                        ' Starting from 62, a sale of 5 makes 57, and a later count of 60 sets the
                        ' total to 60.
                        If db.DataReader("trans_type").ToString = "count" Then qoh = db.DataReader("n") Else qoh += db.DataReader("n")
                        metroDatagridview1.Rows(row).Cells(3).Value = db.DataReader("aqty")
                        metroDatagridview1.Rows(row).Cells(4).Value = qoh
                        metroDatagridview1.Rows(row).Cells(5).Value = db.DataReader("u")
                        metroDatagridview1.Rows(row).Cells(6).Value = Money(db.DataReader("p"))
                        metroDatagridview1.Rows(row).Cells(7).Value = Money(db.DataReader("amount"))
                        row += 1
                    End While
                End If
                db.DataReader.Close()
                db.CloseConnection()
            Catch ex As Exception
                ' Rows added before the error stay in the grid.
                MessageBox.Show(ex.Message, "Error Loading transaction details")
            End Try
        End Using
    End Sub

    Public Sub DateTimePicker1ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dateTimePicker2.ValueChanged, dateTimePicker1.ValueChanged
        If dateTimePicker1.Focused Or dateTimePicker2.Focused Then
            LoadTrans()
        End If
    End Sub

End Class
End Namespace
