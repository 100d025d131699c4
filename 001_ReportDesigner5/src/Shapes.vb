''' <summary>ShapeType 2: a triangle whose apex sits at ApexPosition (0 left .. 1 right) of the top edge.</summary>
Public Class TriangleShape
    Inherits RectangleShape
    <System.ComponentModel.Category("Appearance")> _
    Public Property Apex() As Single
        Get
            Return ApexPosition
        End Get
        Set(ByVal value As Single)
            Store()
            ApexPosition = Math.Max(0, Math.Min(1, value))
            Refresh()
        End Set
    End Property
End Class

''' <summary>ShapeType 3: an ellipse filling its rectangle.</summary>
Public Class EllipseShape
    Inherits RectangleShape
End Class
