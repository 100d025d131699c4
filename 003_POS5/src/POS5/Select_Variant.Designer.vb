Namespace POS5
Partial Class Select_Variant
    Inherits FlatTheme

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.button3 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button1 = New System.Windows.Forms.Button()
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.editVariantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editVariantValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deleteVariantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dataGridView1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panel1.SuspendLayout
        Me.contextMenuStrip1.SuspendLayout
        Me.SuspendLayout
        '
        'dataGridView1
        '
        Me.dataGridView1.AllowUserToAddRows = false
        Me.dataGridView1.AllowUserToDeleteRows = false
        Me.dataGridView1.AllowUserToResizeColumns = false
        Me.dataGridView1.AllowUserToResizeRows = false
        Me.dataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right,System.Windows.Forms.AnchorStyles)
        Me.dataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.Column1, Me.Column2, Me.Column3})
        Me.dataGridView1.EnableHeadersVisualStyles = false
        Me.dataGridView1.Location = New System.Drawing.Point(3, 4)
        Me.dataGridView1.Name = "dataGridView1"
        Me.dataGridView1.RowHeadersVisible = false
        Me.dataGridView1.Size = New System.Drawing.Size(434, 315)
        Me.dataGridView1.TabIndex = 3
        AddHandler Me.dataGridView1.CellMouseEnter, AddressOf Me.DataGridView1CellMouseEnter
        AddHandler Me.dataGridView1.CellClick, AddressOf Me.DataGridView1CellClick
        '
        'Column4
        '
        Me.Column4.HeaderText = "vID"
        Me.Column4.Name = "Column4"
        Me.Column4.Visible = false
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = true
        Me.Column1.Width = 30
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Variant"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = true
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.HeaderText = "Values"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = true
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 250
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.button3)
        Me.panel1.Controls.Add(Me.button2)
        Me.panel1.Controls.Add(Me.button1)
        Me.panel1.Controls.Add(Me.dataGridView1)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.panel1.Location = New System.Drawing.Point(6, 30)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(439, 368)
        Me.panel1.TabIndex = 4
        '
        'button3
        '
        Me.button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.button3.Location = New System.Drawing.Point(5, 323)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(116, 38)
        Me.button3.TabIndex = 5
        Me.button3.Text = "Add Variant"
        Me.button3.UseVisualStyleBackColor = true
        AddHandler Me.button3.Click, AddressOf Me.Button3Click
        '
        'button2
        '
        Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.button2.Location = New System.Drawing.Point(357, 325)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(76, 38)
        Me.button2.TabIndex = 4
        Me.button2.Text = "Cancel"
        Me.button2.UseVisualStyleBackColor = true
        AddHandler Me.button2.Click, AddressOf Me.Button2Click
        '
        'button1
        '
        Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.button1.Location = New System.Drawing.Point(275, 325)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(76, 38)
        Me.button1.TabIndex = 4
        Me.button1.Text = "OK"
        Me.button1.UseVisualStyleBackColor = true
        AddHandler Me.button1.Click, AddressOf Me.Button1Click
        '
        'timer1
        '
        Me.timer1.Interval = 300
        AddHandler Me.timer1.Tick, AddressOf Me.Timer1Tick
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.editVariantToolStripMenuItem, Me.editVariantValuesToolStripMenuItem, Me.deleteVariantToolStripMenuItem})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.ShowImageMargin = false
        Me.contextMenuStrip1.Size = New System.Drawing.Size(165, 110)
        '
        'editVariantToolStripMenuItem
        '
        Me.editVariantToolStripMenuItem.Name = "editVariantToolStripMenuItem"
        Me.editVariantToolStripMenuItem.Size = New System.Drawing.Size(164, 28)
        Me.editVariantToolStripMenuItem.Text = "Edit Variant"
        AddHandler Me.editVariantToolStripMenuItem.Click, AddressOf Me.EditVariantToolStripMenuItemClick
        '
        'editVariantValuesToolStripMenuItem
        '
        Me.editVariantValuesToolStripMenuItem.Name = "editVariantValuesToolStripMenuItem"
        Me.editVariantValuesToolStripMenuItem.Size = New System.Drawing.Size(164, 28)
        Me.editVariantValuesToolStripMenuItem.Text = "Variant Values"
        AddHandler Me.editVariantValuesToolStripMenuItem.Click, AddressOf Me.EditVariantValuesToolStripMenuItemClick
        '
        'deleteVariantToolStripMenuItem
        '
        Me.deleteVariantToolStripMenuItem.Name = "deleteVariantToolStripMenuItem"
        Me.deleteVariantToolStripMenuItem.Size = New System.Drawing.Size(164, 28)
        Me.deleteVariantToolStripMenuItem.Text = "Delete Variant"
        AddHandler Me.deleteVariantToolStripMenuItem.Click, AddressOf Me.DeleteVariantToolStripMenuItemClick
        '
        'Select_Variant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 405)
        Me.Controls.Add(Me.panel1)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Select_Variant"
        Me.Padding = New System.Windows.Forms.Padding(6, 30, 7, 7)
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Variant"
        AddHandler Load, AddressOf Me.Select_VariantLoad
        Me.Controls.SetChildIndex(Me.panel1, 0)
        CType(Me.dataGridView1,System.ComponentModel.ISupportInitialize).EndInit
        Me.panel1.ResumeLayout(false)
        Me.contextMenuStrip1.ResumeLayout(false)
        Me.ResumeLayout(false)
    End Sub
    Private editVariantValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private deleteVariantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private editVariantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private button3 As System.Windows.Forms.Button
    Private Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private timer1 As System.Windows.Forms.Timer
    Private Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private button1 As System.Windows.Forms.Button
    Private button2 As System.Windows.Forms.Button
    Private panel1 As System.Windows.Forms.Panel
    Private Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private dataGridView1 As System.Windows.Forms.DataGridView
End Class
End Namespace
