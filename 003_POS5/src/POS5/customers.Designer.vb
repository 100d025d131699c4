Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class customers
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
        Me.label1 = New System.Windows.Forms.Label()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button1 = New System.Windows.Forms.Button()
        Me.dataGridView1 = New System.Windows.Forms.DataGridView()
        Me.pagination1 = New POS5.pagination()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.checkBox1 = New System.Windows.Forms.CheckBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.button3 = New System.Windows.Forms.Button()
        Me.panel3 = New System.Windows.Forms.Panel()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.label1.Location = New System.Drawing.Point(8, 8)
        Me.label1.Name = "label1"
        Me.label1.Text = "Customers"
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(8, 44)
        Me.textBox1.Size = New System.Drawing.Size(260, 20)
        Me.textBox1.Name = "textBox1"
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(274, 40)
        Me.button2.Size = New System.Drawing.Size(74, 28)
        Me.button2.Text = "Search"
        Me.button2.UseVisualStyleBackColor = True
        Me.button2.Name = "button2"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(354, 40)
        Me.button1.Size = New System.Drawing.Size(74, 28)
        Me.button1.Text = "Add"
        Me.button1.UseVisualStyleBackColor = True
        Me.button1.Name = "button1"
        '
        'dataGridView1
        '
        Me.dataGridView1.AllowUserToAddRows = False
        Me.dataGridView1.AllowUserToDeleteRows = False
        Me.dataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView1.Location = New System.Drawing.Point(8, 76)
        Me.dataGridView1.MultiSelect = False
        Me.dataGridView1.ReadOnly = True
        Me.dataGridView1.RowHeadersVisible = False
        Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView1.Size = New System.Drawing.Size(420, 200)
        Me.dataGridView1.Name = "dataGridView1"
        '
        'pagination1
        '
        Me.pagination1.Location = New System.Drawing.Point(8, 280)
        Me.pagination1.Name = "pagination1"
        '
        'panel2
        '
        Me.panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel2.Controls.Add(Me.button3)
        Me.panel2.Controls.Add(Me.label3)
        Me.panel2.Controls.Add(Me.checkBox1)
        Me.panel2.Controls.Add(Me.textBox2)
        Me.panel2.Controls.Add(Me.label2)
        Me.panel2.Location = New System.Drawing.Point(440, 76)
        Me.panel2.Size = New System.Drawing.Size(350, 230)
        Me.panel2.Name = "panel2"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(0, 4)
        Me.label2.Name = "label2"
        Me.label2.Text = "Name"
        '
        'textBox2
        '
        Me.textBox2.Location = New System.Drawing.Point(60, 0)
        Me.textBox2.Size = New System.Drawing.Size(280, 20)
        Me.textBox2.Name = "textBox2"
        '
        'checkBox1
        '
        Me.checkBox1.AutoSize = True
        Me.checkBox1.Location = New System.Drawing.Point(60, 30)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Text = "Active"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(0, 196)
        Me.label3.Name = "label3"
        Me.label3.Text = "New"
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(246, 190)
        Me.button3.Size = New System.Drawing.Size(94, 32)
        Me.button3.Text = "Save"
        Me.button3.UseVisualStyleBackColor = True
        Me.button3.Name = "button3"
        '
        'panel3
        '
        Me.panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel3.Location = New System.Drawing.Point(8, 316)
        Me.panel3.Size = New System.Drawing.Size(784, 240)
        Me.panel3.Name = "panel3"
        '
        'customers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Size = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.pagination1)
        Me.Controls.Add(Me.dataGridView1)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.label1)
        Me.Name = "customers"
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents button1 As System.Windows.Forms.Button
    Public WithEvents dataGridView1 As System.Windows.Forms.DataGridView
    Public WithEvents pagination1 As POS5.pagination
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents label2 As System.Windows.Forms.Label
    Public WithEvents textBox2 As System.Windows.Forms.TextBox
    Public WithEvents checkBox1 As System.Windows.Forms.CheckBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents panel3 As System.Windows.Forms.Panel
End Class
End Namespace
