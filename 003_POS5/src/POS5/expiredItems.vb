Namespace POS5
' Declared for MainForm; made to work by the Items issue.
Public Class expiredItems
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
