Namespace POS5
' Declared for MainForm; made to work by the online sync issue.
Public Class OnlineErrorViewer
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
End Namespace
