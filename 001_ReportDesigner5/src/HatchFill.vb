''' <summary>
''' Turns the one-color fill into a hatched two-color fill; HatchStyle converts between Hatch_Style
''' and the stored Drawing2D.HatchStyle by cast, and each setter calls Refresh.
''' </summary>
Public Class HatchFill
	Inherits OneColorFill
	Public Sub New(parent As Form)
		MyBase.New(parent)
		_fillMode = Fill_Mode.HatchColor
	End Sub
	Public Property Color2() As Color
		Get
			return _color2
		End Get
		Set(value As Color)
			_color2 = value
			Refresh()
		End Set
	End Property
	Public Property HatchStyle As Hatch_Style
		Get
			return CType(_hatchStyle, Hatch_Style)
		End Get
		Set(value As Hatch_Style)
			_hatchStyle = CType(value, Drawing2D.HatchStyle)
			Refresh()
		End Set
	End Property
End Class
