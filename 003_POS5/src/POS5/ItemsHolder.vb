Namespace POS5
' Declared for MainForm; made to work by the Items issue.
Public Class ItemsHolder
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub Moveto(ByVal page As String)
    End Sub
End Class
End Namespace
