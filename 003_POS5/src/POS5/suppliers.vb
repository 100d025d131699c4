Namespace POS5
''' <summary>
''' The supplier list page (SuppliersHolder): the customer page with IsSupplier set, listing the
''' contacts flagged supplier; Person_supplier's flag there marks a supplier as a customer too.
''' </summary>
Public Class suppliers
    Inherits customers
    Public Sub New()
        MyBase.New(True)
    End Sub
    Public Sub LoadSuppliers(ByVal search As String, ByVal id As Integer, ByVal page As Integer)
        LoadCustomers(search, id, page)
    End Sub
End Class
End Namespace
