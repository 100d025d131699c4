Imports System.Drawing.Drawing2D
Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' Shared state and helpers of the designer: the open Designer (_DF), the display unit (m_unit),
''' string conversions used by Report.Save/GetReportFromString, section and shape factories, the
''' data access and the section drawing used both by the designer board and the printed page.
''' </summary>
Public Module Module1
    Public _DF As Designer
    ''' <summary>Pixels (1/100 inch) per display unit.</summary>
    Public m_unit As Single = 1

    Public Sub SetUnits(ByVal u As Report.UoM)
        Select Case u
            Case Report.UoM.Inches
                m_unit = 100
            Case Report.UoM.Centimeters
                m_unit = 100 / 2.54
            Case Else
                m_unit = 1
        End Select
    End Sub

#Region "String conversions"
    ''' <summary>"mode;argb1;argb2;gradientmode;hatchstyle", or "" for no fill.</summary>
    Public Function BackColor2String(ByVal f As OneColorFill) As String
        If f Is Nothing Then Return ""
        Return CInt(f._fillMode) & ";" & f._color1.ToArgb & ";" & f._color2.ToArgb & ";" & CInt(f._gradientMode) & ";" & CInt(f._hatchStyle)
    End Function

    Public Function String2Backcolor(ByVal s As String) As OneColorFill
        Dim f As OneColorFill = New OneColorFill(_DF)
        If s Is Nothing OrElse s.Trim = "" Then Return f
        Dim parts() As String = s.Split(";"c)
        Dim values(4) As Integer
        For i As Integer = 0 To Math.Min(parts.Length, 5) - 1
            Integer.TryParse(parts(i), values(i))
        Next
        If parts.Length = 1 Then Return New OneColorFill(_DF) With {._color1 = Color.FromArgb(values(0))}
        Select Case values(0)
            Case OneColorFill.Fill_Mode.Gradient
                f = New GradientFill(_DF)
            Case OneColorFill.Fill_Mode.HatchColor
                f = New HatchFill(_DF)
        End Select
        f._color1 = Color.FromArgb(values(1))
        f._color2 = Color.FromArgb(values(2))
        f._gradientMode = values(3)
        f._hatchStyle = values(4)
        Return f
    End Function

    ''' <summary>"left,top,right,bottom,diagonaldown,diagonalup" as 0 or 1.</summary>
    Public Function Borders2String(ByVal b As Border) As String
        Return String.Join(",", New String() {CInt(b.Left) And 1, CInt(b.Top) And 1, CInt(b.Right) And 1, CInt(b.Bottom) And 1, CInt(b.DiagonalDown) And 1, CInt(b.DiagonalUp) And 1})
    End Function

    Public Function String2Borders(ByVal s As String) As Border
        Dim b As New Border
        If s Is Nothing OrElse s = "" Then Return b
        Dim parts() As String = s.Split(","c)
        Dim flags(5) As Boolean
        For i As Integer = 0 To Math.Min(parts.Length, 6) - 1
            flags(i) = (parts(i).Trim = "1")
        Next
        b.Left = flags(0) : b.Top = flags(1) : b.Right = flags(2) : b.Bottom = flags(3) : b.DiagonalDown = flags(4) : b.DiagonalUp = flags(5)
        Return b
    End Function

    Public Function ImageToBase64(ByVal img As Image, ByVal format As Imaging.ImageFormat) As String
        If img Is Nothing Then Return ""
        Using ms As New MemoryStream
            Using bmp As New Bitmap(img)
                bmp.Save(ms, format)
            End Using
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

    Public Function Base64ToImage(ByVal s As String) As Image
        If s Is Nothing OrElse s.Trim = "" Then Return Nothing
        Using ms As New MemoryStream(Convert.FromBase64String(s))
            Using img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Using
    End Function
#End Region

