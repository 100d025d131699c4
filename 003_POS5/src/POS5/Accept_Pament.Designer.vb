Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Accept_Pament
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
        Me.label5 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textBox3 = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.textBox4 = New System.Windows.Forms.TextBox()
        Me.checkBox1 = New System.Windows.Forms.CheckBox()
        Me.checkBox2 = New System.Windows.Forms.CheckBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(12, 18)
        Me.label1.Text = "Amount Due"
        Me.label1.Name = "label1"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label5.Location = New System.Drawing.Point(128, 14)
        Me.label5.Text = "0.00"
        Me.label5.Name = "label5"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(12, 48)
        Me.label3.Text = "Tax"
        Me.label3.Name = "label3"
        '
        'textBox3
        '
        Me.textBox3.Location = New System.Drawing.Point(130, 45)
        Me.textBox3.Size = New System.Drawing.Size(218, 20)
        Me.textBox3.Name = "textBox3"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 78)
        Me.label2.Text = "Amount Given"
        Me.label2.Name = "label2"
        '
        'textBox2
        '
        Me.textBox2.Location = New System.Drawing.Point(130, 75)
        Me.textBox2.Size = New System.Drawing.Size(218, 20)
        Me.textBox2.Name = "textBox2"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(12, 108)
        Me.label4.Text = "Change"
        Me.label4.Name = "label4"
        '
        'textBox4
        '
        Me.textBox4.Location = New System.Drawing.Point(130, 105)
        Me.textBox4.Size = New System.Drawing.Size(218, 20)
        Me.textBox4.ReadOnly = True
        Me.textBox4.Name = "textBox4"
        '
        'checkBox1
        '
        Me.checkBox1.AutoSize = True
        Me.checkBox1.Location = New System.Drawing.Point(130, 135)
        Me.checkBox1.Text = "Print receipt"
        Me.checkBox1.Name = "checkBox1"
        '
        'checkBox2
        '
        Me.checkBox2.AutoSize = True
        Me.checkBox2.Location = New System.Drawing.Point(250, 135)
        Me.checkBox2.Text = "Preview"
        Me.checkBox2.Name = "checkBox2"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(154, 166)
        Me.button1.Size = New System.Drawing.Size(94, 32)
        Me.button1.Text = "OK"
        Me.button1.UseVisualStyleBackColor = True
        Me.button1.Name = "button1"
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(254, 166)
        Me.button2.Size = New System.Drawing.Size(94, 32)
        Me.button2.Text = "Cancel"
        Me.button2.UseVisualStyleBackColor = True
        Me.button2.Name = "button2"
        '
        'Accept_Pament
        '
        Me.AcceptButton = Me.button1
        Me.CancelButton = Me.button2
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 210)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.checkBox2)
        Me.Controls.Add(Me.checkBox1)
        Me.Controls.Add(Me.textBox4)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.textBox2)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.textBox3)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Accept_Pament"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Payment"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Public WithEvents textBox2 As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Public WithEvents textBox3 As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Public WithEvents textBox4 As System.Windows.Forms.TextBox
    Private WithEvents checkBox1 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox2 As System.Windows.Forms.CheckBox
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
End Class
End Namespace
