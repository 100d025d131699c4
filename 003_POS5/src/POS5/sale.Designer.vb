Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sale
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.button2 = New System.Windows.Forms.Button()
        Me.timerx = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(12, 12)
        Me.textBox1.Size = New System.Drawing.Size(400, 20)
        Me.textBox1.Name = "textBox1"
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(694, 454)
        Me.button2.Size = New System.Drawing.Size(94, 32)
        Me.button2.Text = "Pay"
        Me.button2.UseVisualStyleBackColor = True
        Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button2.Name = "button2"
        '
        'timerx
        '
        '
        'sale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Size = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.textBox1)
        Me.Name = "sale"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents textBox1 As System.Windows.Forms.TextBox
    Public WithEvents button2 As System.Windows.Forms.Button
    Public WithEvents timerx As System.Windows.Forms.Timer
End Class
End Namespace
