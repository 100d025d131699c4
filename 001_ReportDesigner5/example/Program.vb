Imports ReportDesigner5

' Opens the Designer on a small price list; "print" prints it with data to the default printer.
Module Program
    <STAThread>
    Sub Main(args As String())
        Dim df As New Designer            ' Rpt: report header, page header, detail, page footer, report footer
        Dim rpt As Report = df.Rpt
        Dim title As Shape = NewShape(4, New Point(10, 10)) : title.Txt = "Price list"
        Dim name As Shape = NewShape(6, New Point(10, 10)) : name.Dfield = "name"
        Dim price As Shape = NewShape(6, New Point(150, 10)) : price.Dfield = "price"
        rpt.sections(0).Drawings.Add(title)
        rpt.sections(2).Drawings.AddRange({name, price})
        For Each s As Shape In {title, name, price}
            s.ShapeCode = rpt.NewShapeName(s.ShapeName)
        Next
        If args.Length > 0 AndAlso args(0) = "print" Then
            Dim DT As New DataTable
            DT.Columns.Add("name") : DT.Columns.Add("price", GetType(Decimal))
            DT.Rows.Add("pen", 1.5D) : DT.Rows.Add("ink", 3.25D)
            rpt.DataSource = DT           ' or DatabaseProvider MySQL + ConnectionString + SQL
            rpt.Print()                   ' default printer; rpt.PrintPreview() shows it first
        Else
            df.ShowReportTree()
            Application.Run(df)
        End If
    End Sub
End Module