#Region "Factories"
    ''' <summary>1 report, 2 page, 3 detail, 4 group section.</summary>
    Public Function NewSection(ByVal id As Integer) As Section
        Select Case id
            Case 2
                Return New PageSection
            Case 3
                Return New DetailSection
            Case 4
                Return New GroupSection
            Case Else
                Return New ReportSection
        End Select
    End Function

    ''' <summary>
    ''' 0 line, 1 rectangle, 2 triangle, 3 ellipse, 4 text box, 5 image, 6 bound text, 7 bound image
    ''' or barcode; placed with its top-left corner at pt (section coordinates).
    ''' </summary>
    Public Function NewShape(ByVal id As Integer, ByVal pt As Point) As Shape
        Dim s As Shape
        Dim sz As New Size(100, 25)
        Select Case id
            Case 0
                s = New LineShape : s.ShapeName = "Line" : sz = New Size(100, 0)
            Case 1
                s = New RectangleShape : s.ShapeName = "Rectangle"
            Case 2
                s = New TriangleShape : s.ShapeName = "Triangle" : s.ApexPosition = 0.5
            Case 3
                s = New EllipseShape : s.ShapeName = "Ellipse"
            Case 5
                s = New ImageShape : s.ShapeName = "Image" : sz = New Size(60, 60)
            Case 6
                s = New BoundTextShape : s.ShapeName = "Field"
            Case 7
                s = New BoundImageShape : s.ShapeName = "BoundImage" : sz = New Size(60, 60)
            Case Else
                id = 4
                s = New TextBoxShape : s.ShapeName = "Text" : s.Txt = "Text"
        End Select
        s.ShapeType = id
        s.ShapeCode = ""
        s.PartnerCode = ""
        s.Dfield = ""
        s.Rec = New Rectangle(pt, sz)
        s.Background_color = New OneColorFill(_DF)
        s.Border_color = Color.Black
        s.Border_Width = 1
        s.TxtFont = New Font("Arial", 10)
        s.TxtColor = Color.Black
        s.TxtAlign = ContentAlignment.MiddleLeft
        Return s
    End Function
#End Region

    Public Function GetBrush(ByVal f As OneColorFill, ByVal R As Rectangle) As Brush
        If f Is Nothing Then Return New SolidBrush(Color.Transparent)
        Select Case f._fillMode
            Case OneColorFill.Fill_Mode.Gradient
                If R.Width > 0 And R.Height > 0 Then Return New LinearGradientBrush(R, f._color1, f._color2, f._gradientMode)
            Case OneColorFill.Fill_Mode.HatchColor
                Return New HatchBrush(f._hatchStyle, f._color2, f._color1)
        End Select
        Return New SolidBrush(f._color1)
    End Function

    ''' <summary>The rows of the report's SQL through its DataProvider (MySQL, or Access through MSConn).</summary>
    Public Function GetData(ByVal rpt As Report) As DataTable
        Dim DT As New DataTable
        Try
            Select Case rpt.Provider
                Case Report.DataProvider.MySQL
                    Using cn As New MySqlConnection(rpt.ConnectionStr)
                        Using da As New MySqlDataAdapter(rpt.ReportSQL, cn)
                            da.Fill(DT)
                        End Using
                    End Using
                Case Report.DataProvider.Access
                    Dim ms As New MSConn(DT, rpt.ReportSQL, rpt.ConnectionStr)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Getting Data")
        End Try
        Return DT
    End Function

