Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inventory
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
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label8 = New System.Windows.Forms.Label()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.textBox3 = New System.Windows.Forms.TextBox()
        Me.textBox4 = New System.Windows.Forms.TextBox()
        Me.textBox5 = New System.Windows.Forms.TextBox()
        Me.textBox6 = New System.Windows.Forms.TextBox()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.comboBox2 = New System.Windows.Forms.ComboBox()
        Me.checkBox1 = New System.Windows.Forms.CheckBox()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.tabPage3 = New System.Windows.Forms.TabPage()
        Me.flowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.label9 = New System.Windows.Forms.Label()
        Me.button3 = New System.Windows.Forms.Button()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.tabControl1.SuspendLayout()
        Me.tabPage3.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(12, 15)
        Me.label1.Name = "label1"
        Me.label1.Text = "Code"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 47)
        Me.label2.Name = "label2"
        Me.label2.Text = "Barcode"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(12, 79)
        Me.label3.Name = "label3"
        Me.label3.Text = "Name"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(12, 111)
        Me.label4.Name = "label4"
        Me.label4.Text = "Description"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(400, 15)
        Me.label5.Name = "label5"
        Me.label5.Text = "Category"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(400, 47)
        Me.label6.Name = "label6"
        Me.label6.Text = "Item Type"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(400, 79)
        Me.label7.Name = "label7"
        Me.label7.Text = "Tax Code"
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(400, 111)
        Me.label8.Name = "label8"
        Me.label8.Text = "Qty on Hand"
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(110, 12)
        Me.textBox1.MaxLength = 100
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(270, 22)
        '
        'textBox2
        '
        Me.textBox2.Location = New System.Drawing.Point(110, 44)
        Me.textBox2.MaxLength = 100
        Me.textBox2.Name = "textBox2"
        Me.textBox2.Size = New System.Drawing.Size(270, 22)
        '
        'textBox3
        '
        Me.textBox3.Location = New System.Drawing.Point(110, 76)
        Me.textBox3.MaxLength = 255
        Me.textBox3.Name = "textBox3"
        Me.textBox3.Size = New System.Drawing.Size(270, 22)
        '
        'textBox4
        '
        Me.textBox4.Location = New System.Drawing.Point(110, 108)
        Me.textBox4.MaxLength = 255
        Me.textBox4.Name = "textBox4"
        Me.textBox4.Size = New System.Drawing.Size(270, 22)
        '
        'textBox5
        '
        Me.textBox5.Location = New System.Drawing.Point(500, 76)
        Me.textBox5.MaxLength = 11
        Me.textBox5.Name = "textBox5"
        Me.textBox5.Size = New System.Drawing.Size(270, 22)
        '
        'textBox6
        '
        Me.textBox6.Location = New System.Drawing.Point(500, 108)
        Me.textBox6.MaxLength = 15
        Me.textBox6.Name = "textBox6"
        Me.textBox6.Size = New System.Drawing.Size(270, 22)
        '
        'comboBox1
        '
        Me.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox1.Location = New System.Drawing.Point(500, 12)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(270, 23)
        '
        'comboBox2
        '
        Me.comboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox2.Location = New System.Drawing.Point(500, 44)
        Me.comboBox2.Name = "comboBox2"
        Me.comboBox2.Size = New System.Drawing.Size(270, 23)
        '
        'checkBox1
        '
        Me.checkBox1.AutoSize = True
        Me.checkBox1.Location = New System.Drawing.Point(500, 140)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Text = "Has expiry dates"
        Me.checkBox1.UseVisualStyleBackColor = True
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Controls.Add(Me.tabPage3)
        Me.tabControl1.Location = New System.Drawing.Point(10, 170)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(780, 420)
        '
        'tabPage1
        '
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Text = "Units and Prices"
        Me.tabPage1.UseVisualStyleBackColor = True
        '
        'tabPage2
        '
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Text = "History"
        Me.tabPage2.UseVisualStyleBackColor = True
        '
        'tabPage3
        '
        Me.tabPage3.Controls.Add(Me.flowLayoutPanel1)
        Me.tabPage3.Controls.Add(Me.panel1)
        Me.tabPage3.Name = "tabPage3"
        Me.tabPage3.Text = "Variants"
        Me.tabPage3.UseVisualStyleBackColor = True
        '
        'flowLayoutPanel1
        '
        Me.flowLayoutPanel1.AutoScroll = True
        Me.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowLayoutPanel1.Name = "flowLayoutPanel1"
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.label9)
        Me.panel1.Controls.Add(Me.button3)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(752, 44)
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(160, 14)
        Me.label9.Name = "label9"
        Me.label9.Text = "Variants apply to items of the type Variant Item."
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(6, 6)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(140, 32)
        Me.button3.Text = "Select Variants"
        Me.button3.UseVisualStyleBackColor = True
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(580, 598)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(100, 36)
        Me.button1.Text = "Save"
        Me.button1.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(690, 598)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(100, 36)
        Me.button2.Text = "Cancel"
        Me.button2.UseVisualStyleBackColor = True
        '
        'Inventory
        '
        Me.CancelButton = Me.button2
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 644)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.textBox2)
        Me.Controls.Add(Me.textBox3)
        Me.Controls.Add(Me.textBox4)
        Me.Controls.Add(Me.textBox5)
        Me.Controls.Add(Me.textBox6)
        Me.Controls.Add(Me.comboBox1)
        Me.Controls.Add(Me.comboBox2)
        Me.Controls.Add(Me.checkBox1)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.button2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Inventory"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Item"
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage3.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label8 As System.Windows.Forms.Label
    Public WithEvents textBox1 As System.Windows.Forms.TextBox
    Public WithEvents textBox2 As System.Windows.Forms.TextBox
    Public WithEvents textBox3 As System.Windows.Forms.TextBox
    Public WithEvents textBox4 As System.Windows.Forms.TextBox
    Public WithEvents textBox5 As System.Windows.Forms.TextBox
    Public WithEvents textBox6 As System.Windows.Forms.TextBox
    Public WithEvents comboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents comboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents checkBox1 As System.Windows.Forms.CheckBox
    Private WithEvents tabControl1 As System.Windows.Forms.TabControl
    Private WithEvents tabPage1 As System.Windows.Forms.TabPage
    Private WithEvents tabPage2 As System.Windows.Forms.TabPage
    Private WithEvents tabPage3 As System.Windows.Forms.TabPage
    Public WithEvents flowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
End Class
End Namespace
