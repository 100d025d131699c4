Namespace POS5
Public Partial Class variant_Item
    ''' <summary>
    ''' CloseBtn starts hidden and NameLabel fills the rest, so only the name shows.
    ''' </summary>
    Public Sub New()
        ' The InitializeComponent() call is required for Windows Forms designer support.
        Me.InitializeComponent()
    End Sub
    Public Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseBtn.Click
        ' The "X" takes the chip (a chosen variant) off its host; Inventory saves the chips left.
        If Parent IsNot Nothing Then Parent.Controls.Remove(Me)
    End Sub
    Public Sub Label1Click(ByVal sender As Object, ByVal e As EventArgs)
		
    End Sub
    
    Private Sub variant_Item_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
