Namespace POS5
' Declared for MainForm; made to work by the Sales issue.
Public Class Accept_Pament
    Public Climit As Decimal = 0
    Public Gtotal As Decimal = 0
    Public custID As Integer
    Public OK As Boolean = False
    Public printRec As Boolean = False
    Public PrintPreview As Boolean = False
    Public Sub New(ByVal addTax As Boolean, ByVal flag As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
