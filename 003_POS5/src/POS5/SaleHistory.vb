Namespace POS5
' Declared for MainForm; made to work by the Customers, Suppliers and Purchases issue.
Public Class SaleHistory
    Public ID As Integer
    Public transType As String
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
