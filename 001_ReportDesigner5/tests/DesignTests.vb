Imports System.IO
Imports System.Reflection
Imports ReportDesigner5

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DesignTests
    <Fact>
    Public Sub SavedFileLoadsBackWithSectionsShapesAndProperties()
        Dim df As New Designer
        Dim r As Report = df.Rpt
        r.Columns = 2
        r.sections(2).SortOn = "item"
        r.sections(2).ABC_color = New HatchFill(Nothing) With {._color1 = Color.Red, ._color2 = Color.Blue, ._hatchStyle = Drawing2D.HatchStyle.Cross}
        r.sections(2).Borders = New Border With {.Top = True, .DiagonalUp = True}
        ' The ids 0 to 7 cover every kind NewShape builds, placed at x = 10 * id, and id Mod 5
        ' spreads them over sections 0 to 4. Ids 5, 6 and 7 become the second drawing of sections
        ' 0, 1 and 2. For example, id 2 (triangle, at 20,5) and id 7 (bound image) both land in
        ' section 2.
        For id As Integer = 0 To 7
            Dim s As Shape = NewShape(id, New Point(10 * id, 5))
            s.ShapeCode = r.NewShapeName(s.ShapeName)
            r.sections(id Mod 5).Drawings.Add(s)
        Next
        ' Drawings(0) of section 4 is id 4, the text box.
        Dim tb As Shape = r.sections(4).Drawings(0)
        tb.Txt = "Total" : tb.TxtColor = Color.Green : tb.TxtAlign = ContentAlignment.BottomRight
        tb.Background_color = New GradientFill(Nothing) With {._color1 = Color.White, ._color2 = Color.Gray}
        ' Drawings(1) of section 2 is id 7, the bound image, here switched to barcode rendering.
        Dim bi As Shape = r.sections(2).Drawings(1)
        bi.Dfield = "code" : bi.RenderAs = Shape.ImageMode.Barcode : bi.BarType = ZXing.BarcodeFormat.CODE_128
        bi.ShBorder = New Border With {.Left = True, .Bottom = True}
        ' Drawings(1) of section 0 is id 5, the image shape.
        r.sections(0).Drawings(1).img = New Bitmap(4, 3)
        Dim file As String = Path.Combine(Path.GetTempPath(), "rd_" & Guid.NewGuid.ToString("N") & ".xml")
        df.SaveFile(file)

        Dim df2 As New Designer
        df2.OpenFile(file)
        Dim r2 As Report = df2.Rpt

        ' Equal Save strings show that everything Save writes survived the round trip. The asserts
        ' that follow also check that the loaded objects have the right types.
        Assert.Equal(r.Save(), r2.Save())
        Assert.Equal(5, r2.sections.Count)
        Assert.Equal(2, r2.Columns)
        Assert.Equal("item", r2.sections(2).SortOn)
        Assert.IsType(Of HatchFill)(r2.sections(2).ABC_color)
        Assert.Equal(Color.Blue.ToArgb, r2.sections(2).ABC_color._color2.ToArgb)
        Assert.True(r2.sections(2).Borders.DiagonalUp)
        Dim tb2 As Shape = r2.sections(4).Drawings(0)
        Assert.IsType(Of TextBoxShape)(tb2)
        Assert.Equal("Total", tb2.Txt)
        Assert.Equal(ContentAlignment.BottomRight, tb2.TxtAlign)
        Assert.IsType(Of GradientFill)(tb2.Background_color)
        Dim bi2 As Shape = r2.sections(2).Drawings(1)
        Assert.Equal(ZXing.BarcodeFormat.CODE_128, bi2.BarType)
        Assert.True(bi2.ShBorder.Left And bi2.ShBorder.Bottom And Not bi2.ShBorder.Top)
        Assert.Equal(New Size(4, 3), r2.sections(0).Drawings(1).img.Size)
        ' The triangle of id 2 keeps its place, x = 10 * 2 = 20, and NewShape's default size of
        ' 100 by 25.
        Assert.Equal(New Rectangle(20, 5, 100, 25), r2.sections(2).Drawings(0).Rec)
    End Sub

    ''' <summary>
    ''' Calls Control's protected OnMouseDown, OnMouseMove or OnMouseUp through reflection, so the
    ''' board's handlers run without a shown window or real input.
    ''' </summary>
    Private Shared Sub Mouse(ByVal c As Control, ByVal what As String, ByVal b As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod("OnMouse" & what, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(b, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub ShapePlacedMovedAndUndone()
        Dim df As New Designer
        Dim ts As ToolStrip = df.Controls.Find("toolStrip1", True)(0)
        ' Picking the Text tool makes the next press on the board place a text box. Its location
        ' is relative to the section, so y is the press minus detail.y, giving (30, 10).
        CType(ts.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Text"), ToolStripButton).PerformClick()
        Dim detail As Section = df.Rpt.sections(2)
        Mouse(df.DrawBoard, "Down", MouseButtons.Left, 30, detail.y + 10)
        Dim s As Shape = Assert.Single(detail.Drawings)
        Assert.Equal("Text1", s.ShapeCode)
        Assert.Equal(New Point(30, 10), s.Rec.Location)
        Mouse(df.DrawBoard, "Up", MouseButtons.Left, 30, detail.y + 10)

        ' Dragging from (40, 15) to (90, 20) moves the shape by (50, 5), from (30, 10) to (80,
        ' 15).
        Mouse(df.DrawBoard, "Down", MouseButtons.Left, 40, detail.y + 15)
        Mouse(df.DrawBoard, "Move", MouseButtons.Left, 90, detail.y + 20)
        Mouse(df.DrawBoard, "Up", MouseButtons.Left, 90, detail.y + 20)
        Assert.Equal(New Point(80, 15), s.Rec.Location)

        ' A double-click opens a TextEdit on the board. The press far outside the shape commits
        ' its text and removes the editor.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(df.DrawBoard, {EventArgs.Empty})
        CType(df.DrawBoard.Controls(0), TextEdit).rt.Text = "Name"
        Mouse(df.DrawBoard, "Down", MouseButtons.Left, 500, detail.y + 40)
        Assert.Equal("Name", s.Txt)
        Assert.Empty(df.DrawBoard.Controls)
        ' Each Undo reverses one step, newest first: the text edit, then the move, then the
        ' placement.
        df.Undo()
        Assert.Equal("Text", df.Rpt.sections(2).Drawings(0).Txt)
        df.Undo()
        Assert.Equal(New Point(30, 10), df.Rpt.sections(2).Drawings(0).Rec.Location)
        df.Undo()
        Assert.Empty(df.Rpt.sections(2).Drawings)
    End Sub
End Class
