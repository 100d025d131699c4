Namespace POS5
' Declared for MainForm; made to work by the Sales issue.
Public Class HeldSales
    Public menuPage
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub LoadSales(ByVal held As Boolean, ByVal move As Boolean)
    End Sub
End Class
End Namespace
