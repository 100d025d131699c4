Namespace POS5
''' <summary>
''' Controls and layout live in the designer half of this partial class.
''' </summary>
Public Class install2

    Private Sub install2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
