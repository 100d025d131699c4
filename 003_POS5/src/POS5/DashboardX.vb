Namespace POS5
' Declared for MainForm; made to work by the Cash out, Dashboard and Reports issue.
Public Class DashboardX
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub SetSettings()
    End Sub
End Class
End Namespace
