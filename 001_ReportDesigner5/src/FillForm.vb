''' <summary>
''' Edits a background fill: its kind (one colour, gradient, hatch) and, in a PropertyGrid, its
''' colours and mode, with a preview. Fill is a new object, so the edited section or shape keeps
''' its old fill until OK.
''' </summary>
Partial Public Class FillForm
	Public Fill As OneColorFill

	Public Sub New(ByVal current As OneColorFill)
		Me.InitializeComponent()
		Fill = Copy(current, If(current Is Nothing, OneColorFill.Fill_Mode.One_Color, current._fillMode))
		modeBox.SelectedIndex = CInt(Fill._fillMode)
	End Sub

	Private Function Copy(ByVal f As OneColorFill, ByVal mode As OneColorFill.Fill_Mode) As OneColorFill
		Dim n As OneColorFill
		Select Case mode
			Case OneColorFill.Fill_Mode.Gradient
				n = New GradientFill(Me)
			Case OneColorFill.Fill_Mode.HatchColor
				n = New HatchFill(Me)
			Case Else
				n = New OneColorFill(Me)
		End Select
		If f IsNot Nothing Then
			n._color1 = f._color1 : n._color2 = f._color2 : n._gradientMode = f._gradientMode : n._hatchStyle = f._hatchStyle
		End If
		Return n
	End Function

	Private Sub ModeChanged(sender As Object, e As EventArgs)
		If CInt(Fill._fillMode) <> modeBox.SelectedIndex Then Fill = Copy(Fill, modeBox.SelectedIndex)
		grid.SelectedObject = Fill
		preview.Invalidate()
	End Sub

	Private Sub GridChanged(s As Object, e As PropertyValueChangedEventArgs)
		preview.Invalidate()
	End Sub

	Private Sub PreviewPaint(sender As Object, e As PaintEventArgs)
		e.Graphics.FillRectangle(GetBrush(Fill, preview.ClientRectangle), preview.ClientRectangle)
	End Sub
End Class
