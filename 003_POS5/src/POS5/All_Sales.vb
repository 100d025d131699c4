Namespace POS5
' Declared for MainForm; made to work by the Sales issue.
Public Class All_Sales
    Public menuPage
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub LoadSales()
    End Sub
End Class
End Namespace
