Namespace POS5
Public Class confirm
    ''' <summary>
    ''' True only when button1 (Yes) closes the dialog.
    ''' </summary>
    Public Ok As Boolean = False
    Public Sub New(ByVal message As String)

        ' This call is required by the designer.
        InitializeComponent()

        label1.Text = message
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        Ok = True
        Me.Close()
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
