Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' The page shown after sign-in to employees with the reports permission: today's business from
''' the tables the program writes. Sales are the finished sales_orders (not held, not stock moves),
''' purchases the finished purchase_orders, expenses the Cash Out rows; items short are stock items
''' with less than one on hand, items expired those with stock past its expiry date (the rule of
''' MainForm.GetExpiredItemsNumber). In multistore only the employee's locations count.
''' </summary>
Public Class dashboard
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub SetSettings()
        label2.Text = StoreName & "   " & Format(myTime, "dddd d MMMM yyyy")
        label3.Text = "Welcome, " & EmpName
        Dim loc As String = ""
        Dim shortSql As String = "SELECT COUNT(*) FROM items WHERE item_type < 2 AND IFNULL(qoh, 0) < 1"
        If MultiStore Then
            loc = " AND locid IN (" & Locations & ")"
            shortSql = "SELECT COUNT(DISTINCT itemid) FROM items_qty INNER JOIN items ON items.id=items_qty.itemid WHERE item_type < 2 AND lqoh < 1" & loc
        End If
        Dim today As String = " `date` >= @d1 AND `date` < @d2" & loc
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT (SELECT COUNT(*) FROM sales_orders WHERE held = FALSE AND IFNULL(trans_type, '') <> 'move' AND" & today & ") AS sales, " &
                    "(SELECT IFNULL(SUM(total), 0) FROM sales_orders WHERE held = FALSE AND IFNULL(trans_type, '') <> 'move' AND" & today & ") AS salestotal, " &
                    "(SELECT IFNULL(SUM(total), 0) FROM purchase_orders WHERE held = FALSE AND IFNULL(trans_type, '') <> 'move' AND" & today & ") AS purchases, " &
                    "(SELECT IFNULL(SUM(amount), 0) FROM expense WHERE" & today & ") AS expenses, " &
                    "(" & shortSql & ") AS short, " &
                    "(SELECT COUNT(DISTINCT item_id) FROM item_expiry WHERE qty > 0 AND TIMESTAMPDIFF(DAY, exp_date, NOW()) > 0" & loc & ") AS expired;"
                cn.InitializeCommand()
                cn.AddParameter("@d1", MySqlDbType.DateTime, 0, myTime.Date)
                cn.AddParameter("@d2", MySqlDbType.DateTime, 0, myTime.Date.AddDays(1))
                cn.OpenConnection()
                cn.DataReader = cn.Command.ExecuteReader
                If cn.DataReader.Read Then
                    SalesLabel.Text = cn.DataReader("sales").ToString
                    SalesTotalLabel.Text = Money(cn.DataReader("salestotal"))
                    PurchasesLabel.Text = Money(cn.DataReader("purchases"))
                    ExpensesLabel.Text = Money(cn.DataReader("expenses"))
                    ShortLabel.Text = cn.DataReader("short").ToString
                    ExpiredLabel.Text = cn.DataReader("expired").ToString
                End If
                cn.DataReader.Close()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Dashboard")
            End Try
        End Using
    End Sub
End Class
End Namespace
