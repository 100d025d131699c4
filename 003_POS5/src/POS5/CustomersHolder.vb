Namespace POS5
' Declared for MainForm; made to work by the Customers, Suppliers and Purchases issue.
Public Class CustomersHolder
    Public _customer As New customers
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Controls.Add(_customer)
        _customer.Dock = DockStyle.Fill
    End Sub
End Class
End Namespace
