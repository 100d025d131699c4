Namespace POS5
' Declared for MainForm; made to work by the sign-in issue.
Public Class Report_Templates
    Public Sub CheckVals()
    End Sub
End Class
End Namespace
