''' <summary>
''' Question dialog: msg is the question, button2 answers Yes (OK = True), button1 No and button3
''' cancels; both leave OK False.
''' </summary>
Partial Public Class CustMsg
	Public OK As Boolean = False
	Public Sub New()
		Me.InitializeComponent()
	End Sub
	Public Sub Button1Click(sender As Object, e As EventArgs)
		Me.Close
	End Sub
	Public Sub Button2Click(sender As Object, e As EventArgs)
		OK = True
		Me.Close
	End Sub
	Public Sub Button3Click(sender As Object, e As EventArgs)
		Me.Close
	End Sub
End Class
