Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading
Imports ReportDesigner5

' Prints through Report.Print to the CUPS PDF printer of scripts/printer.sh (default queue PDF,
' output in ~/PDF).
Public Class PrintTests
    ''' <summary>
    ''' Builds a shape of kind id at (10, 0), 18 high, adds it to the section and returns it; kind 4
    ''' gets the words as literal text in Txt, and any other kind gets them as a field name in
    ''' Dfield.
    ''' </summary>
    Private Shared Function Txt(ByVal sec As Section, ByVal id As Integer, ByVal text As String) As Shape
        Dim s As Shape = NewShape(id, New Point(10, 0))
        s.Rec.Height = 18
        If id = 4 Then s.Txt = text Else s.Dfield = text
        sec.Drawings.Add(s)
        Return s
    End Function

    ''' <summary>Prints r to the PDF queue and returns pdftotext's text (opts) of the new PDF that holds marker (its path in pdfPath).</summary>
    Private Shared Function PrintedText(ByVal r As Report, ByVal opts As String, ByVal marker As String, Optional ByRef pdfPath As String = Nothing) As String
        ' The PDF queue writes its files into a PDF folder under the user's profile.
        Dim outDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files already there before printing are recorded so that only PDFs from this print are
        ' read; a missing folder counts as empty.
        Dim before As New List(Of String)(If(Directory.Exists(outDir), Directory.GetFiles(outDir), New String() {}))
        r.Print("PDF")
        ' Polls 60 times at 500 ms, so it waits about 30 seconds for the queue to write the file.
        For i As Integer = 1 To 60
            Thread.Sleep(500)
            ' The folder may not exist until the queue writes its first job.
            If Not Directory.Exists(outDir) Then Continue For
            ' A new PDF without the marker, such as another job's, is skipped here and read again
            ' on later passes.
            For Each pdf As String In Directory.GetFiles(outDir, "*.pdf").Except(before)
                ' With "-" pdftotext writes to standard output; "-layout" keeps page breaks as
                ' form feeds, and "-bbox" gives each word with its xMin, yMin, xMax and yMax.
                Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", opts & " """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                ' Output is read to its end before waiting, so a full pipe can't block the child
                ' before it exits.
                Dim text As String = p.StandardOutput.ReadToEnd
                p.WaitForExit()
                ' The first new PDF whose text holds the marker is the one returned, and its path
                ' is handed back in pdfPath.
                If text.Contains(marker) Then pdfPath = pdf : Return text
            Next
        Next
        ' On timeout the empty text makes the caller's asserts fail.
        Return ""
    End Function

    <Fact>
    Public Sub GroupedDataPrintsPagesAndLines()
        Dim df As New Designer
        Dim r As Report = df.Rpt
        r.sections.Clear()
        ' In the trace below each id is the index into r.sections, so 1 and 5 come once per page,
        ' while 0 and 6 come once per report.
        Dim kinds() As Integer = {1, 2, 4, 3, 4, 2, 1}
        Dim hs() As Integer = {30, 20, 20, 20, 20, 20, 30}
        For i As Integer = 0 To 6
            r.sections.Add(NewSection(kinds(i)))
            r.sections(i).h = hs(i)
        Next
        r.h = 240
        ' Grouping and sorting on grp and then on item orders the rows A: a1, a2, a3 and B: b1,
        ' b2, whatever their order in the table.
        r.sections(2).GrpOn = "grp" : r.sections(2).SortOn = "grp"
        r.sections(3).SortOn = "item"
        Txt(r.sections(0), 4, "Title")
        Txt(r.sections(1), 4, "Head")
        Txt(r.sections(2), 6, "grp")
        Txt(r.sections(3), 6, "item")
        Txt(r.sections(5), 4, "Page [Page] of [Pages]")
        Txt(r.sections(6), 4, "End")
        Dim DT As New DataTable
        DT.Columns.Add("grp") : DT.Columns.Add("item")
        For Each it As String In {"b1", "a2", "a1", "b2", "a3"}
            ' grp is the first letter of the item in upper case, so the rows are B, A, A, B, A.
            DT.Rows.Add(it.Substring(0, 1).ToUpper, it)
        Next
        r.DataSource = DT
        Dim seen As New List(Of String)
        ' Page 1: page header at 40, title at 60, A's header at 90 and its lines at 110, 130 and
        ' 150; A's 20-high footer would end at 190, past 180, so it opens page 2 at 60, B follows,
        ' and the 30-high End would end at 190, so it opens page 3.
        AddHandler r.SectionPrint, Sub(ByRef g As Graphics, id As Integer, rc As Rectangle) seen.Add(id & "@" & rc.Y)
        ' "End" is printed only by the last section, so the PDF that holds it is the whole report.
        Dim text As String = PrintedText(r, "-layout", "End")

        ' Page bottom 240-40 less the footer: 180. Lines go on while they fit, the rest moves on.
        Assert.Equal("1@40 5@180 0@60 2@90 3@110 3@130 3@150 " &
                     "1@40 5@180 4@60 2@80 3@100 3@120 4@140 " &
                     "1@40 5@180 6@60", String.Join(" ", seen))
        ' pdftotext puts a form feed between pages.
        Dim pages() As String = text.Split(ChrW(12))
        ' a3 stays on page 1 even though A's footer moves on to page 2.
        Assert.Contains("Page 1 of 3", pages(0))
        Assert.Contains("a3", pages(0))
        Assert.Contains("b2", pages(1))
        Assert.Contains("End", pages(2))
    End Sub

    <Fact>
    Public Sub TextAndGradientPrintInsideTheirRectangle()
        Dim df As New Designer
        Dim r As Report = df.Rpt
        ' A 300 by 40 shape at (300, 10) with a yellow-to-blue gradient fill.
        Dim box As Shape = NewShape(1, New Point(300, 10))
        box.Rec.Size = New Size(300, 40)
        box.Background_color = New GradientFill(Nothing) With {._color1 = Color.Yellow, ._color2 = Color.Blue}
        ' The text shares the shape's rectangle and aligns bottom right, so the word must fall
        ' inside the shape's corner.
        Dim t As Shape = NewShape(4, box.Rec.Location)
        t.Rec = box.Rec : t.Txt = "Boxed" : t.TxtAlign = ContentAlignment.BottomRight
        r.sections(3).Drawings.AddRange({box, t})           ' page footer, at the foot of the page
        r.DataSource = New DataTable
        Dim at As Rectangle
        ' The footer's printed rectangle is kept so the expected page position can follow where
        ' the footer actually landed.
        AddHandler r.SectionPrint, Sub(ByRef g As Graphics, id As Integer, rc As Rectangle) If id = 3 Then at = rc

        Dim pdf As String = ""
        ' The regex captures the -bbox box of the word "Boxed" in PDF points, and pdf receives the
        ' file's path for the rendering below.
        Dim w As Match = Regex.Match(PrintedText(r, "-bbox", "Boxed", pdf), "xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">Boxed<")

        ' PDF points are 1/72 inch, the report's units 1/100; a word's box may pass its last letter by a point.
        Dim onPage As New RectangleF((at.X + 300) * 0.72F, (at.Y + 10) * 0.72F, 300 * 0.72F, 40 * 0.72F)
        ' Inflate grows each side by 2 points; the 300 by 40 box is 216 by 28.8 points before
        ' that.
        onPage.Inflate(2, 2)
        ' Val reads a period as the decimal sign whatever the culture, which matches pdftotext's
        ' numbers.
        Dim x1 As Single = Val(w.Groups(1).Value), y1 As Single = Val(w.Groups(2).Value)
        Assert.True(onPage.Contains(New RectangleF(x1, y1, Val(w.Groups(3).Value) - x1, Val(w.Groups(4).Value) - y1)), onPage.ToString & " " & w.Value)
        ' In Arial 10 "Boxed" is about 27 pt wide as the preview shows it, 38 at 100/72 of its size.
        Assert.InRange(Val(w.Groups(3).Value) - x1, 24, 30)

        ' At 100 dpi a pixel is a report unit: yellow at the box's left end, blue at its right, as on the board.
        Dim png As String = Path.Combine(Path.GetTempPath(), "rd_gradient")
        ' "-singlefile" writes png plus ".png" with no page suffix, which is the name the Bitmap
        ' opens.
        Process.Start(New ProcessStartInfo("pdftoppm", "-r 100 -png -singlefile """ & pdf & """ " & png) With {.UseShellExecute = False}).WaitForExit()
        Using page As New Bitmap(png & ".png")
            ' The samples lie 5 units inside each end of the box, which spans at.X+300 to
            ' at.X+600, and 8 units below its top at at.Y+10.
            Dim left As Color = page.GetPixel(at.X + 305, at.Y + 18), right As Color = page.GetPixel(at.X + 595, at.Y + 18)
            Assert.True(left.R > 200 And left.G > 200 And left.B < 80, "left " & left.ToString)
            Assert.True(right.R < 80 And right.G < 80 And right.B > 200, "right " & right.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub GroupFieldPickedInTheDesignerPrintsEveryRowAndPageFooter()
        Dim df As New Designer
        Dim r As Report = df.Rpt
        Dim DT As New DataTable
        DT.Columns.Add("grp") : DT.Columns.Add("item")
        For i As Integer = 1 To 50
            ' Mod binds tighter than +, so grp cycles through A to E: i = 1 gives B and i = 5
            ' gives A, ten rows each.
            DT.Rows.Add(ChrW(65 + i Mod 5), "r" & i)
        Next
        r.DataSource = DT
        ' Find with False searches only the top-level items, and (0) throws if the item is absent.
        Dim edit As ToolStripMenuItem = df.MainMenuStrip.Items.Find("editToolStripMenuItem", False)(0)
        ' Clicks the designer's add-group item as a user would.
        edit.DropDownItems.Find("addGroupToolStripMenuItem", False)(0).PerformClick()
        Dim grid As PropertyGrid = df.Controls.Find("propertyGrid1", True)(0)
        ' Reads GroupField through TypeDescriptor as the property grid sees it, so its converter
        ' is the one the grid's list uses.
        Dim field As PropertyDescriptor = TypeDescriptor.GetProperties(grid.SelectedObject)("GroupField")
        ' The converter's list must offer the data source's columns.
        Assert.Contains("grp", field.Converter.GetStandardValues().Cast(Of String))
        ' Setting the value through the descriptor does what picking it in the grid does.
        field.SetValue(grid.SelectedObject, "grp")
        Txt(r.sections(2), 6, "grp")
        Txt(r.sections(3), 6, "item")
        Txt(r.sections(5), 4, "Page [Page] of [Pages]")

        ' The words of each page that lie on it.
        Dim pages As New List(Of String), height As Single
        ' Each page element starts a new entry and keeps its height in group 1, and each word
        ' element adds its text (group 3) to the current page.
        For Each m As Match In Regex.Matches(PrintedText(r, "-bbox", "r50"), "<page width=""[\d.]+"" height=""([\d.]+)""|yMax=""([\d.]+)"">([^<]*)<")
            ' A word whose yMax (group 2) is past the page height lies off the page and is left
            ' out.
            If m.Groups(1).Success Then
                pages.Add("") : height = Val(m.Groups(1).Value)
            ElseIf Val(m.Groups(2).Value) <= height Then
                pages(pages.Count - 1) &= " " & m.Groups(3).Value
            End If
        Next

        ' 62 lines of 50 in 909 between the page header and footer: 18 a page.
        Assert.Equal(4, pages.Count)
        For i As Integer = 1 To 4
            Assert.Contains("Page " & i & " of 4", pages(i - 1))
        Next
        For i As Integer = 1 To 50
            ' The spaces around each name keep r1 from matching r10 to r19.
            Assert.Contains(" r" & i & " ", String.Join(" ", pages) & " ")
        Next
    End Sub

    <Fact>
    Public Sub RowCapCountsItsPagesAndPrintingAgainNumbersAlike()
        Dim df As New Designer
        Dim r As Report = df.Rpt
        ' With a cap of three detail rows a page, the ten rows split 3, 3, 3, 1.
        r.sections(2)._rows = 3
        Txt(r.sections(2), 6, "item")
        Txt(r.sections(3), 4, "Page [Page] of [Pages]")
        Dim DT As New DataTable
        DT.Columns.Add("item")
        For i As Integer = 1 To 10
            DT.Rows.Add("r" & i)
        Next
        r.DataSource = DT
        ' Three detail rows a page: ten take four pages.
        Assert.Contains("Page 4 of 4", PrintedText(r, "-layout", "r10"))

        Dim pages As New List(Of Integer)
        ' StartPrint hands over the page number of each page the PrintReport prints.
        Dim pr As New PrintReport(Nothing, r)
        AddHandler pr.StartPrint, Sub(ByRef g As Graphics, e As PrintPageEventArgs, p As Integer) pages.Add(p)
        pr.Print(False, "PDF")
        ' A second print must number its pages from 1 again, so the list reads 1 2 3 4 twice.
        pr.Print(False, "PDF")
        Assert.Equal("1 2 3 4 1 2 3 4", String.Join(" ", pages))
    End Sub

    <Fact>
    Public Sub GroupsOnADateInAnotherCultureAndOnNullKeepTheirRows()
        Dim df As New Designer
        Dim r As Report = df.Rpt
        Dim edit As ToolStripMenuItem = df.MainMenuStrip.Items.Find("editToolStripMenuItem", False)(0)
        edit.DropDownItems.Find("addGroupToolStripMenuItem", False)(0).PerformClick()
        ' Groups on two columns, named with a comma between them.
        r.sections(2).GrpOn = "d,who"
        Dim DT As New DataTable
        DT.Columns.Add("d", GetType(Date)) : DT.Columns.Add("who")
        ' Two rows share a date but differ in who, one of them null, and the third has another
        ' date, so there are three groups.
        DT.Rows.Add(#1/2/2024#, "x") : DT.Rows.Add(#1/2/2024#, DBNull.Value) : DT.Rows.Add(#3/4/2024#, "x")
        r.DataSource = DT
        Dim details As Integer = 0
        ' Counts the prints of section 3, the detail lines.
        AddHandler r.SectionPrint, Sub(ByRef g As Graphics, id As Integer, rc As Rectangle) If id = 3 Then details += 1
        ' The thread's culture is put back in Finally so later tests keep it even if Print throws.
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")     ' dates as 02/01/2024
        Try
            r.Print("PDF")
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' Three groups (the second with no "who"), each with its one detail line.
        Assert.Equal(3, details)
    End Sub

    <Fact>
    Public Sub PreviewPrintButtonPrints()
        Dim doc As New PrintDocument
        doc.PrinterSettings.PrinterName = "PDF"
        Dim printed As Integer = 0
        ' The preview raises PrintPage too, so only pages that go to the printer are counted.
        AddHandler doc.PrintPage, Sub(s As Object, e As PrintPageEventArgs) If Not doc.PrintController.IsPreview Then printed += 1
        Using d As New PrintPreviewDialogSelectPrinter
            d.Document = doc
            ' Showing the dialog and pumping messages lets it build its toolbar and preview.
            d.Show()
            Application.DoEvents()
            ' The test takes button 0 of the dialog's first ToolBar as its print button.
            Dim tb As ToolBar = d.Controls.OfType(Of ToolBar).First
            ' OnButtonClick is not public, so it is invoked through reflection to raise the click
            ' a press would raise.
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
        End Using
        Assert.Equal(1, printed)
    End Sub
End Class
