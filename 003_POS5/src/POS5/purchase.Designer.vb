Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class purchase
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
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(12, 12)
        Me.textBox1.Size = New System.Drawing.Size(400, 20)
        Me.textBox1.Name = "textBox1"
        '
        'comboBox1
        '
        Me.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox1.Location = New System.Drawing.Point(430, 12)
        Me.comboBox1.Size = New System.Drawing.Size(220, 21)
        Me.comboBox1.Name = "comboBox1"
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
        'purchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Size = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.comboBox1)
        Me.Controls.Add(Me.textBox1)
        Me.Name = "purchase"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents textBox1 As System.Windows.Forms.TextBox
    Public WithEvents comboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents button2 As System.Windows.Forms.Button
End Class
End Namespace
