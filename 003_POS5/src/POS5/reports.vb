Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' Reports: the stored report designs (report_designs, made on the settings Report Designs tab).
''' Print or Preview asks for the period (and employee) through DateSelect, runs the design's SQL
''' on the POS database with @dt1, @dt2 and @emp (-1 = all employees), and prints the design with
''' those rows (DB_Module.PrintDesign) on the printer chosen in settings (myPrinter, else the
''' default one). The page also tells whether the business day has been started (openbal) and
''' starts it.
''' </summary>
Public Class reports
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub LoadOtherReports()
        dataGridView1.Rows.Clear()
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT id, report_type, name FROM report_designs ORDER BY report_type, name;"
                cn.InitializeCommand()
                cn.OpenConnection()
                cn.DataReader = cn.Command.ExecuteReader
                Dim i As Integer = 0
                While cn.DataReader.Read
                    dataGridView1.Rows.Add()
                    dataGridView1.Rows(i).Cells(0).Value = cn.DataReader("id")
                    dataGridView1.Rows(i).Cells(1).Value = cn.DataReader("report_type").ToString
                    dataGridView1.Rows(i).Cells(2).Value = cn.DataReader("name").ToString
                    i += 1
                End While
                cn.DataReader.Close()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Reports")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The business day is started when the latest openbal row (AccDateID, read again as LoadCache
    ''' reads it) is of today. Otherwise the page says so and offers Start Day.
    ''' </summary>
    Public Sub CheckStartDay()
        Dim lastDayID As String = DMax("openbal", "id", "").ToString
        If lastDayID = "" Then
            AccDateID = -1
        Else
            AccDateID = Val(lastDayID)
        End If
        Dim started As Object = ""
        If AccDateID <> -1 Then started = Dlookup("`date`", "openbal", "id=" & AccDateID)
        If IsDate(started) AndAlso CDate(started).Date = myTime.Date Then
            label2.Text = "Business day started " & Format(CDate(started), "yyyy-MM-dd HH:mm")
            label2.ForeColor = Color.SeaGreen
            button3.Visible = False
        Else
            label2.Text = "The business day has not been started."
            label2.ForeColor = Color.Firebrick
            button3.Visible = True
        End If
    End Sub

    ''' <summary>Starts the business day: a new openbal row with the opening cash; AccDateID is its id.</summary>
    Public Sub StartDay(ByVal amount As Decimal)
        Using cn As New LNBase
            Try
                Dim id As Integer = CInt(Val(DMax("openbal", "id", "").ToString)) + 1
                cn.SQL = "INSERT INTO openbal (id, `date`, amount, empid, locid) VALUES (@id, @date, @amount, @empid, @locid);"
                cn.InitializeCommand()
                cn.AddParameter("@id", MySqlDbType.Int32, 0, id)
                cn.AddParameter("@date", MySqlDbType.DateTime, 0, myTime)
                cn.AddParameter("@amount", MySqlDbType.Decimal, 0, amount)
                cn.AddParameter("@empid", MySqlDbType.Int32, 0, EmpID)
                cn.AddParameter("@locid", MySqlDbType.Int32, 0, StoreID())
                cn.OpenConnection()
                cn.Command.ExecuteNonQuery()
                cn.CloseConnection()
                AccDateID = id
                AuditLog("Started the business day, opening cash " & Money(amount))
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Starting Day")
            End Try
        End Using
        CheckStartDay()
    End Sub

    ''' <summary>Print (button1) or Preview (button2) of the chosen design, for the period asked.</summary>
    Private Sub AskAndPrint(ByVal preview As Boolean)
        If dataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim p As New ReportParameters
        p.ReportDesignID = CInt(dataGridView1.CurrentRow.Cells(0).Value)
        p.Preview = preview
        Dim ds As New DateSelect
        ds.reportType = dataGridView1.CurrentRow.Cells(2).Value.ToString
        ds.Text = ds.reportType
        ShowPlexiglass(ds, mForm)
        Dim emp As Integer = -1
        If ds.comboBox2.SelectedValue IsNot Nothing Then emp = CInt(Val(ds.comboBox2.SelectedValue.ToString))
        If ds.OK Then
            PrintDesign(p, ds.dt1, ds.dt2, emp)
            AuditLog("Printed report " & ds.reportType & " " & Format(ds.dt1, "yyyy-MM-dd") & " - " & Format(ds.dt2, "yyyy-MM-dd"))
        End If
        ds.Dispose()
    End Sub
    Public Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        AskAndPrint(False)
    End Sub
    Public Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click, dataGridView1.CellDoubleClick
        AskAndPrint(True)
    End Sub
    ''' <summary>Start Day: asks for the opening cash.</summary>
    Public Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        Dim gi As New GetInput
        gi.Text = "Start Day"
        gi.label1.Text = "Opening cash"
        gi.textBox1.Text = "0"
        AddHandler gi.textBox1.KeyPress, AddressOf DecimalKeyPress
        ShowPlexiglass(gi, mForm)
        If gi.OK Then StartDay(xVal(gi.Input))
        gi.Dispose()
    End Sub
End Class
End Namespace
