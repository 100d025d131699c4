' Custom-drawn Windows Forms controls and a small report-settings holder. The grid, panel, button
' and progress bar each override OnPaint to draw their own borders, text and fills. The button
' keeps a mouse state, which its mouse handlers update and repaint. Its background and border
' shades are all derived from BackColor. The progress bar keeps Value no greater than Maximum and
' fills in proportion to their ratio.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Namespace POS5
''' <summary>
''' Holds a row id, a report design id and a preview flag; Preview is False unless set.
''' </summary>
Public Class ReportParameters
    Public RowID As Integer
    Public ReportDesignID As Integer
    Public Preview As Boolean = False
End Class

#Region "Metro"

<Serializable()>
Public Class MetroDatagridview
    Inherits DataGridView

    ''' <summary>
    ''' Renders customized datagridview.
    ''' </summary>
    Sub New()
        MyBase.New()
        ' With header visual styles on, the system theme paints the headers and the header
        ' BackColor settings below have no effect.
        Me.EnableHeadersVisualStyles = False
        Me.GridColor = Color.SkyBlue
        Me.BackgroundColor = Color.White
        Me.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
        Me.ColumnHeadersDefaultCellStyle.Padding = New Padding(1, 3, 1, 3)
        Me.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        Me.RowHeadersDefaultCellStyle.BackColor = Color.LightBlue
        Me.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base paint runs first, so the light blue border is drawn on top of the cells and
        ' headers.
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        ' DrawRectangle strokes width+1 by height+1 pixels, so Width - 1 and Height - 1 keep the
        ' right and bottom edges on the control.
        Dim borderRect As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        g.DrawRectangle(Pens.LightBlue, borderRect)
    End Sub

End Class

Public Class MetroPanel
    Inherits Panel

    Private _TitleText As String = "Title"
    Private _SubTitleText As String = "Subtitle"
    Private _TitleFont As New Font("Segoe UI Light", 16)
    Private _SubTitleFont As New Font("Segoe UI", 9)
    Private _DrawBorders As Boolean
    Private _BorderColor As Color

    Property Title As String
        Get
            Return _TitleText
        End Get
        Set(ByVal value As String)
            _TitleText = value
            Invalidate()
        End Set
    End Property
    Property SubTitle As String
        Get
            Return _SubTitleText
        End Get
        Set(ByVal value As String)
            _SubTitleText = value
            Invalidate()
        End Set
    End Property
    Property TitleFont As Font
        Get
            Return _TitleFont
        End Get
        Set(ByVal value As Font)
            _TitleFont = value
        End Set
    End Property
    Property SubTitleFont As Font
        Get
            Return _SubTitleFont
        End Get
        Set(ByVal value As Font)
            _SubTitleFont = value
        End Set
    End Property
    Property DrawBorders As Boolean
        Get
            Return _DrawBorders
        End Get
        Set(ByVal value As Boolean)
            _DrawBorders = value
            Invalidate()
        End Set
    End Property
    Property BorderColor As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
        End Set
    End Property

    Sub New()
        MyBase.New()
        BackColor = Color.White
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.Clear(BackColor)
        ' The title is drawn unwrapped at (8, 5); the subtitle wraps inside a box starting at (12,
        ' 35), 25 px narrower and 50 px shorter than the panel.
        g.DrawString(_TitleText, _TitleFont, New SolidBrush(ForeColor), New Point(8, 5))
        g.DrawString(_SubTitleText, _SubTitleFont, New SolidBrush(ForeColor), New Rectangle(12, 35, Width - 25, Height - 50))
        If DrawBorders Then g.DrawRectangle(New Pen(_BorderColor), New Rectangle(0, 0, Width - 1, Height - 1))
        ' The base call comes last, so Paint event handlers draw over the title, subtitle and
        ' border.
        MyBase.OnPaint(e)
    End Sub

