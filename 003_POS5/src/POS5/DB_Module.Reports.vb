Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>Printing of the stored report designs (report_designs) through ReportDesigner5.</summary>
Partial Module DB_Module
    ''' <summary>
    ''' PrintDesign(rp) (DB_Module.Sales.vb) for a period: prints (or previews, p.Preview) design
    ''' p.ReportDesignID on myPrinter (the default printer when empty). The design's SQL runs on the
    ''' POS database with @id = p.RowID, @dt1 and @dt2 (the period) and @emp (an employee, -1 = all);
    ''' its rows become the report's DataSource. Returns the report printed, or Nothing when the
    ''' design is missing.
    ''' </summary>
    Public Function PrintDesign(ByVal p As ReportParameters, ByVal dt1 As DateTime, ByVal dt2 As DateTime, ByVal emp As Integer) As ReportDesigner5.Report
        Dim rpt As New ReportDesigner5.Report
        Try
            Dim design As String = Dlookup("design", "report_designs", "id=" & p.ReportDesignID).ToString
            If design = "" Then
                MessageBox.Show("The report design was not found.", "Reports")
                Return Nothing
            End If
            rpt.GetReportFromString(design)
            Dim dt As New DataTable
            If rpt.ReportSQL <> "" Then
                Using cn As New LNBase
                    cn.SQL = rpt.ReportSQL
                    cn.InitializeCommand()
                    cn.AddParameter("@id", MySqlDbType.Int32, 0, p.RowID)
                    cn.AddParameter("@dt1", MySqlDbType.DateTime, 0, dt1)
                    cn.AddParameter("@dt2", MySqlDbType.DateTime, 0, dt2)
                    cn.AddParameter("@emp", MySqlDbType.Int32, 0, emp)
                    cn.FillDataTable(dt)
                End Using
            End If
            rpt.DataSource = dt
            If p.Preview Then
                rpt.PrintPreview(mForm, myPrinter)
            Else
                rpt.Print(myPrinter)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Printing Report")
        End Try
        Return rpt
    End Function
End Module
End Namespace
