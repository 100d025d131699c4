Namespace POS5
' Declared for MainForm; made to work by the Customers, Suppliers and Purchases issue.
Public Class purchase
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub HideCtrl()
    End Sub
    Public Sub LoadContact()
    End Sub
End Class
End Namespace
