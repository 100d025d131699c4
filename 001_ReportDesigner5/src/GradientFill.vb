Public Class GradientFill
	Inherits OneColorFill
	Public Sub New(parent As Form)
		MyBase.New(parent)
		ihm = Fill_Mode.Gradient
	End Sub
	Public Property Color2() As Color
		Get
			return clor2
		End Get
		Set(value As Color)
			clor2 = value
			' Setting either property calls Refresh so the control redraws with the new value.
			Refresh()
		End Set
	End Property
	Public Property GradientMode As Drawing2D.LinearGradientMode
		Get
			return gmMode
		End Get
		Set(value As Drawing2D.LinearGradientMode)
			gmMode = value
			Refresh()
		End Set
	End Property
End Class
