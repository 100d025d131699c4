Namespace POS5
Public Class Limited_Item_Quantity
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        Me.Close()
    End Sub
End Class
End Namespace
