Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetInput
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
    Private Sub InitializeComponent()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.Msg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'textBox1
        '
        Me.textBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textBox1.Font = New System.Drawing.Font("Wingdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.textBox1.Location = New System.Drawing.Point(120, 39)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(108)
        Me.textBox1.Size = New System.Drawing.Size(228, 31)
        Me.textBox1.TabIndex = 0
        Me.textBox1.Text = "vvvv"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(26, 42)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(75, 18)
        Me.label1.TabIndex = 1
        Me.label1.Text = "Password"
        '
        'button1
        '
        Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button1.Location = New System.Drawing.Point(254, 88)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(94, 44)
        Me.button1.TabIndex = 2
        Me.button1.Text = "Cancel"
        Me.button1.UseVisualStyleBackColor = False
        '
        'button2
        '
        Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button2.Location = New System.Drawing.Point(143, 88)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(94, 44)
        Me.button2.TabIndex = 2
        Me.button2.Text = "OK"
        Me.button2.UseVisualStyleBackColor = False
        '
        'Msg
        '
        Me.Msg.AutoSize = True
        Me.Msg.BackColor = System.Drawing.Color.Red
        Me.Msg.ForeColor = System.Drawing.Color.White
        Me.Msg.Location = New System.Drawing.Point(123, 9)
        Me.Msg.Name = "Msg"
        Me.Msg.Size = New System.Drawing.Size(152, 18)
        Me.Msg.TabIndex = 3
        Me.Msg.Text = "Invalid Code Try again"
        '
        'GetInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 144)
        Me.Controls.Add(Me.Msg)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.textBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GetInput"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents button1 As System.Windows.Forms.Button
    Public WithEvents textBox1 As System.Windows.Forms.TextBox
    Public WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents Msg As System.Windows.Forms.Label
End Class
End Namespace