#Region "Drawing"
    Private Function RoundRect(ByVal R As Rectangle, ByVal radius As Integer) As GraphicsPath
        Dim p As New GraphicsPath
        Dim d As Integer = Math.Min(radius * 2, Math.Min(R.Width, R.Height))
        If d <= 0 Then
            p.AddRectangle(R)
        Else
            p.AddArc(R.X, R.Y, d, d, 180, 90)
            p.AddArc(R.Right - d, R.Y, d, d, 270, 90)
            p.AddArc(R.Right - d, R.Bottom - d, d, d, 0, 90)
            p.AddArc(R.X, R.Bottom - d, d, d, 90, 90)
            p.CloseFigure()
        End If
        Return p
    End Function

    ''' <summary>Draws the flagged edges of R (all four as one, rounded, outline).</summary>
    Private Sub DrawBorders(ByVal g As Graphics, ByVal b As Border, ByVal R As Rectangle, ByVal pn As Pen, ByVal radius As Integer)
        If b.Left And b.Top And b.Right And b.Bottom Then
            g.DrawPath(pn, RoundRect(R, radius))
        Else
            If b.Left Then g.DrawLine(pn, R.Left, R.Top, R.Left, R.Bottom)
            If b.Top Then g.DrawLine(pn, R.Left, R.Top, R.Right, R.Top)
            If b.Right Then g.DrawLine(pn, R.Right, R.Top, R.Right, R.Bottom)
            If b.Bottom Then g.DrawLine(pn, R.Left, R.Bottom, R.Right, R.Bottom)
        End If
        If b.DiagonalDown Then g.DrawLine(pn, R.Left, R.Top, R.Right, R.Bottom)
        If b.DiagonalUp Then g.DrawLine(pn, R.Left, R.Bottom, R.Right, R.Top)
    End Sub

    Private Function FieldValue(ByVal DT As DataTable, ByVal row As Integer, ByVal field As String) As Object
        If field Is Nothing OrElse field = "" OrElse DT Is Nothing Then Return Nothing
        If field.Contains(".") And Not DT.Columns.Contains(field) Then field = field.Substring(field.LastIndexOf(".") + 1)
        If Not DT.Columns.Contains(field) OrElse row >= DT.Rows.Count Then Return Nothing
        Return DT.Rows(row)(field)
    End Function

    ''' <summary>The text a shape shows: its own text with [Page] and [Pages], a field value, or [field] on the board.</summary>
    Private Function ShapeText(ByVal s As Shape, ByVal rpt As Report, ByVal DT As DataTable, ByVal row As Integer, ByVal page As Integer, ByVal pages As Integer, ByVal nullSection As Boolean) As String
        If s.ShapeType = 4 Then Return (s.Txt & "").Replace("[Page]", page.ToString).Replace("[Pages]", pages.ToString)
        If nullSection Then Return ""
        If DT Is Nothing Then Return "[" & s.Dfield & "]"
        Dim v As Object = FieldValue(DT, row, s.Dfield)
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        If TypeOf v Is Decimal AndAlso rpt.CurrencyFormat <> "" Then Return Format(v, rpt.CurrencyFormat)
        Return v.ToString
    End Function

    Private Function ShapeImage(ByVal s As Shape, ByVal DT As DataTable, ByVal row As Integer, ByVal nullSection As Boolean) As Image
        If s.ShapeType = 5 Then Return s.img
        If nullSection OrElse DT Is Nothing Then Return Nothing
        Dim v As Object = FieldValue(DT, row, s.Dfield)
        If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
        Try
            If s.RenderAs = Shape.ImageMode.Barcode Then
                Dim bw As New ZXing.BarcodeWriter
                bw.Format = s.BarType
                bw.Options = New ZXing.Common.EncodingOptions With {.Width = Math.Max(s.Rec.Width, 1), .Height = Math.Max(s.Rec.Height, 1), .Margin = 0}
                Return bw.Write(v.ToString)
            End If
            If TypeOf v Is Byte() Then
                Using ms As New MemoryStream(CType(v, Byte()))
                    Return New Bitmap(Image.FromStream(ms))
                End Using
            End If
            Return Base64ToImage(v.ToString)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>Draws one shape in R (page coordinates).</summary>
    Public Sub DrawShape(ByVal g As Graphics, ByVal s As Shape, ByVal R As Rectangle, ByVal rpt As Report, ByVal DT As DataTable, ByVal row As Integer, ByVal page As Integer, ByVal pages As Integer, ByVal nullSection As Boolean)
        Using pn As New Pen(s.Border_color, Math.Max(s.Border_Width, 0.01F))
            Dim drawBorder As Boolean = s.Border_Width > 0
            Select Case s.ShapeType
                Case 0
                    If drawBorder Then g.DrawLine(pn, R.Left, R.Top, R.Right, R.Bottom)
                Case 2
                    Dim pts() As Point = {New Point(R.X + CInt(s.ApexPosition * R.Width), R.Y), New Point(R.Right, R.Bottom), New Point(R.X, R.Bottom)}
                    g.FillPolygon(PageBrush(g, GetBrush(s.Background_color, R)), pts)
                    If drawBorder Then g.DrawPolygon(pn, pts)
                Case 3
                    g.FillEllipse(PageBrush(g, GetBrush(s.Background_color, R)), R)
                    If drawBorder Then g.DrawEllipse(pn, R)
                Case Else
                    g.FillPath(PageBrush(g, GetBrush(s.Background_color, R)), RoundRect(R, s.Border_radius))
                    If s.ShapeType = 5 Or s.ShapeType = 7 Then
                        Dim img As Image = ShapeImage(s, DT, row, nullSection)
                        If img IsNot Nothing Then g.DrawImage(img, R)
                    End If
                    If s.ShapeType = 4 Or s.ShapeType = 6 Then DrawText(g, s, R, ShapeText(s, rpt, DT, row, page, pages, nullSection))
                    If s.ShapeType = 1 Then
                        If drawBorder Then g.DrawPath(pn, RoundRect(R, s.Border_radius))
                    ElseIf drawBorder Then
                        DrawBorders(g, s.ShBorder, R, pn, s.Border_radius)
                    End If
            End Select
        End Using
    End Sub

    Private Function TextFormat(ByVal s As Shape) As StringFormat
        ' NoClip: Mono's printer graphics drops text clipped to a layout rectangle.
        Dim sf As New StringFormat(StringFormatFlags.NoClip)
        Dim a As Integer = CInt(s.TxtAlign)
        ' ContentAlignment: 1,2,4 top; 16,32,64 middle; 256,512,1024 bottom (left, center, right).
        Dim col As Integer = If(a And &H111, 0, If(a And &H222, 1, 2))
        Dim rw As Integer = If(a And 7, 0, If(a And &H70, 1, 2))
        sf.Alignment = CType(col, StringAlignment)
        sf.LineAlignment = CType(rw, StringAlignment)
        If s.TxtDirection = Shape.TxtDirectn.TopToBottom Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.DirectionVertical
        If s.TxtDirection = Shape.TxtDirectn.RightToLeft Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.DirectionRightToLeft
        Return sf
    End Function

    ''' <summary>
    ''' Page units per unit of a string's own layout rectangle and font: 1, but 100/72 on Mono's
    ''' printer Graphics (a PostScript surface, its visible clip empty), which places shapes and
    ''' the transform in the page unit (1/100 inch) but the string's rectangle and font in points.
    ''' </summary>
    Public Function TextUnit(ByVal g As Graphics) As Single
        If Type.GetType("Mono.Runtime") Is Nothing OrElse g.PageUnit <> GraphicsUnit.Display OrElse g.VisibleClipBounds.Width > 0 Then Return 1
        Return 100 / 72
    End Function

    ''' <summary>br for g: Mono's printer Graphics places a gradient in points (as text, see TextUnit), so there it is scaled to the page unit.</summary>
    Private Function PageBrush(ByVal g As Graphics, ByVal br As Brush) As Brush
        Dim u As Single = TextUnit(g)
        If u <> 1 AndAlso TypeOf br Is LinearGradientBrush Then CType(br, LinearGradientBrush).ScaleTransform(1 / u, 1 / u, MatrixOrder.Append)
        Return br
    End Function

    Private Sub DrawText(ByVal g As Graphics, ByVal s As Shape, ByVal R As Rectangle, ByVal txt As String)
        If txt = "" OrElse s.TxtFont Is Nothing Then Return
        Dim u As Single = TextUnit(g)
        Using br As New SolidBrush(s.TxtColor)
            ' Placed (and on Mono's printer Graphics sized) by the transform, which every Graphics scales as it scales shapes.
            Dim st As Drawing2D.GraphicsState = g.Save
            If s.TxtDirection = Shape.TxtDirectn.BottomToTop Then
                g.TranslateTransform(R.X, R.Bottom)
                g.RotateTransform(-90)
                g.ScaleTransform(1 / u, 1 / u)
                g.DrawString(txt, s.TxtFont, br, New RectangleF(0, 0, R.Height, R.Width), TextFormat(s))
            Else
                g.TranslateTransform(R.X, R.Y)
                g.ScaleTransform(1 / u, 1 / u)
                g.DrawString(txt, s.TxtFont, br, New RectangleF(0, 0, R.Width, R.Height), TextFormat(s))
            End If
            g.Restore(st)
        End Using
    End Sub

    ''' <summary>
    ''' Draws section secIdx of rpt with its top-left corner at (x, y): background (unless vshade,
    ''' whose shading PrintVshade drew), image, shapes with the values of row of DT (none for a
    ''' blank filler row, [field] names when DT is Nothing) and borders; then raises SectionPrint.
    ''' height 0 means the section's own height; a greater height stretches its text shapes.
    ''' </summary>
    Public Sub PrintSection(ByVal g As Graphics, ByVal secIdx As Integer, ByVal x As Integer, ByVal y As Integer, ByVal rpt As Report, ByVal br As Brush, ByVal DT As DataTable, ByVal row As Integer, ByVal page As Integer, ByVal pages As Integer, ByVal vshade As Boolean, ByVal height As Single, ByVal nullSection As Boolean)
        Dim sec As Section = rpt.sections(secIdx)
        If height <= 0 Then height = sec.h
        Dim R As New Rectangle(x, y, rpt.w, CInt(height))
        If Not vshade AndAlso br IsNot Nothing Then g.FillPath(PageBrush(g, br), RoundRect(R, sec.Border_radius))
        If sec.img IsNot Nothing Then g.DrawImage(sec.img, R)
        Dim extra As Integer = CInt(height - sec.h)
        For Each s As Shape In sec.Drawings
            Dim SR As New Rectangle(s.Rec.X + x, s.Rec.Y + y, s.Rec.Width, s.Rec.Height)
            If extra > 0 And (s.ShapeType = 4 Or s.ShapeType = 6) Then SR.Height += extra
            DrawShape(g, s, SR, rpt, DT, row, page, pages, nullSection)
        Next
        If sec.Border_Width > 0 Then
            Using pn As New Pen(sec.Border_color, sec.Border_Width)
                DrawBorders(g, sec.Borders, R, pn, sec.Border_radius)
            End Using
        End If
        rpt.raiseSectionPrintEvent(g, secIdx, R)
    End Sub

    ''' <summary>The height section secIdx needs so the text of its shapes fits (never less than its own height).</summary>
    Public Function PrintSectionH(ByVal g As Graphics, ByVal secIdx As Integer, ByVal x As Integer, ByVal y As Integer, ByVal rpt As Report, ByVal DT As DataTable, ByVal row As Integer, ByVal page As Integer, ByVal pages As Integer, ByVal nullSection As Boolean) As Single
        Dim sec As Section = rpt.sections(secIdx)
        Dim result As Single = sec.h
        For Each s As Shape In sec.Drawings
            If (s.ShapeType = 4 Or s.ShapeType = 6) AndAlso s.TxtFont IsNot Nothing Then
                Dim t As String = ShapeText(s, rpt, DT, row, page, pages, nullSection)
                Dim sz As SizeF = g.MeasureString(t, s.TxtFont, Math.Max(s.Rec.Width, 1), TextFormat(s))
                If sz.Height > s.Rec.Height Then result = Math.Max(result, sec.h + sz.Height - s.Rec.Height)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Vertical shading behind the detail rows: the columns of the detail section (its shapes from
    ''' left to right) are filled alternately with its back colour and its alternate back colour,
    ''' from y down by height.
    ''' </summary>
    Public Sub PrintVshade(ByVal g As Graphics, ByVal secIdx As Integer, ByVal x As Integer, ByVal y As Integer, ByVal height As Integer, ByVal rpt As Report, ByVal row As Integer, ByVal LineList As List(Of LineData), ByVal CurID As Integer)
        Dim sec As Section = rpt.sections(secIdx)
        Dim cols As New List(Of Shape)(sec.Drawings)
        cols.Sort(Function(a, b) a.Rec.X.CompareTo(b.Rec.X))
        For i As Integer = 0 To cols.Count - 1
            Dim R As New Rectangle(x + cols(i).Rec.X, y, cols(i).Rec.Width, height)
            g.FillRectangle(PageBrush(g, GetBrush(If(i Mod 2 = 0, sec.BC_color, sec.ABC_color), R)), R)
        Next
    End Sub
#End Region
End Module
