Namespace POS5
Public Class AddVariantValue
    ''' <summary>
    ''' The value shown for editing; replaced by the typed text only on OK.
    ''' </summary>
    Public value As String = ""
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub AddVariantValueLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        textBox1.Text = value
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        value = textBox1.Text
        OK = True
        Me.Close()
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
