Namespace POS5
' Declared for MainForm; made to work by the sign-in issue.
Public Class ChangePassword
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
