Partial Public Class ConfirmForm	
	Public OK As  Boolean = False
	Public Sub New()
		' The Me.InitializeComponent call is required for Windows Forms designer support.
		Me.InitializeComponent()
	End Sub
	
	''' <summary>
	''' Wired to Btn_OK; OK becomes True only here, so any other close leaves it False.
	''' </summary>
	Public Sub Button2Click(sender As Object, e As EventArgs)
		OK = True
		Me.Close
	End Sub
	Public Sub Button1Click(sender As Object, e As EventArgs)
		Me.Close
	End Sub
	Public Sub ConfirmFormLoad(sender As Object, e As EventArgs)
		Me.Padding = New Padding(1)
	End Sub
End Class
