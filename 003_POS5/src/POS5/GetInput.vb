' Shows a text-prompt dialog. After it closes, the caller reads OK and Input: OK is True only if
' the text was confirmed with the second button or the Enter key, and Input then holds the text.
Namespace POS5
Public Class GetInput
    Public OK As Boolean = False, Input As String = ""
    Public Sub New()
        
        ' This call is required by the designer.
        InitializeComponent()
        ' The message label is blanked here, so a caller can set its own prompt after constructing
        ' the form.
        Msg.Text = ""
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The cancel path closes without touching OK, so OK keeps its initial False.
    ''' </summary>
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        Me.Close()
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Input = textBox1.Text
        OK = True
        Me.Close()
    End Sub

    Private Sub textBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles textBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Input = textBox1.Text
            OK = True
            Me.Close()
            ' Marking the Enter key as handled stops the text box from processing it any further.
            e.Handled = True
        End If

        If e.KeyCode = Keys.Escape Then

            Me.Close()

        End If
    End Sub

    Private Sub GetInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
