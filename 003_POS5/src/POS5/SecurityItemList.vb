Namespace POS5
' Declared for MainForm; made to work by the sign-in issue.
Public Class SecurityItemList
    Public Sub CheckSecurityVals()
    End Sub
End Class
End Namespace
