Namespace POS5
Partial Class categories
	Inherits System.Windows.Forms.UserControl
	
	''' <summary>
	''' Disposes resources used by the control.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(disposing As Boolean)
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pagination1 = New POS5.pagination
        Me.button1 = New System.Windows.Forms.Button
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.dataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.editCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.deleteCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.contextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addCategoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuStrip1.SuspendLayout()
        Me.contextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pagination1
        '
        Me.pagination1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pagination1.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pagination1.Location = New System.Drawing.Point(14, 290)
        Me.pagination1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pagination1.Name = "pagination1"
        Me.pagination1.Size = New System.Drawing.Size(365, 36)
        Me.pagination1.TabIndex = 11
        '
        'button1
        '
        Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button1.Location = New System.Drawing.Point(573, 290)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(125, 36)
        Me.button1.TabIndex = 10
        Me.button1.Text = "Add Category"
        Me.button1.UseVisualStyleBackColor = False
        AddHandler Me.button1.Click, AddressOf Me.Button1Click
        '
        'textBox1
        '
        Me.textBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textBox1.Font = New System.Drawing.Font("Segoe UI Light", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBox1.Location = New System.Drawing.Point(85, 14)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(613, 34)
        Me.textBox1.TabIndex = 14
        AddHandler Me.textBox1.TextChanged, AddressOf Me.TextBox1TextChanged
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(5, 14)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(80, 34)
        Me.label1.TabIndex = 13
        Me.label1.Text = "Search"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dataGridView1
        '
        Me.dataGridView1.AllowUserToAddRows = False
        Me.dataGridView1.AllowUserToDeleteRows = False
        Me.dataGridView1.AllowUserToResizeColumns = False
        Me.dataGridView1.AllowUserToResizeRows = False
        Me.dataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column2, Me.Column4})
        Me.dataGridView1.EnableHeadersVisualStyles = False
        Me.dataGridView1.Location = New System.Drawing.Point(9, 56)
        Me.dataGridView1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dataGridView1.MultiSelect = False
        Me.dataGridView1.Name = "dataGridView1"
        Me.dataGridView1.ReadOnly = True
        Me.dataGridView1.RowHeadersVisible = False
        Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView1.Size = New System.Drawing.Size(689, 216)
        Me.dataGridView1.TabIndex = 12
        AddHandler Me.dataGridView1.CellDoubleClick, AddressOf Me.DataGridView1CellDoubleClick
        '
        'Column1
        '
        Me.Column1.HeaderText = "Category ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 120
        '
        'Column3
        '
        Me.Column3.HeaderText = "Category Code"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Category Name"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "Item Prefix"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addCategoryToolStripMenuItem, Me.editCategoryToolStripMenuItem, Me.deleteCategoryToolStripMenuItem})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.ShowImageMargin = False
        Me.contextMenuStrip1.Size = New System.Drawing.Size(162, 76)
        '
        'addCategoryToolStripMenuItem
        '
        Me.addCategoryToolStripMenuItem.Name = "addCategoryToolStripMenuItem"
        Me.addCategoryToolStripMenuItem.Size = New System.Drawing.Size(161, 24)
        Me.addCategoryToolStripMenuItem.Text = "Add Category"
        AddHandler Me.addCategoryToolStripMenuItem.Click, AddressOf Me.Button1Click
        '
        'editCategoryToolStripMenuItem
        '
        Me.editCategoryToolStripMenuItem.Name = "editCategoryToolStripMenuItem"
        Me.editCategoryToolStripMenuItem.Size = New System.Drawing.Size(161, 24)
        Me.editCategoryToolStripMenuItem.Text = "Edit Category"
        AddHandler Me.editCategoryToolStripMenuItem.Click, AddressOf Me.EditCategoryToolStripMenuItemClick
        '
        'deleteCategoryToolStripMenuItem
        '
        Me.deleteCategoryToolStripMenuItem.Name = "deleteCategoryToolStripMenuItem"
        Me.deleteCategoryToolStripMenuItem.Size = New System.Drawing.Size(161, 24)
        Me.deleteCategoryToolStripMenuItem.Text = "Delete Category"
        AddHandler Me.deleteCategoryToolStripMenuItem.Click, AddressOf Me.DeleteCategoryToolStripMenuItemClick
        '
        'contextMenuStrip2
        '
        Me.contextMenuStrip2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.contextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addCategoryToolStripMenuItem1})
        Me.contextMenuStrip2.Name = "contextMenuStrip2"
        Me.contextMenuStrip2.ShowImageMargin = False
        Me.contextMenuStrip2.Size = New System.Drawing.Size(146, 50)
        '
        'addCategoryToolStripMenuItem1
        '
        Me.addCategoryToolStripMenuItem1.Name = "addCategoryToolStripMenuItem1"
        Me.addCategoryToolStripMenuItem1.Size = New System.Drawing.Size(145, 24)
        Me.addCategoryToolStripMenuItem1.Text = "Add Category"
        AddHandler Me.addCategoryToolStripMenuItem1.Click, AddressOf Me.Button1Click
        '
        'categories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.dataGridView1)
        Me.Controls.Add(Me.pagination1)
        Me.Controls.Add(Me.button1)
        Me.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "categories"
        Me.Size = New System.Drawing.Size(711, 338)
        AddHandler Load, AddressOf Me.CategoriesLoad
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuStrip1.ResumeLayout(False)
        Me.contextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Private addCategoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private contextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Private deleteCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private editCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private addCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private dataGridView1 As System.Windows.Forms.DataGridView
    Private label1 As System.Windows.Forms.Label
    Private textBox1 As System.Windows.Forms.TextBox
    Private button1 As System.Windows.Forms.Button
    Private pagination1 As pagination
End Class
End Namespace
