Namespace POS5
' Declared for MainForm; made to work by the sign-in issue.
Public Class LogIn
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Sub GetRestore()
    End Sub
End Class
End Namespace
