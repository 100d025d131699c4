Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' The report designer window. Rpt is drawn on DrawBoard section under section (each under a label
''' strip naming it); a shape kind chosen on the tool strip is placed by clicking a section; shapes
''' are selected, moved and resized with the mouse, and the selection is edited in the PropertyGrid.
''' Every change goes through Store, which keeps a clone of Rpt for Undo.
''' When SaveToDB is set, saving is left to the host's handlers on button13 and saveAsToolStripMenuItem.
''' </summary>
Public Class Designer
    ''' <summary>
    ''' The report being edited. Undo swaps in a clone and New_Click swaps in a fresh Report, so
    ''' code must read Rpt each time rather than keep an earlier reference.
    ''' </summary>
    Public Rpt As Report
    ''' <summary>
    ''' When True, Save and Save As only commit an open text edit and return, and CanDiscard never
    ''' asks before discarding.
    ''' </summary>
    Public SaveToDB As Boolean = False
    ''' <summary>
    ''' Set by Store and by a text edit that changed its shape. Cleared by NewSections, OpenFile and
    ''' a successful SaveFile; Undo leaves it as it is.
    ''' </summary>
    Public savePending As Boolean = False
    ''' <summary>
    ''' An empty name makes Save fall through to the Save As dialog.
    ''' </summary>
    Public FileName As String = ""
    ''' <summary>Tables and their fields of the report's data source, from GetDatabaseStructure.</summary>
    Public DatabaseStructure As New Dictionary(Of String, List(Of String))

    ''' <summary>
    ''' Clones of Rpt taken before each change, newest on top. Undo pops one and makes it the live
    ''' report.
    ''' </summary>
    Private undoStack As New Stack(Of Report)
    ''' <summary>
    ''' -1 is the pointer. 0 to 7 index ShapeNames and are passed to NewShape as the kind of shape
    ''' to place on the next click.
    ''' </summary>
    Private tool As Integer = -1
    ''' <summary>
    ''' When a shape is selected, SelectObject sets this to the shape's section, so it is Nothing
    ''' only when the report itself is selected.
    ''' </summary>
    Private selSection As Section
    Private selShape As Shape
    Private dragMode As Integer = 0 '1 move, 2 resize by grip
    ''' <summary>
    ''' Corner id from Grips: 0 top-left, 1 top-right, 2 bottom-right, 3 bottom-left of the shape's
    ''' Rec.
    ''' </summary>
    Private dragGrip As Integer
    ''' <summary>
    ''' Every mouse move is computed from this point and dragRec, not from the previous move, so the
    ''' offsets never accumulate.
    ''' </summary>
    Private dragStart As Point
    Private dragRec As Rectangle
    ''' <summary>
    ''' Ensures a drag takes one undo snapshot, and takes it only once the mouse has really moved.
    ''' </summary>
    Private dragStored As Boolean
    ''' <summary>
    ''' The open in-place editor, or Nothing. CommitText closes it and writes its text to teShape.
    ''' </summary>
    Private te As TextEdit
    Private teShape As Shape
    ''' <summary>
    ''' Grips are GripSize squares centred on the corners, so they reach GripSize \ 2 = 3 pixels
    ''' outside the shape.
    ''' </summary>
    Private Const GripSize As Integer = 6
    Private Const FileFilter As String = "Report files (*.xml)|*.xml|All files (*.*)|*.*"
    ''' <summary>
    ''' The index is both the tool button's Tag and the kind passed to NewShape. Index 4, Text, is
    ''' the kind DoubleClick checks, and index 0, Line, is the kind a resize leaves un-normalized.
    ''' </summary>
    Private ReadOnly ShapeNames() As String = {"Line", "Rectangle", "Triangle", "Ellipse", "Text", "Image", "Field", "Bound Image"}
    ''' <summary>
    ''' This order must match the Select Case in BorderClick and the flags array in SelectObject,
    ''' because both address the menu items by position.
    ''' </summary>
    Private ReadOnly BorderNames() As String = {"Left", "Top", "Right", "Bottom", "Diagonal Down", "Diagonal Up"}

    Public Sub New()
        InitializeComponent()
        ' Done before anything else in the constructor.
        _DF = Me
        ' Must run before SelectObject, which reads the first six items of bordersDropDown that
        ' this call creates.
        AddShapeTools()
        Rpt = New Report
        NewSections()
        SelectObject(Rpt)
    End Sub

    ''' <summary>
    ''' Inserts the Pointer button (Tag -1), then one button per shape kind (Tag 0 to 7), then a
    ''' separator, all ahead of the tool strip's own items. Border items are added in BorderNames
    ''' order so that item i is border flag i.
    ''' </summary>
    Private Sub AddShapeTools()
        Dim ptr As New ToolStripButton("Pointer") With {.Tag = -1, .Checked = True}
        AddHandler ptr.Click, AddressOf ToolClick
        toolStrip1.Items.Insert(0, ptr)
        For i As Integer = 0 To ShapeNames.Length - 1
            Dim b As New ToolStripButton(ShapeNames(i)) With {.Tag = i}
            AddHandler b.Click, AddressOf ToolClick
            toolStrip1.Items.Insert(i + 1, b)
        Next
        toolStrip1.Items.Insert(ShapeNames.Length + 1, New ToolStripSeparator)
        For i As Integer = 0 To BorderNames.Length - 1
            Dim m As New ToolStripMenuItem(BorderNames(i)) With {.Tag = i, .CheckOnClick = True}
            AddHandler m.Click, AddressOf BorderClick
            bordersDropDown.DropDownItems.Add(m)
        Next
    End Sub

    ''' <summary>Report header, page header, detail, page footer and report footer.</summary>
    Private Sub NewSections()
        Dim names() As String = {"Report Header", "Page Header", "Detail", "Page Footer", "Report Footer"}
        ' The kind passed to NewSection for each section. Header and footer pairs share a number
        ' (1 report, 2 page), detail is 3, and AddGroup_Click uses 4 for group sections.
        Dim ids() As Integer = {1, 2, 3, 2, 1}
        ' Exactly five sections with detail in the middle. AddGroup_Click relies on this layout.
        For i As Integer = 0 To 4
            Dim s As Section = NewSection(ids(i))
            s.Describe = names(i)
            Rpt.sections.Add(s)
        Next
        ' A freshly built layout is not an undoable change and has nothing to save.
        undoStack.Clear()
        savePending = False
        ShowReportTree()
    End Sub

#Region "Called by the library"
    ''' <summary>Commits an open text edit, then keeps a copy of the report for Undo.</summary>
    Public Sub Store()
        ' An open text edit is committed first, so it gets its own undo step before the snapshot.
        ' Callers must call Store before they change Rpt, because the clone is the state Undo
        ' returns to.
        CommitText()
        undoStack.Push(Rpt.Clone)
        savePending = True
    End Sub

    ''' <summary>Ends an open in-place text edit, writing its text to the shape (an undo step when it changed).</summary>
    Private Sub CommitText()
        If te Is Nothing Then Return
        ' The text is read before the editor is disposed.
        Dim t As String = te.rt.Text
        DrawBoard.Controls.Remove(te)
        te.Dispose()
        te = Nothing
        ' A snapshot is taken only when the text really changed, and it is pushed before the
        ' assignment, so Undo brings back the old text.
        If teShape.Txt <> t Then
            undoStack.Push(Rpt.Clone)
            teShape.Txt = t
            savePending = True
        End If
        DrawBoard.Invalidate()
    End Sub

    Public Sub Undo()
        ' When an open edit changed its text, CommitText pushes a clone holding the old text and
        ' the Pop below takes that clone straight back. Undo during an edit therefore reverts just
        ' that edit.
        CommitText()
        If undoStack.Count = 0 Then Return
        Rpt = undoStack.Pop
        ' The old selection belongs to the discarded report object, so the report itself is
        ' selected instead.
        SelectObject(Rpt)
        ShowReportTree()
    End Sub

    ''' <summary>Sets the layout of the sections on the board and redraws board and ruler.</summary>
    Public Sub RePositionRulers()
        ' Sections are stacked with each one's label strip above it. For example, with label
        ' height 16 and section heights 50 and 100, the first gets y 16 and ends at 66, the second
        ' gets y 82 and ends at 182, and the board is 183 pixels high.
        Dim y As Integer = 0
        For Each s As Section In Rpt.sections
            s.y = y + s.LabelHeight
            y = s.y + CInt(s.h)
        Next
        ' The extra pixel keeps the right and bottom edge lines inside the board.
        DrawBoard.Size = New Size(Rpt.w + 1, y + 1)
        hRuler.Width = Rpt.w + 1
        DrawBoard.Invalidate()
        hRuler.Invalidate()
        ' Values shown in the grid may have changed with the layout.
        propertyGrid1.Refresh()
    End Sub

    ''' <summary>Shows the report, its sections and their shapes, and the data source fields, in the tree.</summary>
    Public Sub ShowReportTree()
        ' Units are applied before the tree is rebuilt and before RePositionRulers repaints the
        ' ruler.
        SetUnits(Rpt.Units)
        reportTree.BeginUpdate()
        reportTree.Nodes.Clear()
        ' Falls back to "Report" only when Nm is Nothing; an empty name gives an empty node.
        Dim root As TreeNode = reportTree.Nodes.Add(If(Rpt.Nm, "Report"))
        ' Node Tags hold the report, section and shape objects so that AfterSelect can pass them
        ' straight to SelectObject. Data nodes get no Tag and are ignored there.
        root.Tag = Rpt
        For Each s As Section In Rpt.sections
            Dim sn As TreeNode = root.Nodes.Add(s.Describe)
            sn.Tag = s
            For Each d As Shape In s.Drawings
                sn.Nodes.Add(d.ShapeCode).Tag = d
            Next
        Next
        root.Expand()
        ' The Data branch appears only after GetDatabaseStructure has found something.
        If DatabaseStructure.Count > 0 Then
            Dim dn As TreeNode = reportTree.Nodes.Add("Data")
            For Each t As String In DatabaseStructure.Keys
                Dim tn As TreeNode = dn.Nodes.Add(t)
                For Each f As String In DatabaseStructure(t)
                    tn.Nodes.Add(f)
                Next
            Next
        End If
        reportTree.EndUpdate()
        ' Every caller of ShowReportTree also gets the board laid out again.
        RePositionRulers()
    End Sub

    ''' <summary>Reads the tables and fields of the report's data source (and the fields of its SQL).</summary>
    Public Sub GetDatabaseStructure()
        ' Cleared first, so a failed read leaves the map empty and hides the Data branch.
        DatabaseStructure.Clear()
        Try
            If Rpt.Provider = Report.DataProvider.MySQL AndAlso Rpt.ConnectionStr <> "" Then
                Using cn As New MySqlConnection(Rpt.ConnectionStr)
                    cn.Open()
                    ' Restricts the Columns schema to the connection's current database. Each row
                    ' is one column, grouped here by its TABLE_NAME.
                    Dim cols As DataTable = cn.GetSchema("Columns", New String() {Nothing, cn.Database})
                    For Each r As DataRow In cols.Rows
                        Dim t As String = r("TABLE_NAME").ToString
                        If Not DatabaseStructure.ContainsKey(t) Then DatabaseStructure(t) = New List(Of String)
                        DatabaseStructure(t).Add(r("COLUMN_NAME").ToString)
                    Next
                    If Rpt.ReportSQL <> "" Then
                        Dim DT As New DataTable
                        Using da As New MySqlDataAdapter(Rpt.ReportSQL, cn)
                            ' FillSchema reads only the result's column layout and fetches no
                            ' rows.
                            da.FillSchema(DT, SchemaType.Source)
                        End Using
                        ' The query's columns go under the key "SQL", replacing any table of that
                        ' name read above.
                        DatabaseStructure("SQL") = (From c As DataColumn In DT.Columns Select c.ColumnName).ToList
                    End If
                End Using
            ElseIf Rpt.Provider = Report.DataProvider.Access AndAlso Rpt.ConnectionStr <> "" Then
                ' This provider yields table names only, each with an empty field list.
                For Each r As DataRow In New MSConn(Rpt.ConnectionStr).GetSchema().Rows
                    DatabaseStructure(r("TABLE_NAME").ToString) = New List(Of String)
                Next
            End If
        Catch ex As Exception
            ' The error is shown, and the tree is still rebuilt from whatever was read.
            MessageBox.Show(ex.Message, "Error Getting Database Structure")
        End Try
        ShowReportTree()
    End Sub

    ''' <summary>
    ''' Joins the shape with ShapeCode code to the shape its PartnerCode names: each one's Partner
    ''' becomes the other's (section, drawing) index.
    ''' </summary>
    Public Sub SearchPartner(ByVal code As String)
        ' Points here hold (section index, drawing index). FindCode returns (-1, -1) when nothing
        ' matches.
        Dim own As Point = FindCode(code)
        If own.X < 0 Then Return
        Dim s As Shape = Rpt.sections(own.X).Drawings(own.Y)
        Dim other As Point = FindCode(s.PartnerCode)
        If other.X < 0 Then
            ' With no matching partner, Partner is reset to Point.Empty, which is (0, 0).
            s.Partner = Point.Empty
        Else
            s.Partner = other
            ' The link is written both ways. The other shape's PartnerCode is not changed.
            Rpt.sections(other.X).Drawings(other.Y).Partner = own
        End If
    End Sub

    ''' <summary>
    ''' Searches sections in order and drawings in order and returns the first shape whose ShapeCode
    ''' matches. Nothing or an empty code returns (-1, -1) without searching.
    ''' </summary>
    Private Function FindCode(ByVal code As String) As Point
        If code Is Nothing OrElse code = "" Then Return New Point(-1, -1)
        For i As Integer = 0 To Rpt.sections.Count - 1
            For j As Integer = 0 To Rpt.sections(i).Drawings.Count - 1
                If Rpt.sections(i).Drawings(j).ShapeCode = code Then Return New Point(i, j)
            Next
        Next
        Return New Point(-1, -1)
    End Function
