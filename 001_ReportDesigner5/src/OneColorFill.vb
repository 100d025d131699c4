Imports System.ComponentModel

''' <summary>
''' Background fill of a section or shape: one colour, a gradient (GradientFill) or a hatch (HatchFill).
''' GetBrush in Module1 turns it into the brush used on the board and on the printed page.
''' </summary>
<TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class OneColorFill
    Public Enum Fill_Mode
        One_Color = 0
        Gradient = 1
        HatchColor = 2
    End Enum
    Public _fillMode As Fill_Mode = Fill_Mode.One_Color
    Public _color1 As Color = Color.Transparent
    Public _color2 As Color = Color.Transparent
    Public _gradientMode As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal
    Public _hatchStyle As Drawing2D.HatchStyle = Drawing2D.HatchStyle.Horizontal
    Private _parent As Form

    Public Sub New(parent As Form)
        _parent = parent
    End Sub

    Public Property Color1() As Color
        Get
            Return _color1
        End Get
        Set(value As Color)
            _color1 = value
            Refresh()
        End Set
    End Property

    <Browsable(False)> _
    Public ReadOnly Property FillMode() As Fill_Mode
        Get
            Return _fillMode
        End Get
    End Property

    ''' <summary>Redraws the form the fill belongs to, if any.</summary>
    Public Sub Refresh()
        If _parent IsNot Nothing Then _parent.Invalidate(True)
    End Sub

    Public Overrides Function ToString() As String
        Return _fillMode.ToString
    End Function
End Class

''' <summary>Same members and numbers as Drawing2D.HatchStyle (HatchFill converts by value).</summary>
Public Enum Hatch_Style
    Horizontal = 0
    Vertical = 1
    ForwardDiagonal = 2
    BackwardDiagonal = 3
    Cross = 4
    DiagonalCross = 5
    Percent05 = 6
    Percent10 = 7
    Percent20 = 8
    Percent25 = 9
    Percent30 = 10
    Percent40 = 11
    Percent50 = 12
    Percent60 = 13
    Percent70 = 14
    Percent75 = 15
    Percent80 = 16
    Percent90 = 17
    LightDownwardDiagonal = 18
    LightUpwardDiagonal = 19
    DarkDownwardDiagonal = 20
    DarkUpwardDiagonal = 21
    WideDownwardDiagonal = 22
    WideUpwardDiagonal = 23
    LightVertical = 24
    LightHorizontal = 25
    NarrowVertical = 26
    NarrowHorizontal = 27
    DarkVertical = 28
    DarkHorizontal = 29
    DashedDownwardDiagonal = 30
    DashedUpwardDiagonal = 31
    DashedHorizontal = 32
    DashedVertical = 33
    SmallConfetti = 34
    LargeConfetti = 35
    ZigZag = 36
    Wave = 37
    DiagonalBrick = 38
    HorizontalBrick = 39
    Weave = 40
    Plaid = 41
    Divot = 42
    DottedGrid = 43
    DottedDiamond = 44
    Shingle = 45
    Trellis = 46
    Sphere = 47
    SmallGrid = 48
    SmallCheckerBoard = 49
    LargeCheckerBoard = 50
    OutlinedDiamond = 51
    SolidDiamond = 52
End Enum
