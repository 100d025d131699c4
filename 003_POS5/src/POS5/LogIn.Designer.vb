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
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.label9 = New System.Windows.Forms.Label()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.pictureBox3 = New System.Windows.Forms.PictureBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.OnlineLabel = New System.Windows.Forms.Label()
        Me.panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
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
        Me.textBox2.Name = "textBox2"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(236, 140)
        Me.button1.Size = New System.Drawing.Size(94, 32)
        Me.button1.Text = "Login"
        Me.button1.UseVisualStyleBackColor = True
        Me.button1.Name = "button1"
        '
        'label9
        '
        Me.label9.ForeColor = System.Drawing.Color.Red
        Me.label9.Location = New System.Drawing.Point(20, 185)
        Me.label9.Size = New System.Drawing.Size(318, 50)
        Me.label9.Name = "label9"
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
        Me.Name = "LogIn"
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents textBox2 As System.Windows.Forms.TextBox
    Private WithEvents button1 As System.Windows.Forms.Button
    Public WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Public WithEvents pictureBox3 As System.Windows.Forms.PictureBox
    Public WithEvents label10 As System.Windows.Forms.Label
    Public WithEvents label11 As System.Windows.Forms.Label
    Public WithEvents OnlineLabel As System.Windows.Forms.Label
End Class
End Namespace
