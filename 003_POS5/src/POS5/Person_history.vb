' Shows one person's transaction history in a grid. A period choice fills the two date pickers,
' and LoadHistory then queries purchase and sales orders for ID between those dates, merging them
' newest first. ID must be set before any load, and Init resets both pickers to span today.
' Hovering a cell records its row, so the row's context menu item can open SaleHistory for that
' row's id and type. Editing the start picker reloads the grid only while the pickers are enabled,
' which is the custom-range mode.
Imports MySql.Data.MySqlClient

Namespace POS5
Public Class Person_history
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
        RowMenus(dataGridView1)
    End Sub

    Sub Init()
        Dim n As Date = Date.Now()
        ' The start picker is set to midnight and the end picker to 23:59:59, so together they
        ' cover all of the current day.
        dateTimePicker1.Value = New Date(n.Year, n.Month, n.Day, 0, 0, 0)
        dateTimePicker2.Value = New Date(n.Year, n.Month, n.Day, 23, 59, 59)
    End Sub

    ''' <summary>
    ''' The same number is matched against both supp_id and cust_id, so one ID finds this person's
    ''' orders as supplier and as customer.
    ''' </summary>
    Public ID As Integer

    Sub ComboBox7SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        ' Index 0 means a custom range, so the user sets the pickers. Every other choice is picked
        ' by SelectedValue, not by index.
        If comboBox7.SelectedIndex = 0 Then
            dateTimePicker1.Enabled = True
            dateTimePicker2.Enabled = True
        Else
            Dim periodStart As Date

            periodStart = Date.Now
            Select Case CInt(comboBox7.SelectedValue)
                Case 2
                    dateTimePicker1.Value = periodStart
                    dateTimePicker2.Value = periodStart
                Case 3 'yesterday
                    periodStart = periodStart.AddDays(-1)
                    dateTimePicker1.Value = periodStart
                    dateTimePicker2.Value = periodStart
                Case 4 'this week
                    Dim doW As Integer = periodStart.DayOfWeek
                    ' DayOfWeek counts Sunday as 0. Mapping it to 7 makes Monday 1, so adding
                    ' -doW+1 days always lands on Monday. For example, on a Sunday doW is 7 and
                    ' AddDays(-6) gives the Monday before.
                    If doW = DayOfWeek.Sunday Then doW = 7 'shift the start of the week to monday
                    periodStart = periodStart.AddDays((-(doW) + 1))
                    dateTimePicker1.Value = periodStart
                    dateTimePicker2.Value = periodStart.AddDays(6)
                Case 5 'last week
                    Dim doW As Integer = periodStart.DayOfWeek
                    If doW = DayOfWeek.Sunday Then doW = 7 'shift the start of the week to monday
                    ' This finds the current Monday the same way, then steps back 7 more days. The
                    ' end picker becomes that week's Sunday.
                    periodStart = periodStart.AddDays((-(doW) + 1) - 7)
                    dateTimePicker1.Value = periodStart
                    dateTimePicker2.Value = periodStart.AddDays(6)
                Case 6 'this month
                    ' Going back Day-1 days reaches the 1st. For example, the 15th minus 14 days
                    ' is the 1st.
                    periodStart = periodStart.AddDays(-(periodStart.Day - 1))
                    dateTimePicker1.Value = periodStart
                    ' The month's end is its first day plus DaysInMonth-1 days, which handles 28-,
                    ' 29-, 30- and 31-day months.
                    dateTimePicker2.Value = periodStart.AddDays(Date.DaysInMonth(periodStart.Year, periodStart.Month) - 1)
                Case 7 'last month
                    ' Going back Day days lands on the previous month's last day. For example,
                    ' March 10 becomes Feb 28 or 29, and the next line then goes back to Feb 1.
                    periodStart = periodStart.AddDays(-periodStart.Day)
                    periodStart = periodStart.AddDays(-(periodStart.Day - 1))
                    dateTimePicker1.Value = periodStart
                    dateTimePicker2.Value = periodStart.AddDays(Date.DaysInMonth(periodStart.Year, periodStart.Month) - 1)
                Case 8 'this year
                    dateTimePicker1.Value = New Date(periodStart.Year, 1, 1)
                    dateTimePicker2.Value = New Date(periodStart.Year, 12, 31)
            End Select
            dateTimePicker1.Enabled = False
            dateTimePicker2.Enabled = False
        End If

        LoadHistory()
    End Sub

    Sub LoadHistory()
        dataGridView1.Rows.Clear()

        Using DB As New LNBase
            Try
                ' The time part of the format is fixed, so the query spans whole days whatever
                ' time the pickers hold.
                Dim purchasesSql As String = "SELECT id, trans_type, `date`, total, amt_paid, to_acct FROM purchase_orders " & _
                        "WHERE supp_id=" & ID & " AND held = false " & _
                        "AND `date`>='" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "' " & _
                        "AND `date`<='" & Format(dateTimePicker2.Value, "yyyy-MM-dd 23:59:59") & "'"
                Dim salesSql As String = "SELECT id, trans_type, `date`, total, amt_paid, to_acct FROM sales_orders " & _
                        "WHERE cust_id=" & ID & " AND held = false " & _
                        "AND `date`>='" & Format(dateTimePicker1.Value, "yyyy-MM-dd 00:00:00") & "' " & _
                        "AND `date`<='" & Format(dateTimePicker2.Value, "yyyy-MM-dd 23:59:59") & "'"

                ' UNION ALL needs both selects to list the same columns in the same order. The
                ' ORDER BY sorts the combined rows, not just the sales rows.
                DB.SQL = purchasesSql & " UNION ALL " & salesSql _
                    & " ORDER BY `date` DESC;"
                DB.InitializeCommand()
                DB.OpenConnection()
                DB.DataReader = DB.Command.ExecuteReader()

                ' The grid was cleared above, so c is always the index of the row just added.
                Dim c As Integer = 0
                If DB.DataReader.HasRows = True Then
                    While DB.DataReader.Read = True
                        dataGridView1.Rows.Add()

                        dataGridView1.Rows(c).Cells(0).Value = DB.DataReader("id")
                        dataGridView1.Rows(c).Cells(1).Value = DB.DataReader("trans_type").ToString()
                        dataGridView1.Rows(c).Cells(2).Value = Format(DB.DataReader("date"), "yyyy-MM-dd hh:mm:ss tt")
                        dataGridView1.Rows(c).Cells(3).Value = Money(DB.DataReader("total"))
                        dataGridView1.Rows(c).Cells(4).Value = Money(DB.DataReader("amt_paid"))
                        dataGridView1.Rows(c).Cells(5).Value = Money(DB.DataReader("to_acct"))

                        dataGridView1.Rows(c).Height = 25

                        ' Each row gets the context menu whose view-detail item reads hoverCell.
                        dataGridView1.Rows(c).ContextMenuStrip = contextMenuStrip1

                        c += 1
                    End While
                End If
                DB.DataReader.Close()
                DB.CloseConnection()
            Catch ex As Exception
                ' On an error the grid stays cleared or only partly filled.
                MessageBox.Show(ex.Message, "Error Loading transaction details")
            End Try
        End Using
    End Sub

    Sub Person_historyLoad(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Sub Print()
        MsgBox("Not yet available")
    End Sub

    ''' <summary>
    ''' Holds the last cell the mouse entered. It is set by DataGridView1CellMouseEnter and used to
    ''' find the clicked row.
    ''' </summary>
    Dim hoverCell As DataGridViewCellEventArgs
    Sub ViewDetailToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As New SaleHistory
        ' Cells 0 and 1 hold the id and trans_type written by LoadHistory.
        f.ID = dataGridView1.Rows(hoverCell.RowIndex).Cells(0).Value
        f.transType = dataGridView1.Rows(hoverCell.RowIndex).Cells(1).Value
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.Dispose()
    End Sub

    Sub DataGridView1CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        hoverCell = e
    End Sub

    Sub DateTimePicker1ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Preset periods disable the pickers and reload at the end of their own handler, so this
        ' reload applies only to custom ranges.
        If dateTimePicker1.Enabled = True Then
            LoadHistory()
        End If
    End Sub
End Class
End Namespace
