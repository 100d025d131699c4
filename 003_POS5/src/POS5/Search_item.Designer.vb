Namespace POS5
Partial Class Search_item
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Disposes resources used by the form.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	''' <summary>
	''' This method is required for Windows Forms designer support.
	''' Do not change the method contents inside the source code editor. The Forms designer might
	''' not be able to load this method if it was changed manually.
	''' </summary>
	Private Sub InitializeComponent()
		Dim dataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.dataGridView1 = New System.Windows.Forms.DataGridView()
		Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.textBox1 = New System.Windows.Forms.TextBox()
		Me.button2 = New System.Windows.Forms.Button()
		Me.button1 = New System.Windows.Forms.Button()
		Me.label1 = New System.Windows.Forms.Label()
		Me.button3 = New System.Windows.Forms.Button()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.label2 = New System.Windows.Forms.Label()
		Me.pagination1 = New POS5.pagination()
		CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'dataGridView1
		'
		Me.dataGridView1.AllowUserToAddRows = False
		Me.dataGridView1.AllowUserToDeleteRows = False
		Me.dataGridView1.AllowUserToResizeColumns = False
		Me.dataGridView1.AllowUserToResizeRows = False
		Me.dataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dataGridView1.BackgroundColor = System.Drawing.Color.White
		Me.dataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		dataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		dataGridViewCellStyle8.BackColor = System.Drawing.Color.White
		dataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI Light", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		dataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
		dataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
		dataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
		dataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		dataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dataGridView1.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle8
		Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
		Me.dataGridView1.EnableHeadersVisualStyles = False
		Me.dataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.dataGridView1.Location = New System.Drawing.Point(23, 56)
		Me.dataGridView1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.dataGridView1.Name = "dataGridView1"
		Me.dataGridView1.ReadOnly = True
		Me.dataGridView1.RowHeadersVisible = False
		Me.dataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dataGridView1.Size = New System.Drawing.Size(860, 378)
		Me.dataGridView1.TabIndex = 0
		AddHandler Me.dataGridView1.CellDoubleClick, AddressOf Me.DataGridView1CellDoubleClick
		AddHandler Me.dataGridView1.SelectionChanged, AddressOf Me.DataGridView1SelectionChanged
		'
		'Column1
		'
		Me.Column1.HeaderText = "Item Code"
		Me.Column1.Name = "Column1"
		Me.Column1.ReadOnly = True
		Me.Column1.Width = 120
		'
		'Column2
		'
		Me.Column2.HeaderText = "Item name"
		Me.Column2.Name = "Column2"
		Me.Column2.ReadOnly = True
		Me.Column2.Width = 337
		'
		'Column3
		'
		Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.Column3.HeaderText = "Description"
		Me.Column3.Name = "Column3"
		Me.Column3.ReadOnly = True
		'
		'Column4
		'
		DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
		Me.Column4.DefaultCellStyle = DataGridViewCellStyle9
		Me.Column4.HeaderText = "Unit Price"
		Me.Column4.Name = "Column4"
		Me.Column4.ReadOnly = True
		'
		'textBox1
		'
		Me.textBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.textBox1.Font = New System.Drawing.Font("Segoe UI Light", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.textBox1.Location = New System.Drawing.Point(99, 14)
		Me.textBox1.Name = "textBox1"
		Me.textBox1.Size = New System.Drawing.Size(784, 34)
		Me.textBox1.TabIndex = 1
		AddHandler Me.textBox1.KeyUp, AddressOf Me.TextBox1KeyUp
		'
		'button2
		'
		Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.button2.Enabled = False
		Me.button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button2.Font = New System.Drawing.Font("Segoe UI Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.button2.ForeColor = System.Drawing.Color.Black
		Me.button2.Location = New System.Drawing.Point(799, 443)
		Me.button2.Name = "button2"
		Me.button2.Size = New System.Drawing.Size(84, 36)
		Me.button2.TabIndex = 3
		Me.button2.Text = "Select"
		Me.button2.UseVisualStyleBackColor = False
		AddHandler Me.button2.Click, AddressOf Me.Button2Click
		'
		'button1
		'
		Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button1.Font = New System.Drawing.Font("Segoe UI Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.button1.ForeColor = System.Drawing.Color.Black
		Me.button1.Location = New System.Drawing.Point(577, 443)
		Me.button1.Name = "button1"
		Me.button1.Size = New System.Drawing.Size(84, 36)
		Me.button1.TabIndex = 2
		Me.button1.Text = "Cancel"
		Me.button1.UseVisualStyleBackColor = False
		AddHandler Me.button1.Click, AddressOf Me.Button1Click
		'
		'label1
		'
		Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.label1.Location = New System.Drawing.Point(7, 15)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(86, 33)
		Me.label1.TabIndex = 4
		Me.label1.Text = "Search"
		Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'button3
		'
		Me.button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.button3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button3.Font = New System.Drawing.Font("Segoe UI Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.button3.ForeColor = System.Drawing.Color.Black
		Me.button3.Location = New System.Drawing.Point(676, 444)
		Me.button3.Name = "button3"
		Me.button3.Size = New System.Drawing.Size(106, 36)
		Me.button3.TabIndex = 9
		Me.button3.Text = "Add Item"
		Me.button3.UseVisualStyleBackColor = False
		AddHandler Me.button3.Click, AddressOf Me.Button3Click
		'
		'panel1
		'
		Me.panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.panel1.BackColor = System.Drawing.SystemColors.Control
		Me.panel1.Controls.Add(Me.pagination1)
		Me.panel1.Controls.Add(Me.button1)
		Me.panel1.Controls.Add(Me.label1)
		Me.panel1.Controls.Add(Me.button3)
		Me.panel1.Controls.Add(Me.textBox1)
		Me.panel1.Controls.Add(Me.button2)
		Me.panel1.Controls.Add(Me.dataGridView1)
		Me.panel1.Location = New System.Drawing.Point(4, 34)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(899, 491)
		Me.panel1.TabIndex = 10
		'
		'label2
		'
		Me.label2.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.label2.Location = New System.Drawing.Point(4, 3)
		Me.label2.Name = "label2"
		Me.label2.Size = New System.Drawing.Size(504, 31)
		Me.label2.TabIndex = 11
		Me.label2.Text = "Search Inventory Item"
		Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'pagination1
		'
		Me.pagination1.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pagination1.Location = New System.Drawing.Point(22, 445)
		Me.pagination1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.pagination1.Name = "pagination1"
		Me.pagination1.Size = New System.Drawing.Size(362, 35)
		Me.pagination1.TabIndex = 10
		'
		'Search_item
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(907, 530)
		Me.Controls.Add(Me.label2)
		Me.Controls.Add(Me.panel1)
		Me.Font = New System.Drawing.Font("Segoe UI Light", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.Name = "Search_item"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Search Item"
		AddHandler Load, AddressOf Me.Search_itemLoad
		CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panel1.ResumeLayout(False)
		Me.panel1.PerformLayout()
		Me.ResumeLayout(False)
		
	End Sub
	Private pagination1 As pagination
	Private Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Private Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Private label2 As System.Windows.Forms.Label
	Private panel1 As System.Windows.Forms.Panel
	Private button3 As System.Windows.Forms.Button
	Private label1 As System.Windows.Forms.Label
	Private button1 As System.Windows.Forms.Button
	Private button2 As System.Windows.Forms.Button
	Private Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Private Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Private textBox1 As System.Windows.Forms.TextBox
	Private dataGridView1 As System.Windows.Forms.DataGridView
End Class
End Namespace
