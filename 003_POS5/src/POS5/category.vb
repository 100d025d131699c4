Namespace POS5
' Declared for MainForm; made to work by the Items issue.
Public Class category
    Public ID As Integer
    Public edit As Boolean = False
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
