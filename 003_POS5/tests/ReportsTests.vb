Imports System.IO
Imports System.Threading
Imports POS5

' Cash out, dashboard and reports against the test database of PosDb.
<Collection("db")>
Public Class ReportsTests
    Private ReadOnly fx As PosDb

    Public Sub New(ByVal fx As PosDb)
        Me.fx = fx
        ' Resets the shared store globals and the employee table, so that expense rows show
        ' employee 1's name. ON DUPLICATE KEY UPDATE lets location 2 be written even when an
        ' earlier test already inserted it.
        fx.Use()
        MultiStore = False
        Locations = "1"
        EmpID = 1
        myTime = Date.Now
        PosDb.Run("DELETE FROM expense; DELETE FROM employee; INSERT INTO employee (id, empname) VALUES (1, 'Ann');" &
                  "INSERT INTO locations (id, storename) VALUES (2, 'North') ON DUPLICATE KEY UPDATE storename='North';")
    End Sub

    <Fact>
    Public Sub ExpenseIsRecordedAndListedByLocation()
        Dim page As New Expenditure
        page.LoadExpenses()
        page.textBox1.Text = "12.50"
        page.textBox2.Text = "Taxi"
        page.dateTimePicker1.Value = New DateTime(2024, 5, 3, 10, 0, 0)
        ' Button1Click saves the expense, reloads the grid and clears the description box.
        page.Button1Click(Nothing, Nothing)
        Dim r = page.dataGridView1.Rows(0)
        ' Grid cells 1 to 4 hold the date, description, amount and employee name.
        Assert.Equal("2024-05-03 10:00|Taxi|12.50|Ann", String.Join("|", r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(4).Value))
        Assert.Equal("", page.textBox2.Text)
        Assert.EndsWith("12.50", page.label5.Text)

        ' multistore: only the employee's locations, and a new expense goes to the first of them
        PosDb.Run("INSERT INTO expense (`date`, amount, description, empid, locid) VALUES (NOW(), 3, 'Bread', 1, 2)")
        MultiStore = True
        Locations = "2"
        page.LoadExpenses()
        ' With Locations = "2", the grid shows one row, the expense of location 2 inserted just
        ' above.
        Assert.Equal(1, page.dataGridView1.Rows.Count)
        Assert.Equal("North", page.dataGridView1.Rows(0).Cells(5).Value)
        page.textBox1.Text = "4"
        page.textBox2.Text = "Soap"
        page.Button1Click(Nothing, Nothing)
        ' The new expense takes the first location in Locations, which here is 2.
        Assert.Equal("2", Dlookup("locid", "expense", "description='Soap'").ToString)
        Assert.Equal(2, page.dataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub DashboardShowsTodaysBusiness()
        ' Expected dashboard: 2 sales totalling 20 + 5.5 = 25.50 from orders 1 and 2; held order
        ' 3, the move and the two-day-old order drop out. Purchases are 40 without held order 2,
        ' expenses are 7.25 without the old one, one item is short (item 1, with the kit not
        ' counted) and one is expired (item 2's past batch of 2; item 1's past batch has qty 0).
        PosDb.Run("DELETE FROM sales_orders; DELETE FROM purchase_orders; DELETE FROM items; DELETE FROM item_expiry;" &
            "INSERT INTO sales_orders (id, `date`, total, held, trans_type) VALUES (1, NOW(), 20, 0, NULL), (2, NOW(), 5.5, 0, 'sale')," &
            " (3, NOW(), 99, 1, NULL), (4, NOW(), 99, 0, 'move'), (5, NOW() - INTERVAL 2 DAY, 99, 0, NULL);" &
            "INSERT INTO purchase_orders (id, `date`, total, held) VALUES (1, NOW(), 40, 0), (2, NOW(), 99, 1);" &
            "INSERT INTO expense (`date`, amount, description, empid) VALUES (NOW(), 7.25, 'Taxi', 1), (NOW() - INTERVAL 2 DAY, 99, 'Old', 1);" &
            "INSERT INTO items (id, i_name, item_type, qoh) VALUES (1, 'none left', 0, 0), (2, 'plenty', 0, 5), (3, 'kit', 2, 0);" &
            "INSERT INTO item_expiry (item_id, exp_date, qty) VALUES (2, CURDATE() - INTERVAL 3 DAY, 2), (2, CURDATE() + INTERVAL 30 DAY, 3), (1, CURDATE() - INTERVAL 3 DAY, 0);")
        Dim d As New dashboard
        d.SetSettings()
        Assert.Equal("2|25.50|40.00|7.25|1|1", String.Join("|", d.SalesLabel.Text, d.SalesTotalLabel.Text, d.PurchasesLabel.Text, d.ExpensesLabel.Text, d.ShortLabel.Text, d.ExpiredLabel.Text))
    End Sub

    <Fact>
    Public Sub BusinessDayIsStartedOnce()
        ' Row 4 of openbal is yesterday's, so today is not started. CheckStartDay points AccDateID
        ' at that row and shows button3.
        PosDb.Run("DELETE FROM openbal; INSERT INTO openbal (id, `date`) VALUES (4, NOW() - INTERVAL 1 DAY);")
        Dim page As New reports
        page.CheckStartDay()
        Assert.Equal(4, AccDateID)
        Assert.True(page.button3.Visible)
        ' StartDay(50) writes opening balance row 5 with an amount of 50 and hides the start
        ' button.
        page.StartDay(50)
        Assert.Equal(5, AccDateID)
        Assert.False(page.button3.Visible)
        Assert.StartsWith("Business day started", page.label2.Text)
        Assert.Equal("50.00", Money(Dlookup("amount", "openbal", "id=5")))
    End Sub

    <Fact>
    Public Sub StoredDesignPrintsTheRowsOfThePeriod()
        Dim df As New ReportDesigner5.Designer
        Dim f = ReportDesigner5.NewShape(6, New System.Drawing.Point(10, 0))
        f.Dfield = "description"
        df.Rpt.sections(2).Drawings.Add(f)
        df.Rpt.Nm = "Expenses"
        ' @dt1 and @dt2 bound the period, and an @emp of -1 turns off the employee filter.
        ' PrintDesign below passes -1.
        df.Rpt.ReportSQL = "SELECT description FROM expense WHERE `date` BETWEEN @dt1 AND @dt2 AND (@emp = -1 OR empid = @emp) ORDER BY id"
        ' Of the four expenses, only the middle two fall inside a period that ends at 23:59:59.
        ' The last one is one minute past the end.
        PosDb.Run("DELETE FROM report_designs; INSERT INTO expense (`date`, amount, description, empid) VALUES" &
                  " ('2024-05-02 09:00', 1, 'Before', 1), ('2024-05-03 09:00', 1, 'Fuel', 1), ('2024-05-04 18:00', 1, 'Stamps', 1), ('2024-05-05 00:01', 1, 'After', 1);")
        Using cn As New LNBase
            cn.SQL = "INSERT INTO report_designs (report_type, name, design) VALUES ('Expenses', 'Expense list', @d)"
            ' The saved design is stored as text through a LongText parameter.
            cn.AddParameter("@d", MySql.Data.MySqlClient.MySqlDbType.LongText, 0, df.Rpt.Save())
            cn.OpenConnection()
            cn.Command.ExecuteNonQuery()
        End Using
        Dim page As New reports
        page.LoadOtherReports()
        Assert.Equal("Expense list", page.dataGridView1.Rows(0).Cells(2).Value)

        ' With myPrinter set to "PDF", the test expects a new .pdf file in the PDF folder under
        ' the user profile.
        myPrinter = "PDF"
        Dim outDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files already in the folder are remembered, so only a file created by this print is
        ' accepted.
        Dim before As New List(Of String)(If(Directory.Exists(outDir), Directory.GetFiles(outDir), New String() {}))
        Dim p As New ReportParameters With {.ReportDesignID = CInt(page.dataGridView1.Rows(0).Cells(0).Value)}
        Dim rpt = PrintDesign(p, New DateTime(2024, 5, 3), New DateTime(2024, 5, 4, 23, 59, 59), -1)
        Dim rows = CType(rpt.DataSource, DataTable).Rows
        Assert.Equal("Fuel Stamps", String.Join(" ", rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))

        Dim pdf As String = Nothing
        ' Polls up to 60 times at 500 ms intervals, which is about 30 seconds in total.
        For i As Integer = 1 To 60
            If Directory.Exists(outDir) Then pdf = Directory.GetFiles(outDir, "*.pdf").Except(before).FirstOrDefault
            If pdf IsNot Nothing Then Exit For
            Thread.Sleep(500)
        Next
        Assert.NotNull(pdf)
        Thread.Sleep(1000)
        ' pdftotext with "-" as its output writes the text to standard output, which is read here.
        ' Redirecting that output requires UseShellExecute = False.
        Dim pr As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = pr.StandardOutput.ReadToEnd
        pr.WaitForExit()
        Assert.Contains("Stamps", text)
        Assert.DoesNotContain("Before", text)
        Assert.DoesNotContain("After", text)
    End Sub
End Class
