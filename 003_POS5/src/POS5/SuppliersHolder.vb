Namespace POS5
' The Suppliers module: its supplier list page (suppliers, the customer page for suppliers).
Public Class SuppliersHolder
    Public _Supplier As New suppliers
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Controls.Add(_Supplier)
        _Supplier.Dock = DockStyle.Fill
    End Sub
End Class
End Namespace
