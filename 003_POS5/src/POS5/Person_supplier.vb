Namespace POS5
Public Class Person_supplier
    Inherits System.Windows.Forms.UserControl
    Private ID As Integer
    ''' <summary>
    ''' The ID stays 0 when no pid is given.
    ''' </summary>
    Sub New(Optional pid As Integer = 0)
        ID = pid

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
End Namespace
