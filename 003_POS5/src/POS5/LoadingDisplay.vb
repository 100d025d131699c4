Namespace POS5
''' <summary>
''' "Please wait" box shown modally by MainForm.LoadingFormDialog, which sets loading = True; it
''' closes itself once the work sets DB_Module.loading back to False.
''' </summary>
Public Partial Class LoadingDisplay
    Public Sub New()
        InitializeComponent()
    End Sub

    Sub Timer1Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer1.Tick
        If Not loading Then
            timer1.Enabled = False
            Close()
        End If
    End Sub
End Class
End Namespace
