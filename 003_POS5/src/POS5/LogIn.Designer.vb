Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogIn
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
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.textBox3 = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.textBox4 = New System.Windows.Forms.TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.textBox5 = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.textBox6 = New System.Windows.Forms.TextBox()
        Me.label12 = New System.Windows.Forms.Label()
        Me.numericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button3 = New System.Windows.Forms.Button()
        Me.label13 = New System.Windows.Forms.Label()
        Me.label14 = New System.Windows.Forms.Label()
        Me.radioButton1 = New System.Windows.Forms.RadioButton()
        Me.radioButton2 = New System.Windows.Forms.RadioButton()
        Me.label15 = New System.Windows.Forms.Label()
        Me.textBox7 = New System.Windows.Forms.TextBox()
        Me.label16 = New System.Windows.Forms.Label()
        Me.textBox8 = New System.Windows.Forms.TextBox()
        Me.button4 = New System.Windows.Forms.Button()
        Me.label17 = New System.Windows.Forms.Label()
        Me.textBox9 = New System.Windows.Forms.TextBox()
        Me.button5 = New System.Windows.Forms.Button()
        Me.button6 = New System.Windows.Forms.Button()
        Me.label18 = New System.Windows.Forms.Label()
        Me.pictureBox3 = New System.Windows.Forms.PictureBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.OnlineLabel = New System.Windows.Forms.Label()
        CType(Me.numericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.label2)
        Me.panel1.Controls.Add(Me.textBox1)
        Me.panel1.Controls.Add(Me.label3)
        Me.panel1.Controls.Add(Me.textBox2)
        Me.panel1.Controls.Add(Me.button1)
        Me.panel1.Controls.Add(Me.label9)
        Me.panel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.panel1.BackColor = System.Drawing.Color.White
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel1.Location = New System.Drawing.Point(220, 110)
        Me.panel1.Size = New System.Drawing.Size(360, 250)
        Me.panel1.Name = "panel1"
        '
        'panel3
        '
        Me.panel3.Controls.Add(Me.label4)
        Me.panel3.Controls.Add(Me.label5)
        Me.panel3.Controls.Add(Me.textBox3)
        Me.panel3.Controls.Add(Me.label6)
        Me.panel3.Controls.Add(Me.textBox4)
        Me.panel3.Controls.Add(Me.label7)
        Me.panel3.Controls.Add(Me.textBox5)
        Me.panel3.Controls.Add(Me.label8)
        Me.panel3.Controls.Add(Me.textBox6)
        Me.panel3.Controls.Add(Me.label12)
        Me.panel3.Controls.Add(Me.numericUpDown1)
        Me.panel3.Controls.Add(Me.button2)
        Me.panel3.Controls.Add(Me.button3)
        Me.panel3.Controls.Add(Me.label13)
        Me.panel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.panel3.BackColor = System.Drawing.Color.White
        Me.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel3.Location = New System.Drawing.Point(220, 80)
        Me.panel3.Size = New System.Drawing.Size(360, 310)
        Me.panel3.Visible = False
        Me.panel3.Name = "panel3"
        '
        'panel4
        '
        Me.panel4.Controls.Add(Me.label14)
        Me.panel4.Controls.Add(Me.radioButton1)
        Me.panel4.Controls.Add(Me.radioButton2)
        Me.panel4.Controls.Add(Me.label15)
        Me.panel4.Controls.Add(Me.textBox7)
        Me.panel4.Controls.Add(Me.label16)
        Me.panel4.Controls.Add(Me.textBox8)
        Me.panel4.Controls.Add(Me.button4)
        Me.panel4.Controls.Add(Me.label17)
        Me.panel4.Controls.Add(Me.textBox9)
        Me.panel4.Controls.Add(Me.button5)
        Me.panel4.Controls.Add(Me.button6)
        Me.panel4.Controls.Add(Me.label18)
        Me.panel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.panel4.BackColor = System.Drawing.Color.White
        Me.panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel4.Location = New System.Drawing.Point(220, 80)
        Me.panel4.Size = New System.Drawing.Size(360, 310)
        Me.panel4.Visible = False
        Me.panel4.Name = "panel4"
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.pictureBox3)
        Me.panel2.Controls.Add(Me.label10)
        Me.panel2.Controls.Add(Me.label11)
        Me.panel2.Controls.Add(Me.OnlineLabel)
        Me.panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panel2.BackColor = System.Drawing.Color.LightGray
        Me.panel2.Location = New System.Drawing.Point(0, 474)
        Me.panel2.Size = New System.Drawing.Size(800, 26)
        Me.panel2.Name = "panel2"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(18, 14)
        Me.label1.Text = "Login Panel"
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.label1.Name = "label1"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(20, 70)
        Me.label2.Text = "Username"
        Me.label2.Name = "label2"
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(110, 67)
        Me.textBox1.Size = New System.Drawing.Size(220, 20)
        Me.textBox1.TabIndex = 0
        Me.textBox1.Name = "textBox1"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(20, 106)
        Me.label3.Text = "Password"
        Me.label3.Name = "label3"
        '
        'textBox2
        '
        Me.textBox2.Location = New System.Drawing.Point(110, 103)
        Me.textBox2.Size = New System.Drawing.Size(220, 20)
        Me.textBox2.UseSystemPasswordChar = True
        Me.textBox2.TabIndex = 1
        Me.textBox2.Name = "textBox2"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(236, 140)
        Me.button1.Size = New System.Drawing.Size(94, 32)
        Me.button1.Text = "Login"
        Me.button1.UseVisualStyleBackColor = True
        Me.button1.TabIndex = 2
        Me.button1.Name = "button1"
        '
        'label9
        '
        Me.label9.ForeColor = System.Drawing.Color.Red
        Me.label9.Location = New System.Drawing.Point(20, 185)
        Me.label9.Size = New System.Drawing.Size(318, 50)
        Me.label9.Name = "label9"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(18, 14)
        Me.label4.Text = "Connection Settings"
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.label4.Name = "label4"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(20, 55)
        Me.label5.Text = "Server"
        Me.label5.Name = "label5"
        '
        'textBox3
        '
        Me.textBox3.Location = New System.Drawing.Point(150, 52)
        Me.textBox3.Size = New System.Drawing.Size(180, 20)
        Me.textBox3.TabIndex = 0
        Me.textBox3.Name = "textBox3"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(20, 87)
        Me.label6.Text = "User"
        Me.label6.Name = "label6"
        '
        'textBox4
        '
        Me.textBox4.Location = New System.Drawing.Point(150, 84)
        Me.textBox4.Size = New System.Drawing.Size(180, 20)
        Me.textBox4.TabIndex = 1
        Me.textBox4.Name = "textBox4"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(20, 119)
        Me.label7.Text = "Password"
        Me.label7.Name = "label7"
        '
        'textBox5
        '
        Me.textBox5.Location = New System.Drawing.Point(150, 116)
        Me.textBox5.Size = New System.Drawing.Size(180, 20)
        Me.textBox5.TabIndex = 2
        Me.textBox5.UseSystemPasswordChar = True
        Me.textBox5.Name = "textBox5"
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(20, 151)
        Me.label8.Text = "Database"
        Me.label8.Name = "label8"
        '
        'textBox6
        '
        Me.textBox6.Location = New System.Drawing.Point(150, 148)
        Me.textBox6.Size = New System.Drawing.Size(180, 20)
        Me.textBox6.TabIndex = 3
        Me.textBox6.Name = "textBox6"
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(20, 183)
        Me.label12.Text = "Connection Timeout"
        Me.label12.Name = "label12"
        '
        'numericUpDown1
        '
        Me.numericUpDown1.Location = New System.Drawing.Point(150, 180)
        Me.numericUpDown1.Size = New System.Drawing.Size(80, 20)
        Me.numericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDown1.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numericUpDown1.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.numericUpDown1.TabIndex = 4
        Me.numericUpDown1.Name = "numericUpDown1"
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(136, 222)
        Me.button2.Size = New System.Drawing.Size(94, 32)
        Me.button2.Text = "Connect"
        Me.button2.UseVisualStyleBackColor = True
        Me.button2.TabIndex = 5
        Me.button2.Name = "button2"
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(236, 222)
        Me.button3.Size = New System.Drawing.Size(94, 32)
        Me.button3.Text = "Cancel"
        Me.button3.UseVisualStyleBackColor = True
        Me.button3.TabIndex = 6
        Me.button3.Name = "button3"
        '
        'label13
        '
        Me.label13.ForeColor = System.Drawing.Color.Red
        Me.label13.Location = New System.Drawing.Point(20, 262)
        Me.label13.Size = New System.Drawing.Size(318, 40)
        Me.label13.Name = "label13"
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(18, 14)
        Me.label14.Text = "Database Restore"
        Me.label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.label14.Name = "label14"
        '
        'radioButton1
        '
        Me.radioButton1.AutoSize = True
        Me.radioButton1.Checked = True
        Me.radioButton1.Location = New System.Drawing.Point(22, 52)
        Me.radioButton1.Text = "From Backup"
        Me.radioButton1.TabIndex = 0
        Me.radioButton1.Name = "radioButton1"
        '
        'radioButton2
        '
        Me.radioButton2.AutoSize = True
        Me.radioButton2.Location = New System.Drawing.Point(170, 52)
        Me.radioButton2.Text = "New Database"
        Me.radioButton2.TabIndex = 1
        Me.radioButton2.Name = "radioButton2"
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(20, 89)
        Me.label15.Text = "Database"
        Me.label15.Name = "label15"
        '
        'textBox7
        '
        Me.textBox7.Location = New System.Drawing.Point(130, 86)
        Me.textBox7.Size = New System.Drawing.Size(200, 20)
        Me.textBox7.TabIndex = 2
        Me.textBox7.Name = "textBox7"
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Location = New System.Drawing.Point(20, 121)
        Me.label16.Text = "Backup File"
        Me.label16.Name = "label16"
        '
        'textBox8
        '
        Me.textBox8.Location = New System.Drawing.Point(130, 118)
        Me.textBox8.Size = New System.Drawing.Size(166, 20)
        Me.textBox8.TabIndex = 3
        Me.textBox8.Name = "textBox8"
        '
        'button4
        '
        Me.button4.Location = New System.Drawing.Point(300, 117)
        Me.button4.Size = New System.Drawing.Size(30, 22)
        Me.button4.Text = "..."
        Me.button4.UseVisualStyleBackColor = True
        Me.button4.TabIndex = 4
        Me.button4.Name = "button4"
        '
        'label17
        '
        Me.label17.AutoSize = True
        Me.label17.Location = New System.Drawing.Point(20, 153)
        Me.label17.Text = "Encryption Key"
        Me.label17.Name = "label17"
        '
        'textBox9
        '
        Me.textBox9.Location = New System.Drawing.Point(130, 150)
        Me.textBox9.Size = New System.Drawing.Size(200, 20)
        Me.textBox9.UseSystemPasswordChar = True
        Me.textBox9.TabIndex = 5
        Me.textBox9.Name = "textBox9"
        '
        'button5
        '
        Me.button5.Location = New System.Drawing.Point(136, 222)
        Me.button5.Size = New System.Drawing.Size(94, 32)
        Me.button5.Text = "Restore"
        Me.button5.UseVisualStyleBackColor = True
        Me.button5.TabIndex = 6
        Me.button5.Name = "button5"
        '
        'button6
        '
        Me.button6.Location = New System.Drawing.Point(236, 222)
        Me.button6.Size = New System.Drawing.Size(94, 32)
        Me.button6.Text = "Cancel"
        Me.button6.UseVisualStyleBackColor = True
        Me.button6.TabIndex = 7
        Me.button6.Name = "button6"
        '
        'label18
        '
        Me.label18.ForeColor = System.Drawing.Color.Red
        Me.label18.Location = New System.Drawing.Point(20, 262)
        Me.label18.Size = New System.Drawing.Size(318, 40)
        Me.label18.Name = "label18"
        '
        'pictureBox3
        '
        Me.pictureBox3.BackColor = System.Drawing.Color.Gray
        Me.pictureBox3.Location = New System.Drawing.Point(6, 5)
        Me.pictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.pictureBox3.Name = "pictureBox3"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(28, 6)
        Me.label10.Text = "Offline"
        Me.label10.Name = "label10"
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(560, 6)
        Me.label11.Text = ""
        Me.label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label11.Name = "label11"
        '
        'OnlineLabel
        '
        Me.OnlineLabel.AutoSize = True
        Me.OnlineLabel.Location = New System.Drawing.Point(760, 3)
        Me.OnlineLabel.Text = ""
        Me.OnlineLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OnlineLabel.Font = New System.Drawing.Font("Wingdings 3", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.OnlineLabel.Name = "OnlineLabel"
        '
        'LogIn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Size = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.panel4)
        Me.Name = "LogIn"
        CType(Me.numericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.panel3.ResumeLayout(False)
        Me.panel3.PerformLayout()
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents panel3 As System.Windows.Forms.Panel
    Private WithEvents panel4 As System.Windows.Forms.Panel
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents textBox1 As System.Windows.Forms.TextBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents textBox2 As System.Windows.Forms.TextBox
    Friend WithEvents button1 As System.Windows.Forms.Button
    Public WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents textBox3 As System.Windows.Forms.TextBox
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents textBox4 As System.Windows.Forms.TextBox
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents textBox5 As System.Windows.Forms.TextBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents textBox6 As System.Windows.Forms.TextBox
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents numericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents button2 As System.Windows.Forms.Button
    Friend WithEvents button3 As System.Windows.Forms.Button
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents radioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents radioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents textBox7 As System.Windows.Forms.TextBox
    Friend WithEvents label16 As System.Windows.Forms.Label
    Friend WithEvents textBox8 As System.Windows.Forms.TextBox
    Friend WithEvents button4 As System.Windows.Forms.Button
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents textBox9 As System.Windows.Forms.TextBox
    Friend WithEvents button5 As System.Windows.Forms.Button
    Friend WithEvents button6 As System.Windows.Forms.Button
    Friend WithEvents label18 As System.Windows.Forms.Label
    Public WithEvents pictureBox3 As System.Windows.Forms.PictureBox
    Public WithEvents label10 As System.Windows.Forms.Label
    Public WithEvents label11 As System.Windows.Forms.Label
    Public WithEvents OnlineLabel As System.Windows.Forms.Label
End Class
End Namespace
