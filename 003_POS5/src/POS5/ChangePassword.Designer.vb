Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangePassword
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.label1 = New System.Windows.Forms.Label()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textBox3 = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(16, 19)
        Me.label1.Text = "Current Password"
        Me.label1.Name = "label1"
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(150, 16)
        Me.textBox1.Size = New System.Drawing.Size(190, 20)
        Me.textBox1.UseSystemPasswordChar = True
        Me.textBox1.TabIndex = 0
        Me.textBox1.Name = "textBox1"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(16, 51)
        Me.label2.Text = "New Password"
        Me.label2.Name = "label2"
        '
        'textBox2
        '
        Me.textBox2.Location = New System.Drawing.Point(150, 48)
        Me.textBox2.Size = New System.Drawing.Size(190, 20)
        Me.textBox2.UseSystemPasswordChar = True
        Me.textBox2.TabIndex = 1
        Me.textBox2.Name = "textBox2"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(16, 83)
        Me.label3.Text = "Confirm Password"
        Me.label3.Name = "label3"
        '
        'textBox3
        '
        Me.textBox3.Location = New System.Drawing.Point(150, 80)
        Me.textBox3.Size = New System.Drawing.Size(190, 20)
        Me.textBox3.UseSystemPasswordChar = True
        Me.textBox3.TabIndex = 2
        Me.textBox3.Name = "textBox3"
        '
        'label4
        '
        Me.label4.ForeColor = System.Drawing.Color.Red
        Me.label4.Location = New System.Drawing.Point(16, 110)
        Me.label4.Size = New System.Drawing.Size(324, 30)
        Me.label4.Name = "label4"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(146, 146)
        Me.button1.Size = New System.Drawing.Size(94, 32)
        Me.button1.Text = "OK"
        Me.button1.UseVisualStyleBackColor = True
        Me.button1.TabIndex = 3
        Me.button1.Name = "button1"
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(246, 146)
        Me.button2.Size = New System.Drawing.Size(94, 32)
        Me.button2.Text = "Cancel"
        Me.button2.UseVisualStyleBackColor = True
        Me.button2.TabIndex = 4
        Me.button2.Name = "button2"
        '
        'ChangePassword
        '
        Me.AcceptButton = Me.button1
        Me.CancelButton = Me.button2
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 192)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.textBox3)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.textBox2)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangePassword"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents textBox1 As System.Windows.Forms.TextBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents textBox2 As System.Windows.Forms.TextBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents textBox3 As System.Windows.Forms.TextBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents button1 As System.Windows.Forms.Button
    Friend WithEvents button2 As System.Windows.Forms.Button
End Class
End Namespace