#End Region

#Region "Selection"
    ''' <summary>
    ''' Takes a Report, Section or Shape. For a Report both selection fields end up Nothing.
    ''' </summary>
    Private Sub SelectObject(ByVal o As Object)
        selShape = TryCast(o, Shape)
        selSection = TryCast(o, Section)
        If selShape IsNot Nothing Then selSection = SectionOf(selShape)
        propertyGrid1.SelectedObject = o
        ' The alternate back colour applies only to a section selected on its own.
        altBackColorToolStripMenuItem.Enabled = selShape Is Nothing And selSection IsNot Nothing
        ' With the report selected, the menu shows the flags of a new Border.
        Dim b As Border = If(selShape IsNot Nothing, selShape.ShBorder, If(selSection IsNot Nothing, selSection.Borders, New Border))
        Dim flags() As Boolean = {b.Left, b.Top, b.Right, b.Bottom, b.DiagonalDown, b.DiagonalUp}
        For i As Integer = 0 To flags.Length - 1
            CType(bordersDropDown.DropDownItems(i), ToolStripMenuItem).Checked = flags(i)
        Next
        DrawBoard.Invalidate()
    End Sub

    ''' <summary>
    ''' Returns Nothing when the shape is in no section of the current Rpt.
    ''' </summary>
    Private Function SectionOf(ByVal s As Shape) As Section
        For Each sec As Section In Rpt.sections
            If sec.Drawings.Contains(s) Then Return sec
        Next
        Return Nothing
    End Function

    ''' <summary>The section whose label strip or area holds board point y.</summary>
    Private Function SectionAt(ByVal y As Integer) As Section
        For Each s As Section In Rpt.sections
            ' Each section owns the range from the top of its label strip to just above its
            ' bottom. With y 82, label height 16 and height 100, that is 66 to 181.
            If y >= s.y - s.LabelHeight And y < s.y + s.h Then Return s
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Shapes may have a negative width or height. For example, (50, 20, -30, 10) becomes (20, 20,
    ''' 30, 10).
    ''' </summary>
    Private Shared Function Normal(ByVal R As Rectangle) As Rectangle
        Return Rectangle.FromLTRB(Math.Min(R.Left, R.Right), Math.Min(R.Top, R.Bottom), Math.Max(R.Left, R.Right), Math.Max(R.Top, R.Bottom))
    End Function

    ''' <summary>The shape's rectangle on the board.</summary>
    Private Function BoardRec(ByVal s As Shape) As Rectangle
        ' Precondition: the shape must be in a section of Rpt. The result is not normalized.
        Dim r As Rectangle = s.Rec
        r.Offset(0, SectionOf(s).y)
        Return r
    End Function

    ''' <summary>Resize grips at the four corners of the selected shape (0 top-left, 1 top-right, 2 bottom-right, 3 bottom-left).</summary>
    Private Function Grips() As List(Of CornerRec)
        Dim l As New List(Of CornerRec)
        If selShape Is Nothing Then Return l
        Dim r As Rectangle = BoardRec(selShape)
        ' Corners come from Rec's own Left, Top, Right and Bottom. After a shape is flipped, grip
        ' 0 therefore sits on its visual right or bottom.
        Dim pts() As Point = {r.Location, New Point(r.Right, r.Top), New Point(r.Right, r.Bottom), New Point(r.Left, r.Bottom)}
        For i As Integer = 0 To 3
            ' A corner at (100, 40) gives the grip (97, 37, 6, 6).
            l.Add(New CornerRec(i, New Rectangle(pts(i).X - GripSize \ 2, pts(i).Y - GripSize \ 2, GripSize, GripSize)))
        Next
        Return l
    End Function
#End Region

#Region "Board"
    Private Sub DrawBoard_Paint(sender As Object, e As PaintEventArgs) Handles DrawBoard.Paint
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        For i As Integer = 0 To Rpt.sections.Count - 1
            Dim s As Section = Rpt.sections(i)
            Dim lbl As New Rectangle(0, s.y - s.LabelHeight, Rpt.w, s.LabelHeight)
            ' The selected section's label strip is drawn in a different colour.
            g.FillRectangle(If(s Is selSection, Brushes.LightSteelBlue, Brushes.Gainsboro), lbl)
            g.DrawString(s.Describe & If(s.IsVisible, "", " (hidden)"), Font, Brushes.Black, lbl.X + 2, lbl.Y + 1)
            ' A section of zero height shows only its label. Others are drawn by PrintSection at
            ' the section's board offset, using a brush built from BC_color over the section's
            ' area.
            If s.h > 0 Then PrintSection(g, i, 0, s.y, Rpt, GetBrush(s.BC_color, New Rectangle(0, s.y, Rpt.w, CInt(s.h))), Nothing, 0, 1, 1, False, 0, False)
        Next
        ' Checks that the shape is still in a section, because BoardRec needs that.
        If selShape IsNot Nothing AndAlso SectionOf(selShape) IsNot Nothing Then
            Using pn As New Pen(Color.Blue) With {.DashStyle = Drawing2D.DashStyle.Dot}
                g.DrawRectangle(pn, Normal(BoardRec(selShape)))
            End Using
            For Each c As CornerRec In Grips()
                g.FillRectangle(Brushes.White, c.Rec)
                g.DrawRectangle(Pens.Blue, c.Rec)
            Next
        End If
    End Sub

    Private Sub DrawBoard_MouseDown(sender As Object, e As MouseEventArgs) Handles DrawBoard.MouseDown
        ' Focus lets Designer_KeyDown, which checks DrawBoard.Focused, handle the Delete key.
        DrawBoard.Focus()
        ' Any open text edit is committed before the click acts.
        CommitText()
        If e.Button <> MouseButtons.Left Then Return
        Dim sec As Section = SectionAt(e.Y)
        If tool >= 0 Then
            If sec Is Nothing Then Return
            ' The snapshot is taken before the shape is added, so Undo removes it.
            Store()
            ' Placed relative to the section's top and clamped to 0. A click in the label strip at
            ' y 75 above a section at y 82 places the shape at 0.
            Dim shp As Shape = NewShape(tool, New Point(e.X, Math.Max(0, e.Y - sec.y)))
            shp.ShapeCode = Rpt.NewShapeName(shp.ShapeName)
            sec.Drawings.Add(shp)
            ' The section grows to fit the new shape and never shrinks here.
            If Normal(shp.Rec).Bottom > sec.h Then sec.h = Normal(shp.Rec).Bottom
            ' The tool returns to the pointer after each placement.
            SetTool(-1)
            ShowReportTree()
            SelectObject(shp)
            Return
        End If
        If selShape IsNot Nothing AndAlso SectionOf(selShape) IsNot Nothing Then
            ' Grips are tested before shapes, so a grip lying over another shape starts a resize.
            For Each c As CornerRec In Grips()
                If c.Rec.Contains(e.Location) Then
                    StartDrag(2, e.Location) : dragGrip = c.ID
                    Return
                End If
            Next
        End If
        If sec IsNot Nothing Then
            ' Searched from the last drawing back, so the shape painted on top wins the hit.
            For i As Integer = sec.Drawings.Count - 1 To 0 Step -1
                Dim r As Rectangle = Normal(sec.Drawings(i).Rec)
                r.Offset(0, sec.y)
                ' Growing the hit area by 3 pixels lets thin shapes, such as lines of zero height,
                ' be clicked.
                r.Inflate(3, 3)
                If r.Contains(e.Location) Then
                    SelectObject(sec.Drawings(i))
                    StartDrag(1, e.Location)
                    Return
                End If
            Next
            ' A click on an empty part of a section selects the section; a click outside every
            ' section selects the report.
            SelectObject(sec)
        Else
            SelectObject(Rpt)
        End If
    End Sub

    ''' <summary>
    ''' No snapshot yet; MouseMove takes one only once the shape actually moves.
    ''' </summary>
    Private Sub StartDrag(ByVal mode As Integer, ByVal pt As Point)
        dragMode = mode
        dragStart = pt
        dragRec = selShape.Rec
        dragStored = False
    End Sub

    Private Sub DrawBoard_MouseMove(sender As Object, e As MouseEventArgs) Handles DrawBoard.MouseMove
        If dragMode = 0 Or e.Button <> MouseButtons.Left Then Return
        Dim dx As Integer = e.X - dragStart.X
        Dim dy As Integer = e.Y - dragStart.Y
        If Not dragStored Then
            ' Until the first real move, movements under 2 pixels (for example dx 1, dy 0) are
            ' ignored, so a plain click creates no undo step.
            If Math.Abs(dx) + Math.Abs(dy) < 2 Then Return
            Store()
            dragStored = True
        End If
        Dim r As Rectangle = dragRec
        If dragMode = 1 Then
            r.Offset(dx, dy)
            ' The move is clamped on the normalized rectangle so the shape cannot leave the
            ' section to the left or top. A normalized left of -5 shifts X by +5.
            Dim n As Rectangle = Normal(r)
            If n.Left < 0 Then r.X -= n.Left
            If n.Top < 0 Then r.Y -= n.Top
        Else
            Dim l As Integer = r.Left, t As Integer = r.Top, rt As Integer = r.Right, b As Integer = r.Bottom
            ' Grips 0 and 3 move the left edge and 1 and 2 the right; grips 0 and 1 move the top
            ' and 2 and 3 the bottom.
            If dragGrip = 0 Or dragGrip = 3 Then l += dx Else rt += dx
            If dragGrip = 0 Or dragGrip = 1 Then t += dy Else b += dy
            r = New Rectangle(l, t, rt - l, b - t)
            ' Kind 0, Line, keeps a negative extent so its direction survives dragging past the
            ' opposite corner. Every other kind is normalized.
            If selShape.ShapeType <> 0 Then r = Normal(r)
        End If
        selShape.Rec = r
        Dim sec As Section = SectionOf(selShape)
        ' In this single-line If, RePositionRulers belongs to the Then branch, so the layout is
        ' redone only when the section grows.
        If Normal(r).Bottom > sec.h Then sec.h = Normal(r).Bottom : RePositionRulers()
        DrawBoard.Invalidate()
    End Sub

    Private Sub DrawBoard_MouseUp(sender As Object, e As MouseEventArgs) Handles DrawBoard.MouseUp
        ' The grid is refreshed once when a drag ends rather than on every move.
        If dragMode <> 0 Then propertyGrid1.Refresh()
        dragMode = 0
    End Sub

    ''' <summary>Double-clicking a text box edits its text in place; Store (any next action) commits it.</summary>
    Private Sub DrawBoard_DoubleClick(sender As Object, e As EventArgs) Handles DrawBoard.DoubleClick
        If selShape Is Nothing OrElse selShape.ShapeType <> 4 Then Return
        ' The first click of the double click started a drag, which is stopped here.
        dragMode = 0
        te = New TextEdit
        teShape = selShape
        ' The editor covers the shape's normalized rectangle on the board.
        te.Bounds = Normal(BoardRec(selShape))
        te.rt.Text = selShape.Txt
        te.RTFont = selShape.TxtFont
        DrawBoard.Controls.Add(te)
        te.rt.Focus()
    End Sub

    Private Sub HRuler_Paint(sender As Object, e As PaintEventArgs) Handles hRuler.Paint
        ' In pixels the major ticks are 100 apart and labelled in pixels. In other units they are
        ' m_unit apart and labelled 0, 1, 2.
        Dim stp As Single = If(Rpt.Units = Report.UoM.Pixels, 100, m_unit)
        Dim n As Integer = 0
        Dim x As Single = 0
        While x <= hRuler.Width
            e.Graphics.DrawLine(Pens.Black, x, 10, x, 18)
            e.Graphics.DrawString(If(Rpt.Units = Report.UoM.Pixels, n * 100, n).ToString, Font, Brushes.Black, x + 1, 0)
            For k As Integer = 1 To 9
                ' Nine minor ticks split each step into tenths; with a step of 100 they fall at
                ' 10, 20 and so on up to 90.
                e.Graphics.DrawLine(Pens.Gray, x + k * stp / 10, 14, x + k * stp / 10, 18)
            Next
            n += 1
            ' Computed as n * stp rather than added up, so rounding does not build up along the
            ' ruler.
            x = n * stp
        End While
    End Sub

    Private Sub Designer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Acts only while the board has focus, so Delete still works normally in the grid and
        ' other text boxes.
        If e.KeyCode = Keys.Delete AndAlso DrawBoard.Focused Then
            DeleteShape()
            e.Handled = True
        End If
    End Sub

    Private Sub DeleteShape()
        If selShape Is Nothing Then Return
        ' The snapshot is taken before the removal, so Undo restores the shape.
        Store()
        SectionOf(selShape).Drawings.Remove(selShape)
        ' selSection still holds the deleted shape's section, so that section becomes the
        ' selection.
        SelectObject(selSection)
        ShowReportTree()
    End Sub
#End Region

#Region "Tools and menus"
    Private Sub SetTool(ByVal id As Integer)
        tool = id
        For Each it As ToolStripItem In toolStrip1.Items
            ' Items without an Integer Tag, such as the host's own buttons, are skipped. Only the
            ' button whose Tag equals id is checked.
            If TypeOf it Is ToolStripButton AndAlso TypeOf it.Tag Is Integer Then CType(it, ToolStripButton).Checked = (CInt(it.Tag) = id)
        Next
    End Sub

    Private Sub ToolClick(sender As Object, e As EventArgs)
        SetTool(CInt(CType(sender, ToolStripItem).Tag))
    End Sub

    Private Sub BorderClick(sender As Object, e As EventArgs)
        If selShape Is Nothing And selSection Is Nothing Then Return
        Store()
        Dim b As Border = If(selShape IsNot Nothing, selShape.ShBorder, selSection.Borders)
        ' CheckOnClick has already toggled Checked before Click is raised, so this is the new flag
        ' value.
        Dim v As Boolean = CType(sender, ToolStripMenuItem).Checked
        Select Case CInt(CType(sender, ToolStripItem).Tag)
            Case 0 : b.Left = v
            Case 1 : b.Top = v
            Case 2 : b.Right = v
            Case 3 : b.Bottom = v
            Case 4 : b.DiagonalDown = v
            Case 5 : b.DiagonalUp = v
        End Select
        ' Written back so the change takes effect even if Border is a value type.
        If selShape IsNot Nothing Then selShape.ShBorder = b Else selSection.Borders = b
        DrawBoard.Invalidate()
    End Sub

    Private Sub BackColorClick(sender As Object, e As EventArgs) Handles backColorToolStripMenuItem.Click, altBackColorToolStripMenuItem.Click
        If selShape Is Nothing And selSection Is Nothing Then Return
        ' The alternate colour applies only to a section, and menu enabling in SelectObject
        ' already limits it to that case.
        Dim alt As Boolean = sender Is altBackColorToolStripMenuItem
        Dim f As OneColorFill
        If selShape IsNot Nothing Then
            f = selShape.Background_color
        ElseIf alt Then
            f = selSection.ABC_color
        Else
            f = selSection.BC_color
        End If
        ' FillForm edits a copy. Store is called only after OK, so a cancelled dialog leaves no
        ' change and no undo step.
        Using ff As New FillForm(f)
            If ff.ShowDialog(Me) <> DialogResult.OK Then Return
            Store()
            If selShape IsNot Nothing Then
                selShape.Background_color = ff.Fill
            ElseIf alt Then
                selSection.ABC_color = ff.Fill
            Else
                selSection.BC_color = ff.Fill
            End If
        End Using
        DrawBoard.Invalidate()
    End Sub

    Private Sub ReportTree_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles reportTree.AfterSelect
        ' Action is Unknown when the selection is set in code, for example while the tree is
        ' rebuilt, and those events are skipped. Nodes without a Tag (Data) are skipped too.
        If e.Node.Tag IsNot Nothing AndAlso e.Action <> TreeViewAction.Unknown Then SelectObject(e.Node.Tag)
    End Sub

    Private Sub PropertyGrid1_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles propertyGrid1.PropertyValueChanged
        ' A grid edit can change sizes or units, so the board is laid out again after every
        ' change.
        RePositionRulers()
    End Sub

    Private Sub Undo_Click(sender As Object, e As EventArgs) Handles button14.Click, undoToolStripMenuItem.Click
        Undo()
    End Sub

    Private Sub Delete_Click(sender As Object, e As EventArgs) Handles deleteToolStripMenuItem.Click
        DeleteShape()
    End Sub

    ''' <summary>Adds a group header before the detail section and its footer after it.</summary>
    Private Sub AddGroup_Click(sender As Object, e As EventArgs) Handles addGroupToolStripMenuItem.Click
        Store()
        ' Detail sits at the middle index. With 5 sections mid is 2 and the first group is Group1.
        ' With 7 sections mid is 3, the new header goes in at 3, detail moves to 4 and the footer
        ' goes in at 5, so each new group nests just around detail.
        Dim mid As Integer = (Rpt.sections.Count - 1) \ 2
        Dim n As Integer = mid - 1
        Dim hd As Section = NewSection(4), ft As Section = NewSection(4)
        hd.Describe = "Group" & n & " Header"
        ft.Describe = "Group" & n & " Footer"
        Rpt.sections.Insert(mid, hd)
        Rpt.sections.Insert(mid + 2, ft)
        ShowReportTree()
        SelectObject(hd)
    End Sub

    Private Sub ColumnOrder_Click(sender As Object, e As EventArgs) Handles columnOrderToolStripMenuItem.Click
        For Each s As Section In Rpt.sections
            For Each d As Shape In s.Drawings
                ' Partner links of table shapes are refreshed before the dialog opens.
                If d.inTable Then SearchPartner(d.ShapeCode)
            Next
        Next
        Using co As New ColumnOrder
            co.ShowDialog(Me)
        End Using
        DrawBoard.Invalidate()
    End Sub

    ''' <summary>True when there is nothing unsaved, or the user agrees to lose it.</summary>
    Private Function CanDiscard() As Boolean
        ' Returns True without asking when nothing is pending or when the host saves to a
        ' database.
        If Not savePending Or SaveToDB Then Return True
        Using cf As New ConfirmForm
            cf.Msg.Text = "Discard the unsaved changes to this report?"
            cf.ShowDialog(Me)
            Return cf.OK
        End Using
    End Function

    Private Sub New_Click(sender As Object, e As EventArgs) Handles button11.Click, newToolStripMenuItem.Click
        If Not CanDiscard() Then Return
        ' Rpt is replaced before NewSections, which adds to Rpt.sections.
        Rpt = New Report
        FileName = ""
        SelectObject(Rpt)
        NewSections()
    End Sub

    Private Sub Open_Click(sender As Object, e As EventArgs) Handles button12.Click, openToolStripMenuItem.Click
        If Not CanDiscard() Then Return
        Using d As New OpenFileDialog
            d.Filter = FileFilter
            If d.ShowDialog(Me) = DialogResult.OK Then OpenFile(d.FileName)
        End Using
    End Sub

    Public Sub OpenFile(ByVal file As String)
        ' Loads into the existing Report object.
        Rpt.Open(file)
        FileName = file
        ' Snapshots of the previous report must not be undone into the loaded one.
        undoStack.Clear()
        savePending = False
        SelectObject(Rpt)
    End Sub

    Private Sub Save_Click(sender As Object, e As EventArgs) Handles button13.Click, saveToolStripMenuItem.Click
        CommitText()
        ' With SaveToDB set, the host's own handlers on the same events do the saving.
        If SaveToDB Then Return
        If FileName = "" Then
            SaveAs_Click(sender, e)
        Else
            SaveFile(FileName)
        End If
    End Sub

    Private Sub SaveAs_Click(sender As Object, e As EventArgs) Handles saveAsToolStripMenuItem.Click
        CommitText()
        If SaveToDB Then Return
        Using d As New SaveFileDialog
            d.Filter = FileFilter
            d.DefaultExt = "xml"
            If d.ShowDialog(Me) = DialogResult.OK Then SaveFile(d.FileName)
        End Using
    End Sub

    Public Sub SaveFile(ByVal file As String)
        CommitText()
        Try
            System.IO.File.WriteAllText(file, Rpt.Save())
            ' The name and the saved state change only after the write succeeds; on error the
            ' changes stay pending.
            FileName = file
            savePending = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Report")
        End Try
    End Sub

    ''' <summary>Paper, orientation and margins; the report area is the paper less the margins.</summary>
    Private Sub PageSetup_Click(sender As Object, e As EventArgs) Handles pageSetupToolStripMenuItem.Click
        Try
            Dim ps As New Printing.PageSettings
            ps.PaperSize = New Printing.PaperSize(Rpt._PaperName, Rpt._PaperSize.Width, Rpt._PaperSize.Height)
            ps.Landscape = Rpt.Orn
            ps.Margins = Rpt.Margin
            Using d As New PageSetupDialog
                d.PageSettings = ps
                d.EnableMetric = False
                ' Cancelling returns from the Sub, so the report is unchanged, no undo step is
                ' taken and RePositionRulers is skipped.
                If d.ShowDialog(Me) <> DialogResult.OK Then Return
            End Using
            Store()
            Rpt.Orn = ps.Landscape
            Rpt.Margin = ps.Margins
            Rpt._PaperName = ps.PaperSize.PaperName
            Rpt._PaperSize = New Size(ps.PaperSize.Width, ps.PaperSize.Height)
            ' Landscape swaps paper width and height. Letter at 850 × 1100 hundredths of an inch,
            ' in landscape with margins of 100, gives pw 1100, ph 850, h 650 and Width (1100 -
            ' 200) / m_unit.
            Dim pw As Integer = If(Rpt.Orn, ps.PaperSize.Height, ps.PaperSize.Width)
            Dim ph As Integer = If(Rpt.Orn, ps.PaperSize.Width, ps.PaperSize.Height)
            Rpt.h = ph - Rpt.Margin.Top - Rpt.Margin.Bottom
            Rpt.Width = (pw - Rpt.Margin.Left - Rpt.Margin.Right) / m_unit
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Page Setup")
        End Try
        RePositionRulers()
    End Sub

    Private Sub Preview_Click(sender As Object, e As EventArgs) Handles button15.Click, printPreviewToolStripMenuItem.Click
        CommitText()
        Rpt.PrintPreview(Me)
    End Sub

    Private Sub Print_Click(sender As Object, e As EventArgs) Handles printToolStripMenuItem.Click
        CommitText()
        Rpt.Print()
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles exitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub Designer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CommitText()
        ' Cancelling keeps the window open.
        If Not CanDiscard() Then e.Cancel = True
    End Sub
#End Region
End Class
