Namespace POS5
' Declared for MainForm; made to work by the Items issue.
Public Class AddCountList
    Public ID As Integer
    Public Edit As Boolean = False
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
