' Models a report as sections, or bands, that hold shapes, and exposes both to a property grid.
' Fields keep positions and sizes in internal units. The public properties divide by the global
' m_unit on read and multiply by it on write, so the grid shows user units. Most setters call
' Store, which forwards to _DF.Store, before changing a value. Shape setters then call Refresh to
' invalidate _DF.DrawBoard. Section.Height and GroupSection.SectionName call _DF.RePositionRulers
' once their change is made.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Collections.Generic
Imports System.Windows.Forms

''' <summary>
''' One band of the report. h is its height in internal units, and Drawings holds its shapes. Each
''' subclass constructor sets SectionType and a starting h of 50.
''' </summary>
Public Class Section
    Public SectionType As Integer
    Public Describe As String
    Public GrpOn As String = ""
    Public SortOn As String = ""
    Public h As Single
    Public y As Integer
    Public LabelHeight As Integer = 15
    Public Enum _SortOrder
        ASC
        DESC
    End Enum
    Public SortBy As _SortOrder = _SortOrder.ASC
    Public IsVisible As Boolean = True
    ''' <summary>
    ''' Height compares each shape's lowest edge (Rec.Bottom, or Rec.Top for a line drawn upward)
    ''' with h, so shape rectangles are measured from the top of this section.
    ''' </summary>
    Public Drawings As New List(Of Shape)
    Public BC_color As New OneColorFill(Nothing)
    Public ABC_color As New OneColorFill(Nothing)
    Public secBorder As Border
    Public Border_color As Color = Color.Black
    Public Border_Width As Single = 0
    Public Border_radius As Integer = 0
    Public Borders As Border
    Public img As Image = Nothing   'Background Image
    ''' <summary>
    ''' Fill_detail, vshade, _autoheight and _rows back DetailSection's properties, but they are
    ''' declared here, so every section type carries them.
    ''' </summary>
    Public Fill_detail As Boolean = False
    Public vshade As Boolean = False
    Public _autoheight As Boolean = False
    Public _rows As Integer = 0

    <System.ComponentModel.Category("Size")> _
      Public Property Height() As Decimal
        Get
            ' Reading divides by m_unit and rounds to four places; with m_unit 2, h = 75 reads as
            ' 37.5.
            Return Round(h / m_unit, 4)
        End Get
        Set(ByVal value As Decimal)
            Dim newheight As Single = value * m_unit
            ' lowest starts at 0, so a band with no shapes turns a negative request into 0.
            Dim lowest As Single = 0
            For i As Integer = 0 To Drawings.Count - 1
                ' A line drawn upward has a negative height, so its start point is its lowest.
                lowest = Math.Max(lowest, Math.Max(Drawings(i).Rec.Top, Drawings(i).Rec.Bottom))
            Next
            ' Store is called while the old height is still in h.
            Store()
            ' A band is never made shorter than its lowest shape. If shapes reach down to 80 and
            ' 60 internal units are requested, h becomes 80.
            If newheight < lowest Then h = lowest Else h = newheight
            _DF.RePositionRulers()
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> _
    Public Property BorderColor() As Color
        Get
            Return Border_color
        End Get
        Set(ByVal value As Color)
            Store()
            Border_color = value
        End Set
    End Property


    <System.ComponentModel.Category("Appearance")> _
      Public Property BorderWidth() As Single
        Get
            Return Round(Border_Width / m_unit, 4)
        End Get
        Set(ByVal value As Single)
            Store()
            Border_Width = value * m_unit
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(Image), Nothing)> _
    Public Property BackgroundImage() As Image
        Get
            Return img
        End Get
        Set(ByVal value As Image)
            Store()
            img = value
            ' Section has no Refresh of its own, so the board is invalidated directly.
            _DF.DrawBoard.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> _
    Public Property BorderRadius() As Decimal
        Get
            Return Round(Border_radius / m_unit, 4)
        End Get
        Set(ByVal value As Decimal)
            ' The product is rounded to a whole number when stored in the Integer field, so the
            ' getter reads back whole internal units divided by m_unit.
            Border_radius = value * m_unit
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> _
    Public Property Visible() As Boolean
        Get
            Return IsVisible
        End Get
        Set(ByVal value As Boolean)
            Store()
            IsVisible = value
        End Set
    End Property

    Public Function Clone() As Section
        ' MemberwiseClone copies every field, so reference fields such as BC_color, ABC_color and
        ' img stay shared with the source. Only Drawings is replaced, with a new list of per-shape
        ' clones, so adding or removing shapes in the copy leaves the source's list unchanged.
        Dim copy As Section = MemberwiseClone()
        Dim drawingsList As New List(Of Shape)
        For i As Integer = 0 To Drawings.Count - 1
            drawingsList.Add(Drawings(i).Clone)
        Next
        copy.Drawings = drawingsList
        Return copy
    End Function


    Public Sub Store()
        _DF.Store()
    End Sub

