Namespace POS5
' Declared for MainForm; made to work by the Sales issue.
Public Class sale
    Public menuPage
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub SetHideOnClick(ByVal ctrl As Control)
    End Sub
    Public Sub HideCtrl()
    End Sub
    Public Sub LoadContact()
    End Sub
    Public Sub LoadRec(ByVal id As Integer)
    End Sub
End Class
End Namespace
