' Lays out and prints a Report design through a PrintDocument, either in a modal preview or
' straight to a printer. Print sets up the printer, paper, orientation and margins, then starts
' the job. BeginPrint flattens the data into LineList, an ordered plan of header, group, detail
' and footer lines, and dry-runs the layout to fill Pages. Each PrintPage call draws the
' page-level Footer sections, then draws LineList from CurID until a line no longer fits or the
' detail row cap is reached, leaving CurID at the first undrawn line. The fields page, CurID, py
' and copy carry state between these event calls, and BeginPrint must run before PrintPage because
' it builds LineList and resets them.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing

Public Class PrintReport
    Private PrintDocument1 As PrintDocument
    ''' <summary>
    ''' Preview window bound to PrintDocument1 in the constructor; Print shows it modally when
    ''' Preview is True.
    ''' </summary>
    Private PrintPreviewDialog1 As PrintPreviewDialogSelectPrinter
    ''' <summary>
    ''' Total page count set by the dry run in BeginPrint and passed to every PrintSection call.
    ''' </summary>
    Dim Pages As Integer = 1
    ''' <summary>
    ''' Number of the page being drawn. PrintPage increments it before drawing, so the first page is
    ''' 1 after BeginPrint resets it to 0.
    ''' </summary>
    Dim page As Integer = 0
    Dim _Owner As Form
    Dim _PageBound As Rectangle
    ''' <summary>
    ''' Index into LineList of the first line not yet drawn. Each PrintPage resumes there, and
    ''' BeginPrint, EndPrint and each restarted copy reset it to 0.
    ''' </summary>
    Dim CurID As Integer = 0
    ''' <summary>
    ''' Working copy of the data. When rpt.DataSource is Nothing, a table left by an earlier run is
    ''' reused, and GetData is called only while DT is still Nothing.
    ''' </summary>
    Dim DT As DataTable
    Dim RawDT As DataTable
    ''' <summary>
    ''' Flat, ordered print plan built by BeginPrint; each entry names a section and holds the rows
    ''' that section renders.
    ''' </summary>
    Dim LineList As New List(Of LineData)
    Dim rpt As Report
    ''' <summary>
    ''' Only creates the document and dialog and binds them to each other; the print event handlers
    ''' are attached later by Print.
    ''' </summary>
    Public Sub New(ByVal owner As IWin32Window, ByVal rptDesign As Report)
        rpt = rptDesign
        _Owner = owner
        PrintDocument1 = New PrintDocument
        PrintPreviewDialog1 = New PrintPreviewDialogSelectPrinter
        PrintPreviewDialog1.Document = PrintDocument1
    End Sub
    ''' <summary>
    ''' Configures printer, paper and page settings on PrintDocument1, then starts the job, which
    ''' raises BeginPrint, one PrintPage per page, and EndPrint.
    ''' </summary>
    Public Sub Print(Optional ByVal Preview As Boolean = True, Optional ByVal printername As String = "", Optional ByVal psettings As PrinterSettings = Nothing)
        ' Removed first, so that a second Print on this instance does not run each handler twice.
        RemoveHandler PrintDocument1.BeginPrint, AddressOf PrintDocument_BeginPrint
        RemoveHandler PrintDocument1.PrintPage, AddressOf PrintDocument_PrintPage
        RemoveHandler PrintDocument1.EndPrint, AddressOf PrintDocument_EndPrint
        AddHandler PrintDocument1.BeginPrint, AddressOf PrintDocument_BeginPrint
        AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument_PrintPage
        AddHandler PrintDocument1.EndPrint, AddressOf PrintDocument_EndPrint
        ' With no printer name, the preview dialog is told to let the user pick a printer;
        ' otherwise the named printer is used.
        If printername = "" Then
            PrintPreviewDialog1.SelectPrinter = True
        Else
            PrintDocument1.PrinterSettings.PrinterName = printername
        End If
        ' A supplied PrinterSettings replaces the whole object, so it wins over printername, and
        ' the paper-size search below reads its sizes.
        If psettings IsNot Nothing Then
            PrintDocument1.PrinterSettings = psettings
        End If
        ' First tries the report's own paper name and size. If that throws, it falls back to the
        ' first printer paper size within 5 of both width and height; for example, 850 x 1100
        ' matches 850 x 1102. If nothing matches, the printer's default size stays.
        Try
            PrintDocument1.DefaultPageSettings.PaperSize = New PaperSize(rpt._PaperName, rpt._PaperSize.Width, rpt._PaperSize.Height)
        Catch ex As Exception
            Dim j As Integer
            Dim ps As PaperSize
            For j = 0 To PrintDocument1.PrinterSettings.PaperSizes.Count - 1
                ps = PrintDocument1.PrinterSettings.PaperSizes.Item(j)
                If Math.Abs(rpt._PaperSize.Width - ps.Width) < 5 And Math.Abs(rpt._PaperSize.Height - ps.Height) < 5 Then
                    PrintDocument1.DefaultPageSettings.PaperSize = ps
                    Exit For
                End If
            Next
        End Try
        ' rpt.Orn is taken as the Landscape flag and rpt.Margin as the margins; PrintPage reads
        ' rpt.Margin again for its own layout.
        PrintDocument1.DefaultPageSettings.Landscape = rpt.Orn
        PrintDocument1.DefaultPageSettings.Margins = rpt.Margin


        ' Captured before the dialog. The page count in BeginPrint uses rpt.h, as PrintPage does.
        _PageBound = PrintDocument1.DefaultPageSettings.Bounds

        ' Both branches run the same BeginPrint, PrintPage and EndPrint handlers; the preview is
        ' modal, so Print returns only after the dialog closes.
        If Preview Then

            PrintPreviewDialog1.ShowInTaskbar = False
            PrintPreviewDialog1.ShowIcon = False
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized

            PrintPreviewDialog1.ShowDialog(_Owner)
        Else
            PrintDocument1.Print()
        End If

    End Sub
    ''' <summary>
    ''' Appends LineList entries for section secIdx and, recursively, the sections nested inside it,
    ''' using only the rows in DT. A detail section adds one line per row. Any other section is
    ''' treated as a group header: it adds one header line per distinct GrpOn value, then the nested
    ''' sections for that group's rows, then the matching footer line.
    ''' </summary>
    Private Sub Grouping(ByVal secIdx As Integer, ByVal DT As DataTable)
        Dim rowIdx, lastSec, colIdx As Integer
        lastSec = rpt.sections.Count - 1
        If rpt.sections(secIdx).SectionType = Section.SectionTypeEnum.detail_Section Then

            Try
                Dim DT1 As DataTable
                ' The sort expression is SortOn followed by the name of the SortBy value, and
                ' ToTable returns the rows in that order.
                If Trim(rpt.sections(secIdx).SortOn) <> "" Then
                    Dim DV As New DataView(DT)
                    DV.Sort = rpt.sections(secIdx).SortOn & " " & rpt.sections(secIdx).SortBy.ToString()
                    DT1 = DV.ToTable
                Else
                    DT1 = DT
                End If

                For rowIdx = 0 To DT1.Rows.Count - 1
                    Dim detailLine As New LineData(secIdx)
                    ' Clone copies only the schema; ImportRow then adds this one row, so each
                    ' detail line carries a one-row table with the full column set.
                    Dim rowTable As DataTable = DT1.Clone
                    rowTable.ImportRow(DT1.Rows(rowIdx))
                    detailLine.DT = rowTable
                    LineList.Add(detailLine)
                Next

            Catch ex As Exception
                ' The error is shown, and lines added before it stay in LineList, so printing goes
                ' on with a partial plan.
                MessageBox.Show(ex.Message, "Error Rendering detail Section")
            End Try

        Else


            Try
                ' An empty GrpOn stops this branch before any line is added, so neither this group
                ' nor anything nested in it is printed.
                If Trim(rpt.sections(secIdx).GrpOn) = "" Then
                    MessageBox.Show("Group variable is empty", "Group Error")
                    Return
                End If
                ' Sorting a copy leaves DT untouched. ToTable(True, ...) keeps one row per
                ' distinct combination of the group columns, in sorted order, which fixes the
                ' order the groups print in.
                Dim sortedView As New DataView(DT.Copy)
                If rpt.sections(secIdx).SortOn <> "" Then
                    sortedView.Sort = rpt.sections(secIdx).SortOn & " " & rpt.sections(secIdx).SortBy.ToString()
                End If
                ' GrpOn is a comma list of column names; only the whole string is trimmed, so
                ' names must follow the commas without spaces.
                Dim groupCols() As String = Trim(rpt.sections(secIdx).GrpOn).Split(",")
                Dim GrpDT As DataTable = sortedView.ToTable(True, groupCols)
                For rowIdx = 0 To GrpDT.Rows.Count - 1
                    ' The filter runs on the unsorted DT, so rows within a group keep DT's order;
                    ' any detail sorting happens in the nested call.
                    Dim groupView As New DataView(DT)
                    Dim rowFilter As String = ""
                    For colIdx = 0 To groupCols.Length - 1
                        Dim colName As String = groupCols(colIdx).ToString()
                        Dim typeName As String

                        ' The type name loses every occurrence of its first seven characters,
                        ' "System.", and its first two letters pick the literal format.
                        ' System.String gives "st", System.DateTime gives "da", and System.Int32
                        ' gives "in", which falls to Case Else.
                        typeName = DT.Columns(colName).DataType.ToString
                        typeName = Replace(typeName, typeName.Substring(0, 7), "")

                        ' Every condition after the first is joined with AND, for example
                        ' Region='North' AND Qty=5.
                        If rowFilter.Length > 2 Then
                            rowFilter = rowFilter & " AND "
                        End If

                        ' A null group value matches only with IS NULL.
                        Select Case If(IsDBNull(GrpDT.Rows(rowIdx)(colName)), "null", LCase(typeName.Substring(0, 2)))
                            Case "null"
                                rowFilter = rowFilter & colName & " IS NULL"
                            Case "st"
                                ' Quotes inside a string value are doubled, so the value stays one
                                ' RowFilter literal.
                                rowFilter = rowFilter & colName & "='" & GrpDT.Rows(rowIdx)(colName).ToString().Replace("'", "''") & "'"
                            Case "da"
                                ' RowFilter reads dates and numbers in the invariant culture.
                                rowFilter = rowFilter & colName & "=#" & Convert.ToString(GrpDT.Rows(rowIdx)(colName), Globalization.CultureInfo.InvariantCulture) & "#"
                            Case Else
                                ' Other types, numbers included, are written without delimiters.
                                rowFilter = rowFilter & colName & "=" & Convert.ToString(GrpDT.Rows(rowIdx)(colName), Globalization.CultureInfo.InvariantCulture) & ""
                        End Select
                    Next

                    ' Column names go into the filter unbracketed, so they must be plain
                    ' identifiers for RowFilter to parse.
                    groupView.RowFilter = rowFilter

                    ' DT1 holds just this group's rows; the header, every nested line and the
                    ' matching footer all receive it.
                    Dim DT1 As DataTable = groupView.ToTable
                    Dim groupLine As New LineData(secIdx)
                    groupLine.DT = DT1
                    LineList.Add(groupLine)

                    ' Recursion narrows the data one level at a time and stops at the detail
                    ' section, whose branch does not recurse.
                    Grouping(secIdx + 1, DT1)

                    ' Sections are laid out symmetrically, so the footer matching group header secIdx
                    ' sits at index lastSec - secIdx. For example, with 7 sections (0..6), group 2 closes
                    ' with section 4.
                    groupLine = New LineData(lastSec - secIdx)
                    groupLine.DT = DT1
                    LineList.Add(groupLine)
                Next
            Catch ex As Exception
                ' Lines added before the error stay, so a group header may be printed without its
                ' footer.
                MessageBox.Show(ex.Message, "Error Rendering Group Section")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds LineList for this print run and counts the pages before any page is drawn.
    ''' </summary>
    Private Sub PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)

        If rpt.DataSource IsNot Nothing Then
            DT = rpt.DataSource.Copy
        End If
        If DT Is Nothing Then
            DT = GetData(rpt)
        End If

        Dim lastSec As Integer = rpt.sections.Count - 1
        ' LineList is rebuilt from scratch on each run. With three sections or fewer, lastSec is
        ' at most 2, Grouping is skipped and the plan holds only the first and last lines.
        LineList.Clear()
        Dim ld As New LineData(0)
        ld.DT = DT
        LineList.Add(ld)
        ' Grouping starts at index 2. Sections 0 and lastSec are added directly as the first and last
        ' lines.
        If lastSec > 2 Then
            Grouping(2, DT)
        End If
        ld = New LineData(lastSec)
        ld.DT = DT
        LineList.Add(ld)

        page = 0
        Dim StartID As Integer = 0
        ' Dry run of the PrintPage layout to count pages, so Pages is known before the first page
        ' is drawn. Each pass of this loop is one page, and nextPage starts the next one.
        While True
            page += 1
            Dim coorX, top, bottom As Integer
            Dim secIdx As Integer
            ' The usable band runs from the top margin to rpt.h less the bottom margin, the same
            ' band PrintPage uses for the first copy.
            Dim y As Integer = rpt.Margin.Top
            coorX = rpt.Margin.Left

            top = 0
            bottom = rpt.h
            bottom -= rpt.Margin.Bottom

            secIdx = 0
            For secIdx = 0 To lastSec
                ' Visible Footer sections repeat on every page: those past the middle index shrink
                ' the band from the bottom, and the rest push the start down. The test uses
                ' floating division, so with lastSec = 5, sections 3 to 5 count as lower.
                If rpt.sections(secIdx).SectionType = Section.SectionTypeEnum.Footer And rpt.sections(secIdx).IsVisible Then
                    If secIdx > lastSec / 2 Then
                        bottom -= rpt.sections(secIdx).h
                    Else
                        y += rpt.sections(secIdx).h
                    End If
                End If
            Next

            ' The detail section sits in the middle of the section list. For example, lastSec = 4
            ' gives section 2.
            secIdx = lastSec / 2

            ' Assigning lastSec / 2 to an Integer rounds halves to even, so lastSec = 5 picks
            ' section 2 and lastSec = 7 picks section 4. If that section is not a detail section,
            ' nothing is counted and Pages ends at 1.
            If rpt.sections(secIdx).SectionType = Section.SectionTypeEnum.detail_Section Then
                Dim rows As Integer = 0

                ' Walks the plan from where the last page stopped; StartID ends as the index the
                ' next page begins with.
                Dim lineIdx As Integer = StartID
                While lineIdx < LineList.Count
                    Dim ltd As LineData = LineList(lineIdx)
                    ' Invisible sections take no space and never start a page.
                    If rpt.sections(ltd.SecID).IsVisible Then
                        ' A line that would cross the bottom starts the next page and is counted
                        ' again there.
                        If y + rpt.sections(ltd.SecID).h > bottom Then
                            StartID = lineIdx
                            GoTo nextPage
                        End If
                        ' _rows > 0 caps the number of detail lines per page; 0 means no cap. As
                        ' in PrintPage, the detail line past the cap starts the next page.
                        If rpt.sections(ltd.SecID).SectionType = Section.SectionTypeEnum.detail_Section Then rows += 1
                        ' For example, with _rows = 3, the fourth detail line makes rows 4 and
                        ' opens a new page beginning with it.
                        If rows > 0 Then
                            If rpt.sections(secIdx)._rows > 0 Then
                                If rpt.sections(secIdx)._rows < rows Then
                                    StartID = lineIdx
                                    GoTo nextPage
                                End If
                            End If
                        End If


                        y += rpt.sections(ltd.SecID).h
                        StartID = lineIdx + 1
                    End If
                    lineIdx += 1
                End While

            End If
            ' Reached only when every remaining line fit, which ends the count.
            Exit While
