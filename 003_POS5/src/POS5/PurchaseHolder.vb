Namespace POS5
' Declared for MainForm; made to work by the Customers, Suppliers and Purchases issue.
Public Class PurchaseHolder
    Public _purchase As New purchase
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Controls.Add(_purchase)
        _purchase.Dock = DockStyle.Fill
    End Sub
    Public Sub ShowMenu(Optional ByVal hidebtn As Boolean = False)
    End Sub
End Class
End Namespace
