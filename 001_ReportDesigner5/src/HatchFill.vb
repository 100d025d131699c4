Public Class HatchFill
	Inherits OneColorFill
	Public Sub New(parent As Form)
		MyBase.New(parent)
		ihm = Fill_Mode.HatchColor
	End Sub
	Public Property Color2() As Color
		Get
			return clor2
		End Get
		Set(value As Color)
			clor2 = value
			Refresh()
		End Set
	End Property
	Public Property HatchStyle As Hatch_Style
		Get
			' Converts by numeric value, so Hatch_Style members must match Drawing2D.HatchStyle
			' values.
			return CType(hs, Hatch_Style)
		End Get
		Set(value As Hatch_Style)
			hs = CType(value, Drawing2D.HatchStyle)
			Refresh()
		End Set
	End Property
End Class
