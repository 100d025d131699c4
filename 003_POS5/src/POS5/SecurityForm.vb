Namespace POS5
' Declared for MainForm; made to work by the Settings issue.
Public Class SecurityForm
    Public ID As Integer
    Public p As Integer = 0
    Public edit As Boolean = False
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