End Class


Public Class ReportSection
    Inherits Section
    ''' <summary>
    ''' Describe is not set here, so SectionName returns Nothing until something assigns Describe.
    ''' </summary>
    Sub New()
        SectionType = SectionTypeEnum.Report_Section
        h = 50
    End Sub
    Public ReadOnly Property SectionName() As String
        Get
            Return Describe
        End Get
    End Property


End Class
Public Class PageSection
    Inherits Section
    Sub New()
        ' A PageSection is tagged with SectionTypeEnum.Footer.
        SectionType = SectionTypeEnum.Footer
        h = 50
    End Sub
    Public ReadOnly Property SectionName() As String
        Get
            Return Describe
        End Get
    End Property

End Class

Public Class DetailSection
    Inherits Section

    Sub New()
        SectionType = SectionTypeEnum.detail_Section
        h = 50
    End Sub
    Public ReadOnly Property SectionName() As String
        Get
            Return Describe
        End Get
    End Property
    ''' <summary>
    ''' The detail-only settings below write their fields without calling Store or redrawing the
    ''' board.
    ''' </summary>
    Public Property FillEmptyRows() As Boolean
        Get
            Return Fill_detail
        End Get
        Set(ByVal value As Boolean)
            Fill_detail = value
        End Set
    End Property

    Public Property VerticalShading() As Boolean
        Get
            Return vshade
        End Get
        Set(ByVal value As Boolean)
            vshade = value
        End Set
    End Property

    Public Property AutoHeight() As Boolean
        Get
            Return _autoheight
        End Get
        Set(ByVal value As Boolean)
            _autoheight = value
        End Set
    End Property

    Public Property Rows() As Integer
        Get
            Return _rows
        End Get
        Set(ByVal value As Integer)
            ' Negative counts are clamped, so Rows = -3 stores 0.
            If value < 0 Then
                _rows = 0
            Else
                _rows = value
            End If
        End Set
    End Property

End Class
Public Class GroupSection
    Inherits Section
    Sub New()
        SectionType = SectionTypeEnum.Group_Section
        h = 50
        SortBy = _SortOrder.ASC
    End Sub
    Public Property SectionName() As String
        Get
            Return Describe
        End Get
        Set(ByVal value As String)
            ' A blank name keeps the current names (Describe already ends in Header or Footer).
            If Trim(value) = "" Then Return
            ' The section list is laid out symmetrically: the header at index i is paired with
            ' its footer at index Count-1-i. With 7 sections lastIdx is 6, so index 1
            ' pairs with index 5.
            Dim lastIdx As Integer = _DF.Rpt.sections.Count - 1
            ' The section is found by reference, not by name. If it is not in the list, nothing is
            ' renamed, but the rulers are still repositioned.
            For i As Integer = 0 To lastIdx
                If _DF.Rpt.sections(i) Is Me Then
                    ' The division is floating-point. With lastIdx 6, index 2 gives 2 < 3 and
                    ' counts as a header, while the middle index 3 and anything above count as
                    ' footers.
                    If i < lastIdx / 2 Then
                        ' Renaming the band at index 1 to "Region" gives "Region Header" there and
                        ' "Region Footer" at index 5.
                        _DF.Rpt.sections(i).Describe = value + " Header"
                        _DF.Rpt.sections(lastIdx - i).Describe = value + " Footer"
                    Else
                        _DF.Rpt.sections(i).Describe = value + " Footer"
                        _DF.Rpt.sections(lastIdx - i).Describe = value + " Header"
                    End If
                    Exit For
                End If
            Next
            _DF.RePositionRulers()
        End Set
    End Property

    ''' <summary>
    ''' The drop-down offers the data source's column names, or Table.Column for a DataSet, and free
    ''' text is also accepted.
    ''' </summary>
    <System.ComponentModel.TypeConverterAttribute(GetType(FieldListConverter)), System.ComponentModel.Category("Data")> _
    Public Property GroupField() As String
        Get
            Return GrpOn
        End Get
        Set(ByVal value As String)
            Store()
            GrpOn = value
        End Set
    End Property

    <System.ComponentModel.TypeConverterAttribute(GetType(FieldListConverter)), System.ComponentModel.Category("Data")> _
    Public Property SortField() As String
        Get
            Return SortOn
        End Get
        Set(ByVal value As String)
            Store()
            SortOn = value
        End Set
    End Property

    <System.ComponentModel.Category("Data")> _
    Public Property SortOrder() As _SortOrder
        Get
            Return SortBy
        End Get
        Set(ByVal value As _SortOrder)
            Store()
            SortBy = value
        End Set
    End Property

End Class

''' <summary>
''' Fills a drop-down with the Describe of the first half of _DF.Rpt.sections, the header side of
''' the symmetric layout. The list is not exclusive.
''' </summary>
Public Class SectionList

    Inherits System.ComponentModel.StringConverter
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        ' Floating division, then rounding into an Integer. With 7 sections, 3 - 1 = 2, so indexes
        ' 0 to 2 are listed. With 1 section the bound is -1 and the list is empty.
        Dim lastListed As Integer = (_DF.Rpt.sections.Count - 1) / 2 - 1
        Dim names As New List(Of String)
        For i As Integer = 0 To lastListed
            names.Add(_DF.Rpt.sections(i).Describe)
        Next
        Return New StandardValuesCollection(names.ToArray)
    End Function

    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function

End Class


''' <summary>
''' Base for every drawn item. Rec holds position and size in internal units. For lines it holds a
''' start point and a signed extent.
''' </summary>
Public Class Shape
    Inherits GlobalizedObject
    Public ShapeType As Integer
    Public ShapeName As String
    Public ShapeCode As String
    Public Rec As Rectangle
    Public Background_color As OneColorFill
    Public Border_color As Color
    Public Border_Width As Single
    Public Border_radius As Integer
    Public Txt As String
    Public TxtFont As Font
    Public TxtColor As Color
    Public TxtAlign As ContentAlignment
    Public Enum TxtDirectn
        LeftToRight
        TopToBottom
        RightToLeft
        BottomToTop
    End Enum
    Public TxtDirection As TxtDirectn = TxtDirectn.LeftToRight
    Public Dfield As String
    Public ApexPosition As Single
    Public img As Image
    Enum ImageMode
        Image
        Barcode
    End Enum
    Public RenderAs As ImageMode
    Public BarType As ZXing.BarcodeFormat
    Public inTable As Boolean
    Public Partner As Point
    Public PartnerCode As String
    Public ShBorder As Border

    ''' <summary>
    ''' Passes this shape's own ShapeCode to _DF.SearchPartner and does nothing when _DF is Nothing.
    ''' </summary>
    Sub FindPartner()
        If _DF IsNot Nothing Then
            _DF.SearchPartner(ShapeCode)
        End If
    End Sub

    Private br As Brush


    <System.ComponentModel.Category("Appearance")> _
    Public Property BorderColor() As Color
        Get
            Return Border_color
        End Get
        Set(ByVal value As Color)
            Store()
            Border_color = value
            Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> _
    Public Property BorderWidth() As Single
        Get
            Return Border_Width / m_unit
        End Get
        Set(ByVal value As Single)
            Store()
            Border_Width = value * m_unit
            Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Design")> _
    Public ReadOnly Property Name() As String
        Get
            Return ShapeName
        End Get
    End Property

    <System.ComponentModel.Category("Design")> _
    Public ReadOnly Property Ref() As String
        Get
            Return ShapeCode
        End Get
    End Property


    ''' <summary>
    ''' The copy is shallow. Rec, the colours, Partner and ShBorder are structures and are copied.
    ''' TxtFont, img and Background_color stay shared with the original.
    ''' </summary>
    Public Function Clone() As Shape
        Return MemberwiseClone()
    End Function


    ''' <summary>
    ''' The whole drawing board is invalidated, not only this shape's area.
    ''' </summary>
    Sub Refresh()
        _DF.DrawBoard.Invalidate()
    End Sub


    Public Sub Store()
        _DF.Store()
    End Sub

End Class


''' <summary>
''' A line keeps its start in Rec.X and Rec.Y and its end at Rec.Right and Rec.Bottom, so Width and
''' Height are signed offsets.
''' </summary>
Public Class LineShape
    Inherits Shape

    <System.ComponentModel.Category("Location")> _
    Public Property X1() As Decimal
        Get
            Return Rec.X / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            ' Only Rec.X changes and Width is kept, so the end point X2 moves by the same amount.
            Rec.X = value * m_unit
            Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Location")> _
    Public Property Y1() As Decimal
        Get
            Return Rec.Y / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            Rec.Y = value * m_unit
            Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Location")> _
    Public Property X2() As Decimal
        Get
            Return Rec.Right / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            ' The end is stored relative to the start. With m_unit 10 and Rec.X 50, setting X2 to
            ' 3 gives Width 30 - 50 = -20, a line running leftward.
            Rec.Width = value * m_unit - Rec.X
            Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Location")> _
    Public Property Y2() As Decimal
        Get
            Return Rec.Bottom / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            Rec.Height = value * m_unit - Rec.Y
            Refresh()
        End Set
    End Property

End Class

Public Class RectangleShape
    Inherits Shape

    <System.ComponentModel.Category("Appearance")> _
    Public Property BorderRadius() As Decimal
        Get
            Return Border_radius / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            Border_radius = value * m_unit
            Refresh()
        End Set
    End Property


    ''' <summary>
    ''' Rectangle fields are Integers, so each value * m_unit set below is rounded to whole internal
    ''' units.
    ''' </summary>
    <System.ComponentModel.Category("Location")> _
    Public Property X() As Decimal
        Get
            Return Rec.X / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            Rec.X = value * m_unit
            Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Location")> _
    Public Property Y() As Decimal
        Get
            Return Rec.Y / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            Rec.Y = value * m_unit
            Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Size")> _
    Public Property Width() As Decimal
        Get
            Return Rec.Width / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            Rec.Width = value * m_unit
            Refresh()
        End Set
    End Property
    <System.ComponentModel.Category("Size")> _
      Public Property Height() As Decimal
        Get
            Return Rec.Height / m_unit
        End Get
        Set(ByVal value As Decimal)
            Store()
            Rec.Height = value * m_unit
            Refresh()
        End Set
    End Property
End Class

Public Class TextBoxShape
    Inherits RectangleShape
    <System.ComponentModel.Category("Text")> _
    Public Property Text() As String
        Get
            Return Txt
        End Get
        Set(ByVal value As String)
            Store()
            Txt = value
            Refresh()
        End Set
    End Property

    Public Property TextDirection() As Shape.TxtDirectn
        Get
            Return TxtDirection
        End Get
        Set(ByVal value As Shape.TxtDirectn)
            Store()
            TxtDirection = value
            Refresh()
        End Set
    End Property

    <System.ComponentModel.TypeConverterAttribute(GetType(FieldLinkConverter)), System.ComponentModel.Category("Design")> _
    Public Property Link() As String
        Get
            Return PartnerCode
        End Get
        Set(ByVal value As String)
            Store()
            ' An empty string clears inTable. Any other text sets it, even one that matches no
            ' shape code.
            If value.Length = 0 Then
                inTable = False
            Else
                inTable = True
            End If
            PartnerCode = value
            ' FindPartner runs only after PartnerCode and inTable hold their new values.
            FindPartner()
            Refresh()
        End Set
    End Property

End Class


Public Class ImageShape
    Inherits RectangleShape

    <System.ComponentModel.DefaultValue(GetType(Image), Nothing)> _
    Public Property Image() As Image
        Get
            Return img
        End Get
        Set(ByVal value As Image)
            Store()
            img = value
            Refresh()
        End Set
    End Property
End Class
Public Class BoundTextShape
    Inherits RectangleShape
    <System.ComponentModel.TypeConverterAttribute(GetType(FieldListConverter)), System.ComponentModel.Category("Data")> _
         Public Property Datafield() As String
        Get
            Return Dfield
        End Get
        Set(ByVal value As String)
            Store()
            Dfield = value
            Refresh()
        End Set
    End Property
    Public Property TextDirection() As Shape.TxtDirectn
        Get
            Return TxtDirection
        End Get
        Set(ByVal value As Shape.TxtDirectn)
            Store()
            TxtDirection = value
            Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Same link handling as TextBoxShape.Link.
    ''' </summary>
    <System.ComponentModel.TypeConverterAttribute(GetType(FieldLinkConverter)), System.ComponentModel.Category("Design")> _