' The GoTo lands here, at the end of the loop body, so the While runs again for the next page.
nextPage:
        End While
        Pages = page
        page = 0
        CurID = 0
    End Sub

    ''' <summary>
    ''' Raised at the start of each drawn page, before any section is drawn. g is passed ByRef, so a
    ''' Graphics a handler assigns is the one the page is drawn with.
    ''' </summary>
    Public Event StartPrint(ByRef g As Graphics, ByVal e As PrintPageEventArgs, ByVal page As Integer)
    ''' <summary>
    ''' Raised after a page's lines are drawn, only on a page that finishes the plan or hits an
    ''' error; pages ended by a break return before it.
    ''' </summary>
    Public Event EndPrint(ByRef g As Graphics, ByVal e As PrintPageEventArgs, ByVal page As Integer)
    ''' <summary>
    ''' Copies of the plan finished so far in this run; it returns to 0 once rpt.Copies is reached.
    ''' </summary>
    Dim copy As Integer = 0
    ''' <summary>
    ''' Draws one page: first the page-level Footer sections, then lines from CurID. It also handles
    ''' multiple copies once the plan is done.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)

' Target of GoTo nextCopy, which draws another copy of the whole plan on this same page.
nextCopy:
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim coorX, top, bottom, lastSec As Integer
        page += 1
        RaiseEvent StartPrint(g, e, page)
        Dim secIdx As Integer

        Try
            RawDT = DT
            Dim h As Integer = rpt.h
            ' py is the vertical offset of a copy stacked on the page, and rpt.Sep is added as a
            ' gap after the first copy. For example, with rpt.h 500, Sep 20 and margins of 50, the
            ' first copy spans 50 to 450 and a stacked copy spans 570 to 970.
            top = py
            If top > 0 Then
                top += rpt.Sep
                h += rpt.Sep
            End If
            top += rpt.Margin.Top
            coorX = rpt.Margin.Left
            lastSec = rpt.sections.Count - 1
            bottom = h
            bottom += py
            bottom -= rpt.Margin.Bottom

            secIdx = 0
            ' Draws the visible Footer sections for this page with the whole table. Lower ones are
            ' stacked upward from the bottom in index order, so with sections 3 and 4 both lower,
            ' 3 is lowest and 4 sits above it. Upper ones go downward from the top.
            For secIdx = 0 To lastSec
                If rpt.sections(secIdx).SectionType = Section.SectionTypeEnum.Footer And rpt.sections(secIdx).IsVisible Then
                    If secIdx > lastSec / 2 Then
                        bottom -= rpt.sections(secIdx).h
                        PrintSection(g, secIdx, coorX, bottom, rpt, GetBrush(rpt.sections(secIdx).BC_color, New Rectangle(coorX, bottom, rpt.w, rpt.sections(secIdx).h)), DT, 0, page, Pages, False, 0, False)
                    Else
                        PrintSection(g, secIdx, coorX, top, rpt, GetBrush(rpt.sections(secIdx).BC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(secIdx).h)), DT, 0, page, Pages, False, 0, False)
                        top += rpt.sections(secIdx).h
                    End If
                End If
            Next
            ' Same middle-section choice as in BeginPrint; its _rows, _autoheight, vshade and
            ' Fill_detail settings govern the whole detail band.
            secIdx = lastSec / 2
            If rpt.sections(secIdx).SectionType = Section.SectionTypeEnum.detail_Section Then

                Dim lineNo As Integer
                ' Heights for every remaining line are fixed before drawing. With _autoheight on,
                ' PrintSectionH measures each line's content; otherwise the section's design
                ' height is used. The middle section's flag decides this for every line type.
                For lineNo = CurID To LineList.Count - 1

                    If rpt.sections(secIdx)._autoheight Then
                        LineList(lineNo).h = PrintSectionH(g, LineList(lineNo).SecID, 0, 0, rpt, LineList(lineNo).DT, 0, page, Pages, LineList(lineNo).NullSection)
                    Else
                        LineList(lineNo).h = rpt.sections(LineList(lineNo).SecID).h
                    End If

                Next

                Dim shadeLine As Integer
                Dim lineTop, shadeH, shadeTop As Integer
                Dim noDetailYet, outsideRun As Boolean
                Dim row, s As Integer
                ' Finds the first run of detail lines from CurID, with its top and total height,
                ' and passes that band to PrintVshade.
                If rpt.sections(secIdx).vshade Then
                    noDetailYet = True
                    outsideRun = True
                    lineTop = top
                    shadeTop = top
                    s = top
                    shadeH = 0
                    row = 0
                    For shadeLine = CurID To LineList.Count - 1

                        Dim ltd As LineData = LineList(shadeLine)
                        If rpt.sections(ltd.SecID).SectionType = Section.SectionTypeEnum.detail_Section Then

                            shadeH += ltd.h
                            row += 1

                        End If
                        If rpt.sections(ltd.SecID).SectionType = Section.SectionTypeEnum.detail_Section And noDetailYet Then

                            shadeTop = lineTop
                            noDetailYet = False
                            outsideRun = False

                        End If

                        ' The first non-detail line after the run ends it. With Fill_detail and a
                        ' row cap, the height is padded up to _rows rows; for example, with _rows
                        ' 5 and three 20-high details, 60 plus 2 x 20 gives 100.
                        If Not rpt.sections(ltd.SecID).SectionType = Section.SectionTypeEnum.detail_Section And Not outsideRun Then

                            If rpt.sections(secIdx).Fill_detail Then
                                If rpt.sections(secIdx)._rows > 0 Then
                                    If row < rpt.sections(secIdx)._rows Then
                                        shadeH += (rpt.sections(secIdx)._rows - row) * rpt.sections(secIdx).h
                                        row = rpt.sections(secIdx)._rows
                                    End If
                                End If
                            End If
                            s = lineTop
                            outsideRun = True
                            Exit For
                        Else
                            ' Inside the run, reaching _rows detail rows ends it, matching the
                            ' page cap applied below.
                            If row > 0 And rpt.sections(secIdx)._rows > 0 Then
                                If row >= rpt.sections(secIdx)._rows Then
                                    Exit For
                                End If
                            End If

                        End If
                        lineTop += ltd.h


                    Next

                    ' With no detail line found, a band of _rows design-height rows starting at
                    ' lineTop is used, which has zero height when _rows is 0.
                    If shadeH = 0 Then
                        shadeH = rpt.sections(secIdx)._rows * rpt.sections(secIdx).h
                        shadeTop = lineTop
                    End If
                    PrintVshade(g, secIdx, coorX, shadeTop, shadeH, rpt, 0, LineList, CurID)
                End If

                ' stripe picks the alternating brush, column and leftX drive the rpt.Cols layout,
                ' and detailRows counts detail lines on this page. LastLd keeps the previous line
                ' for padding rows.
                Dim bottombreak As Boolean = True
                Dim stripe As Integer = -1
                Dim column As Integer = 1
                Dim leftX As Integer
                leftX = coorX
                Dim detailRows As Integer = 0
                Dim LastLd As LineData = Nothing
                Dim lineIdx As Integer = CurID
                While lineIdx < LineList.Count
                    Dim ltd As LineData = LineList(lineIdx)
                    If rpt.sections(ltd.SecID).IsVisible Then
                        Dim lineH As Integer = ltd.h
                        If rpt.sections(ltd.SecID).SectionType = Section.SectionTypeEnum.detail_Section Then
                            detailRows += 1
                        Else
                            ' When a non-detail line follows detail lines and the page has fewer
                            ' than _rows of them, blank middle-section rows are drawn up to _rows,
                            ' using the previous line's data and NullSection True. For example,
                            ' with _rows 5 after three details, rows 4 and 5 are drawn.
                            If detailRows > 0 And rpt.sections(secIdx)._rows > 0 Then
                                If rpt.sections(secIdx)._rows > detailRows Then
                                    For row = detailRows + 1 To rpt.sections(secIdx)._rows
                                        stripe += 1
                                        Dim rowBrush As Brush
                                        If stripe = -1 Then
                                            rowBrush = GetBrush(rpt.sections(secIdx).BC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(secIdx).h))
                                        Else
                                            If rpt.sections(secIdx).ABC_color.FillMode = OneColorFill.Fill_Mode.One_Color And rpt.sections(secIdx).ABC_color._color1.A = 0 Then
                                                rowBrush = GetBrush(rpt.sections(secIdx).BC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(secIdx).h))
                                            Else
                                                If stripe Mod 2 = 0 Then
                                                    rowBrush = GetBrush(rpt.sections(secIdx).BC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(secIdx).h))
                                                Else
                                                    rowBrush = GetBrush(rpt.sections(secIdx).ABC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(secIdx).h))
                                                End If
                                            End If

                                        End If
                                        If rpt.sections(secIdx).h > 0 Then

                                            PrintSection(g, secIdx, coorX, top, rpt, rowBrush, LastLd.DT, 0, page, Pages, rpt.sections(secIdx).vshade, rpt.sections(secIdx).h, True)
                                            If column < rpt.Cols Then
                                                coorX += rpt.w
                                                column += 1
                                            Else
                                                top += rpt.sections(secIdx).h
                                                column = 1
                                                coorX = leftX
                                            End If
                                        End If
                                    Next
                                End If

                            End If

                        End If

                        ' A line that would cross the bottom, or a detail line past the cap, ends
                        ' the page. CurID has not passed it, so the next PrintPage call starts
                        ' with that line. Returning here also skips EndPrint and the copy handling
                        ' below.
                        If top + lineH > bottom OrElse (detailRows > 0 AndAlso rpt.sections(secIdx)._rows > 0 AndAlso rpt.sections(secIdx)._rows < detailRows) Then
                            e.HasMorePages = True
                            py = 0
                            Return
                        End If

                        ' stripe restarts at -1 on every non-detail line. The first detail row after a
                        ' header is therefore even and uses BC_color; the next uses ABC_color.
                        If rpt.sections(ltd.SecID).SectionType = Section.SectionTypeEnum.detail_Section Then
                            stripe += 1
                        Else
                            stripe = -1
                        End If
                        Dim lineBrush As Brush

                        ' Non-detail lines use BC_color, and detail lines alternate BC_color and
                        ' ABC_color. When ABC_color is a one-colour fill with zero alpha, it
                        ' counts as unset and BC_color is kept.
                        If stripe = -1 Then
                            lineBrush = GetBrush(rpt.sections(ltd.SecID).BC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(ltd.SecID).h))
                        Else
                            If rpt.sections(ltd.SecID).ABC_color.FillMode = OneColorFill.Fill_Mode.One_Color And rpt.sections(ltd.SecID).ABC_color._color1.A = 0 Then
                                lineBrush = GetBrush(rpt.sections(ltd.SecID).BC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(ltd.SecID).h))
                            Else
                                If stripe Mod 2 = 0 Then
                                    lineBrush = GetBrush(rpt.sections(ltd.SecID).BC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(ltd.SecID).h))
                                Else
                                    lineBrush = GetBrush(rpt.sections(ltd.SecID).ABC_color, New Rectangle(coorX, top, rpt.w, rpt.sections(ltd.SecID).h))
                                End If
                            End If

                        End If
                        ' Sections with zero height draw nothing and take no space, but they still
                        ' count as printed.
                        If rpt.sections(ltd.SecID).h > 0 Then
                            PrintSection(g, ltd.SecID, coorX, top, rpt, lineBrush, ltd.DT, 0, page, Pages, rpt.sections(ltd.SecID).vshade, lineH, ltd.NullSection)
                            ' Detail lines fill rpt.Cols columns left to right, each rpt.w wide,
                            ' before moving down; any other line moves down and resets to the
                            ' first column. For example, Cols 2 puts detail 1 at leftX and detail
                            ' 2 at leftX + rpt.w, then moves down one line.
                            If column < rpt.Cols And rpt.sections(ltd.SecID).SectionType = Section.SectionTypeEnum.detail_Section Then
                                coorX += rpt.w
                                column += 1
                            Else
                                top += lineH
                                column = 1
                                coorX = leftX
                            End If
                        End If


                        ' Only visible lines move CurID, so the next page resumes just after the
                        ' last line drawn.
                        CurID = lineIdx + 1
                    End If
                    lineIdx += 1
                    ' Kept for the padding rows drawn when the next non-detail line arrives.
                    LastLd = ltd
                End While


            End If
        Catch ex As Exception
            ' The error is shown, and the page still ends normally, with EndPrint raised and the
            ' copy count advanced.
            MessageBox.Show(ex.Message, "Error Rendering Report")
        End Try

        RaiseEvent EndPrint(g, e, page)


        ' Runs once the plan is finished. In NewPage mode each copy restarts the plan on a fresh
        ' page; page is not reset, so a 3-page report's second copy is numbered 4 to 6 while Pages
        ' stays 3.
        copy += 1
        If copy >= rpt.Copies Then
            copy = 0
            Return
        Else
            If rpt.CopyStyle = Report.CopyMode.NewPage Then
                e.HasMorePages = True
                py = 0
                CurID = 0
                Return
            Else
                ' Otherwise the next copy is drawn on this same page, starting rpt.h lower, with
                ' page numbering starting again at 1.
                py = rpt.h
                CurID = 0
                page = 0
                GoTo nextCopy
            End If
        End If
    End Sub
    ''' <summary>
    ''' Vertical offset of the copy being drawn; it is 0 except while a stacked copy is drawn on the
    ''' same page.
    ''' </summary>
    Dim py As Integer = 0
    ''' <summary>
    ''' Resets CurID and page when the job ends; BeginPrint resets them again at the next start.
    ''' </summary>
    Private Sub PrintDocument_EndPrint(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintEventArgs)
        page = 1
        CurID = 0

    End Sub
End Class
''' <summary>
''' One entry of the print plan: which section to draw, the rows it draws, its height for this page,
''' and the NullSection flag passed to PrintSection and PrintSectionH.
''' </summary>
Public Class LineData
    Public SecID As Integer
    Public DT As DataTable
    ''' <summary>
    ''' Set by PrintPage before drawing and read there into an Integer, so measured heights are
    ''' rounded.
    ''' </summary>
    Public h As Single
    Public NullSection As Boolean
    Public Sub New(ByVal ID As Integer)
        SecID = ID
        ' Starts as an empty table so DT is not Nothing; the builders replace it with the real
        ' rows.
        DT = New DataTable
        NullSection = False
    End Sub
End Class