End Class
Public Class MetroButton
    Inherits Control

    ''' <summary>
    ''' Selects the background that OnPaint clears with: enter sets Over, leave sets None, press
    ''' sets Down, release returns to Over.
    ''' </summary>
    Dim State As MouseState = MouseState.None
    Dim _BGOver As Color, _BGDown As Color, _BorderColor As Color, _BGNormal As Color

    Property BackColorOver As Color
        Get
            Return _BGOver
        End Get
        Set(ByVal value As Color)
            _BGOver = value
            Invalidate()
        End Set
    End Property
    Property BackColorDown As Color
        Get
            Return _BGDown
        End Get
        Set(ByVal value As Color)
            _BGDown = value
            Invalidate()
        End Set
    End Property
    Property BorderColor As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            Invalidate()
        End Set
    End Property
    Property BackColorNormal As Color
        Get
            Return _BGNormal
        End Get
        Set(ByVal value As Color)
            _BGNormal = value
        End Set
    End Property

    Sub New()
        MyBase.New()
        ForeColor = Color.White
        Font = New Font("Segoe UI", 9)
        ' Each mouse transition invalidates the button, so double buffering keeps those repaints
        ' from flickering.
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        DoubleBuffered = True

        ' The normal, over, down and border colors are derived from the starting BackColor, as
        ' from every later one.
        OnBackColorChanged(EventArgs.Empty)

        Size = New Size(105, 27)
    End Sub

    ''' <summary>
    ''' Example: BackColor (100, 150, 30) gives normal (80, 130, 10), down (70, 120, 0), over (90,
    ''' 140, 20) and border (30, 80, 0), with blue clamped at zero. FromArgb with three channels
    ''' makes every shade fully opaque, whatever BackColor's alpha is.
    ''' </summary>
    Protected Overrides Sub OnBackColorChanged(e As System.EventArgs)
        Dim r As Integer = BackColor.R - 20, g As Integer = BackColor.G - 20, b As Integer = BackColor.B - 20
        If (r < 0) Then r = 0
        If (g < 0) Then g = 0
        If (b < 0) Then b = 0
        _BGNormal = Color.FromArgb(r, g, b)

        ' Down, over and border are offsets from _BGNormal, not from BackColor. Before clamping,
        ' they end up 30, 10 and 70 below BackColor.
        r = _BGNormal.R - 10
        g = _BGNormal.G - 10
        b = _BGNormal.B - 10
        If (r < 0) Then r = 0
        If (g < 0) Then g = 0
        If (b < 0) Then b = 0
        _BGDown = Color.FromArgb(r, g, b)

        r = _BGNormal.R + 10
        g = _BGNormal.G + 10
        b = _BGNormal.B + 10
        If (r > 255) Then r = 255
        If (g > 255) Then g = 255
        If (b > 255) Then b = 255
        _BGOver = Color.FromArgb(r, g, b)

        r = _BGNormal.R - 50
        g = _BGNormal.G - 50
        b = _BGNormal.B - 50
        If (r < 0) Then r = 0
        If (g < 0) Then g = 0
        If (b < 0) Then b = 0
        _BorderColor = Color.FromArgb(r, g, b)

        ' The base call comes after the shades are stored, so BackColorChanged handlers see the
        ' new values.
        MyBase.OnBackColorChanged(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        State = MouseState.Over
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        State = MouseState.None
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        State = MouseState.Down
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        State = MouseState.Over
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim G As Graphics = e.Graphics

        ' Clear fills the whole surface, so the fill needs no rectangle. Text and border are drawn
        ' over it afterwards.
        Select Case State
            Case MouseState.None
                G.Clear(_BGNormal)
            Case MouseState.Over
                G.Clear(BackColorOver)
            Case MouseState.Down
                G.Clear(BackColorDown)
        End Select
        G.DrawRectangle(New Pen(_BorderColor), New Rectangle(0, 0, Width - 1, Height - 1))

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' Centering both ways inside the client rectangle keeps single-line text in the middle of
        ' the button at any size.
        G.DrawString(Text, Font, New SolidBrush(ForeColor), New Rectangle(0, 0, Width - 1, Height - 1), sf)
        MyBase.OnPaint(e)
    End Sub

    Enum MouseState As Integer
        None = 0
        Over = 1
        Down = 2
    End Enum

End Class
Public Class MetroProgressbar
    Inherits Control

    ''' <summary>
    ''' The bar starts at 0 of 100, with a green fill and a black border.
    ''' </summary>
    Dim _BorderColor As Color = Color.Black, _ProgressColor As Color = Color.FromArgb(10, 150, 40), _Val As Integer = 0, _Max As Integer = 100

    Property BorderColor As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            Invalidate()
        End Set
    End Property

    Property ProgressColor As Color
        Get
            Return _ProgressColor
        End Get
        Set(ByVal value As Color)
            _ProgressColor = value
            Invalidate()
        End Set
    End Property

    Sub New()
        MyBase.New()
        Font = New Font("Segoe UI", 9)
        ForeColor = Color.FromArgb(200, 0, 0, 0)
        ' AllPaintingInWmPaint skips the separate background erase; OnPaint clears with BackColor
        ' itself instead.
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        DoubleBuffered = True
    End Sub

    Property Value As Integer
        Get
            Return _Val
        End Get
        Set(ByVal value As Integer)
            ' Value may not exceed Maximum. On rejection the throw leaves _Val unchanged, and
            ' Invalidate is never reached.
            If (value <= _Max) Then
                _Val = value
            Else
                Throw New Exception("The entered value is not valid.")
            End If
            Invalidate()
        End Set
    End Property

    Property Maximum As Integer
        Get
            Return _Max
        End Get
        Set(ByVal value As Integer)
            ' Together with the Value setter, this keeps Value <= Maximum. When raising both, set
            ' Maximum first; when lowering both, set Value first.
            If (value >= _Val) Then
                _Max = value
            Else
                Throw New Exception("The entered value is not valid.")
            End If
        End Set
    End Property

    Public Overrides Property Font As Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal value As Font)
            MyBase.Font = value
        End Set
    End Property

    Public Overrides Property ForeColor As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As Color)
            MyBase.ForeColor = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        ' The / operator divides as Double, so small ratios are not truncated. Example: Value 25,
        ' Maximum 100, Width 202 gives 0.25 * 200 = 50 px of fill.
        Dim ProgWidth As Double = (_Val / _Max) * (Width - 2)

        G.Clear(BackColor)
        ' A 20-alpha black wash over BackColor gives the empty track a faint gray tint.
        G.FillRectangle(New SolidBrush(Color.FromArgb(20, Color.Black)), New Rectangle(0, 0, Width - 1, Height - 1))

        ' A zero or negative Value draws no fill, so only the track and border show.
        If (ProgWidth > 0) Then
            ' The fill starts at (1, 1) and is Height - 2 tall, so it sits inside the one-pixel
            ' border.
            G.FillRectangle(New SolidBrush(_ProgressColor), New Rectangle(1, 1, CInt(ProgWidth), Height - 2))
        End If

        G.DrawRectangle(New Pen(_BorderColor), New Rectangle(0, 0, Width - 1, Height - 1))

        Dim sf As New StringFormat
        With sf
            .LineAlignment = StringAlignment.Center
            .Alignment = StringAlignment.Center
        End With

        ' The label is the raw Value followed by a percent sign; for example, 25 shows as "25%".
        G.DrawString(_Val & "%", Font, New SolidBrush(ForeColor), New Rectangle(0, 0, Width - 1, Height - 1), sf)
        MyBase.OnPaint(e)
    End Sub

End Class
#End Region

End Namespace