Public Property Link() As String
        Get
            Return PartnerCode
        End Get
        Set(ByVal value As String)
            Store()
            If value.Length = 0 Then
                inTable = False
            Else
                inTable = True
            End If
            PartnerCode = value
            FindPartner()
            Refresh()
        End Set
    End Property

End Class
Public Class BoundImageShape
    Inherits RectangleShape

    <System.ComponentModel.Category("Data")> _
  Public Property ImageRenderMode() As ImageMode
        Get
            Return RenderAs
        End Get
        Set(ByVal value As ImageMode)
            Store()
            RenderAs = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' BarType is stored whatever ImageRenderMode is set to.
    ''' </summary>
    <System.ComponentModel.Category("Data")> _
  Public Property BarcodeType() As ZXing.BarcodeFormat
        Get
            Return BarType
        End Get
        Set(ByVal value As ZXing.BarcodeFormat)
            Store()
            BarType = value
            Refresh()
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(FieldListConverter)), System.ComponentModel.Category("Data")> _
        Public Property Datafield() As String
        Get
            Return Dfield
        End Get
        Set(ByVal value As String)
            Store()
            Dfield = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Same link handling as TextBoxShape.Link.
    ''' </summary>
    <System.ComponentModel.TypeConverterAttribute(GetType(FieldLinkConverter)), System.ComponentModel.Category("Design")> _
Public Property Link() As String
        Get
            Return PartnerCode
        End Get
        Set(ByVal value As String)
            Store()
            If value.Length = 0 Then
                inTable = False
            Else
                inTable = True
            End If
            PartnerCode = value
            FindPartner()
            Refresh()
        End Set
    End Property

End Class


''' <summary>
''' Pairs an integer ID, set once in the constructor, with a rectangle.
''' </summary>
Public Class CornerRec
    Public ID As Integer
    Public Rec As System.Drawing.Rectangle
    Public Sub New(ByVal i As Integer, ByVal R As System.Drawing.Rectangle)
        ID = i
        Rec = R
    End Sub
End Class

''' <summary>
''' Pairs a pen with a rectangle. Both start as defaults until they are assigned.
''' </summary>
Public Class DataRectangle
    Public Pn As Drawing.Pen
    Public R As Drawing.Rectangle
End Class
