Namespace POS5
' Declared for MainForm; made to work by the Customers, Suppliers and Purchases issue.
Public Class customers
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub LoadCustomers(ByVal search As String, ByVal id As Integer, ByVal page As Integer)
    End Sub
End Class
End Namespace
