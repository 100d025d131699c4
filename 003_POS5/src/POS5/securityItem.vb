Namespace POS5
Public Partial Class securityItem
	Public id As Integer
	Public parentID As Integer = 0
	Public templateForm As SecurityTemplate
	''' <summary>
	''' False only on Add Item rows; SecurityTemplate saves just the rows where this is True.
	''' </summary>
	Public isItem As Boolean = True
	''' <summary>
	''' adding builds an Add Item row with no checkbox and no Edit link.
	''' </summary>
	Public Sub New(Optional adding As Boolean = false, Optional RootAccess As Boolean = true)
		' The Me.InitializeComponent call is required for Windows Forms designer support.
		Me.InitializeComponent()
		If adding Then
			isItem = False
			checkBox1.Visible = False
			linkLabel2.Visible = False
			linkLabel1.Location = New system.drawing.Point(10, 3)
		End If
		If Not RootAccess Then
			linkLabel2.Visible = False
		End If
	End Sub
	Sub SecurityItemLoad(sender As Object, e As EventArgs)
		
	End Sub
	Sub LinkLabel1LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
		Dim sf As new SecurityForm()
		sf.parentID = parentID
		sf.ShowDialog()
		If sf.OK Then
			' templateForm must be set before any link is clicked; an OK dialog rebuilds the whole list
			' through it.
			templateForm.LoadItems()
		End If
		sf.Dispose()
	End Sub
	Sub LinkLabel2LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
		Dim sf As new SecurityForm()
		sf.edit = True
		sf.ID = id
		sf.textBox1.Text = checkbox1.Text
		sf.parentID = parentID
		sf.ShowDialog()
		If sf.OK Then
			templateForm.LoadItems
		End If
		sf.Dispose()
	End Sub
	Sub CheckBox1Click(sender As Object, e As EventArgs)
		
	End Sub
End Class
End Namespace
