''' <summary>
''' Extends the one-color fill into a two-color gradient fill: the constructor sets the gradient
''' fill mode, and setting the second color or the gradient direction immediately calls Refresh.
''' </summary>
Public Class GradientFill
	Inherits OneColorFill
	Public Sub New(parent As Form)
		MyBase.New(parent)
		_fillMode = Fill_Mode.Gradient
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
	Public Property GradientMode As Drawing2D.LinearGradientMode
		Get
			return _gradientMode
		End Get
		Set(value As Drawing2D.LinearGradientMode)
			_gradientMode = value
			Refresh()
		End Set
	End Property
End Class
