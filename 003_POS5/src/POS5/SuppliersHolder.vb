Namespace POS5
' Declared for MainForm; made to work by the Customers, Suppliers and Purchases issue.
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
