Namespace POS5
' Declared for MainForm; made to work by the Cash out, Dashboard and Reports issue.
Public Class reports
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub LoadOtherReports()
    End Sub
    Public Sub CheckStartDay()
    End Sub
End Class
End Namespace
