''' <summary>The double-buffered panel the Designer draws the report on.</summary>
Public Class DrawingBoard
    Inherits Panel
    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
    End Sub
End Class
