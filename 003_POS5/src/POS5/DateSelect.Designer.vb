Namespace POS5
Partial Class DateSelect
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.button2 = New System.Windows.Forms.Button
        Me.button1 = New System.Windows.Forms.Button
        Me.panel1 = New System.Windows.Forms.Panel
        Me.label3 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.label22 = New System.Windows.Forms.Label
        Me.dateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.label21 = New System.Windows.Forms.Label
        Me.dateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.comboBox2 = New System.Windows.Forms.ComboBox
        Me.comboBox1 = New System.Windows.Forms.ComboBox
        Me.label2 = New System.Windows.Forms.Label
        Me.panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'button2
        '
        Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button2.Location = New System.Drawing.Point(342, 246)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(92, 41)
        Me.button2.TabIndex = 13
        Me.button2.Text = "Print"
        Me.button2.UseVisualStyleBackColor = False
        '
        'button1
        '
        Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button1.Location = New System.Drawing.Point(226, 246)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(92, 41)
        Me.button1.TabIndex = 14
        Me.button1.Text = "Cancel"
        Me.button1.UseVisualStyleBackColor = False
        '
        'panel1
        '
        Me.panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel1.BackColor = System.Drawing.SystemColors.Control
        Me.panel1.Controls.Add(Me.label3)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.label22)
        Me.panel1.Controls.Add(Me.dateTimePicker2)
        Me.panel1.Controls.Add(Me.label21)
        Me.panel1.Controls.Add(Me.dateTimePicker1)
        Me.panel1.Controls.Add(Me.comboBox2)
        Me.panel1.Controls.Add(Me.comboBox1)
        Me.panel1.Controls.Add(Me.button2)
        Me.panel1.Controls.Add(Me.button1)
        Me.panel1.Location = New System.Drawing.Point(2, 33)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(461, 308)
        Me.panel1.TabIndex = 15
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Segoe UI Light", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(10, 24)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(102, 37)
        Me.label3.TabIndex = 20
        Me.label3.Text = "Employee"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(25, 82)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(87, 37)
        Me.label1.TabIndex = 20
        Me.label1.Text = "Range"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label22
        '
        Me.label22.Font = New System.Drawing.Font("Segoe UI Light", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label22.Location = New System.Drawing.Point(44, 181)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(65, 28)
        Me.label22.TabIndex = 19
        Me.label22.Text = "To"
        Me.label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dateTimePicker2
        '
        Me.dateTimePicker2.CustomFormat = "yyy-MM-dd hh:mm tt"
        Me.dateTimePicker2.Enabled = False
        Me.dateTimePicker2.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTimePicker2.Location = New System.Drawing.Point(112, 183)
        Me.dateTimePicker2.Name = "dateTimePicker2"
        Me.dateTimePicker2.Size = New System.Drawing.Size(320, 34)
        Me.dateTimePicker2.TabIndex = 18
        '
        'label21
        '
        Me.label21.Font = New System.Drawing.Font("Segoe UI Light", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label21.Location = New System.Drawing.Point(25, 138)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(84, 28)
        Me.label21.TabIndex = 17
        Me.label21.Text = "From"
        Me.label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dateTimePicker1
        '
        Me.dateTimePicker1.CustomFormat = "yyy-MM-dd hh:mm tt"
        Me.dateTimePicker1.Enabled = False
        Me.dateTimePicker1.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTimePicker1.Location = New System.Drawing.Point(112, 139)
        Me.dateTimePicker1.Name = "dateTimePicker1"
        Me.dateTimePicker1.Size = New System.Drawing.Size(322, 34)
        Me.dateTimePicker1.TabIndex = 16
        '
        'comboBox2
        '
        Me.comboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox2.Font = New System.Drawing.Font("Segoe UI Light", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBox2.FormattingEnabled = True
        Me.comboBox2.Location = New System.Drawing.Point(112, 24)
        Me.comboBox2.Name = "comboBox2"
        Me.comboBox2.Size = New System.Drawing.Size(320, 38)
        Me.comboBox2.TabIndex = 15
        '
        'comboBox1
        '
        Me.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox1.Font = New System.Drawing.Font("Segoe UI Light", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(112, 82)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(320, 38)
        Me.comboBox1.TabIndex = 15
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Segoe UI Light", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(11, 0)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(421, 29)
        Me.label2.TabIndex = 16
        Me.label2.Text = "Date Range Select"
        '
        'DateSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(465, 344)
        Me.ControlBox = False
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.panel1)
        Me.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "DateSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Date Select"
        Me.panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents comboBox2 As System.Windows.Forms.ComboBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents dateTimePicker1 As System.Windows.Forms.DateTimePicker
    Private WithEvents label21 As System.Windows.Forms.Label
    Private WithEvents dateTimePicker2 As System.Windows.Forms.DateTimePicker
    Private WithEvents label22 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents comboBox1 As System.Windows.Forms.ComboBox
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
End Class
End Namespace
