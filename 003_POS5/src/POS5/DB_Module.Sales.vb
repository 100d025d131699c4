Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' Queries with parameters (@0, @1 ... from args) used by the sale, purchase and contact pages.
''' </summary>
Partial Module DB_Module
    ''' <summary>The rows of the query; Nothing (after a message) when it fails.</summary>
    Public Function QueryTable(ByVal sqlText As String, ByVal ParamArray args() As Object) As DataTable
        Using cn As New LNBase
            Try
                Dim dt As New DataTable
                cn.SQL = sqlText
                cn.InitializeCommand()
                For i As Integer = 0 To args.Length - 1
                    cn.Command.Parameters.AddWithValue("@" & i, If(args(i), DBNull.Value))
                Next
                cn.FillDataTable(dt)
                Return dt
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Reading Data")
                Return Nothing
            End Try
        End Using
    End Function

    ''' <summary>Runs one statement inside the transaction cn has started.</summary>
    Public Sub ExecParams(ByVal cn As LNBase, ByVal sqlText As String, ByVal ParamArray args() As Object)
        cn.Command.Parameters.Clear()
        cn.Command.CommandText = sqlText
        For i As Integer = 0 To args.Length - 1
            cn.Command.Parameters.AddWithValue("@" & i, If(args(i), DBNull.Value))
        Next
        cn.Command.ExecuteNonQuery()
    End Sub

    ''' <summary>report_type of the receipt designs the sale and purchase pages print.</summary>
    Public Function ReceiptType(ByVal purchase As Boolean) As String
        Return If(purchase, "Purchase Receipt", "Sales Receipt")
    End Function

    ''' <summary>
    ''' The id of the stored receipt design (report_designs, report_type "Sales Receipt" or
    ''' "Purchase Receipt"). When none is stored a plain one is stored first, so that settings'
    ''' Report Designs tab can change it; its SQL reads order @id.
    ''' </summary>
    Public Function ReceiptDesignID(ByVal purchase As Boolean) As Integer
        Dim t As DataTable = QueryTable("SELECT id FROM report_designs WHERE report_type = @0 ORDER BY id LIMIT 1;", ReceiptType(purchase))
        If t Is Nothing Then Return 0
        If t.Rows.Count > 0 Then Return CInt(t.Rows(0)(0))
        Dim rpt As New ReportDesigner5.Report
        rpt.Nm = ReceiptType(purchase)
        Dim secNames() As String = {"Report Header", "Page Header", "Detail", "Page Footer", "Report Footer"}
        Dim secIds() As Integer = {1, 2, 3, 2, 1}
        For i As Integer = 0 To 4
            Dim sec As ReportDesigner5.Section = ReportDesigner5.NewSection(secIds(i))
            sec.Describe = secNames(i)
            rpt.sections.Add(sec)
        Next
        rpt.ReportSQL = "SELECT o.id AS receipt, o.`date`, o.total, o.to_acct AS tax, o.amt_paid AS paid, o.`change`, l.description, l.qty, l." & If(purchase, "cp", "up") & " AS price, l.amount" &
            " FROM " & If(purchase, "purchase_orders o JOIN purchases l", "sales_orders o JOIN sales l") & " ON l.rec_id = o.id WHERE o.id = @id ORDER BY l.id"
        ' section (0 report header, 2 detail, 4 report footer), shape (4 text, 6 field), x, y, text or field
        Dim shapes As New List(Of Object()) From {
            New Object() {0, 4, 10, 5, ReceiptType(purchase)}, New Object() {0, 6, 10, 30, "receipt"}, New Object() {0, 6, 120, 30, "date"},
            New Object() {2, 6, 10, 2, "description"}, New Object() {2, 6, 160, 2, "qty"}, New Object() {2, 6, 220, 2, "price"}, New Object() {2, 6, 290, 2, "amount"},
            New Object() {4, 4, 10, 5, "Total"}, New Object() {4, 6, 120, 5, "total"}, New Object() {4, 4, 10, 30, "Tax"}, New Object() {4, 6, 120, 30, "tax"},
            New Object() {4, 4, 10, 55, "Paid"}, New Object() {4, 6, 120, 55, "paid"}, New Object() {4, 4, 10, 80, "Change"}, New Object() {4, 6, 120, 80, "change"}}
        For Each sh As Object() In shapes
            Dim s As ReportDesigner5.Shape = ReportDesigner5.NewShape(CInt(sh(1)), New Point(CInt(sh(2)), CInt(sh(3))))
            If CInt(sh(1)) = 4 Then s.Txt = sh(4).ToString Else s.Dfield = sh(4).ToString
            rpt.sections(CInt(sh(0))).Drawings.Add(s)
            s.ShapeCode = rpt.NewShapeName(s.ShapeName)
        Next
        Using cn As New LNBase
            Try
                cn.SQL = "INSERT INTO report_designs (report_type, name, design) VALUES (@0, @0, @1); SELECT LAST_INSERT_ID();"
                cn.InitializeCommand()
                cn.Command.Parameters.AddWithValue("@0", ReceiptType(purchase))
                cn.Command.Parameters.AddWithValue("@1", rpt.Save())
                cn.OpenConnection()
                Return CInt(cn.Command.ExecuteScalar())
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Saving Receipt Design")
                Return 0
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Prints (or previews, rp.Preview) the stored design rp.ReportDesignID with the rows its SQL
    ''' gives for @id = rp.RowID, on the printer chosen in settings (myPrinter). Returns the report
    ''' printed (its rows in DataSource).
    ''' </summary>
    Public Function PrintDesign(ByVal rp As ReportParameters) As ReportDesigner5.Report
        Return PrintDesign(rp, DateTime.Today, DateTime.Today, -1)
    End Function
End Module
End Namespace
