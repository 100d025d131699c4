Namespace POS5
' The Customers module: its customer list page (customers), as SalesHolder holds the sale pages.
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
