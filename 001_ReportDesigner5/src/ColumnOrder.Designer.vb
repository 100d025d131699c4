Partial Class ColumnOrder
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Disposes resources used by the form.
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
	
	Private button1 As System.Windows.Forms.Button
	Private button2 As System.Windows.Forms.Button
	Private panel1 As System.Windows.Forms.Panel
	Private Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Private Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Private betterDataGridView1 As ReportDesigner5.BetterDataGridView
	
	Private Sub InitializeComponent()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.betterDataGridView1 = New ReportDesigner5.BetterDataGridView()
		Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.button2 = New System.Windows.Forms.Button()
		Me.button1 = New System.Windows.Forms.Button()
		CType(Me.betterDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit
		Me.panel1.SuspendLayout
		Me.SuspendLayout
		'betterDataGridView1
		'
		Me.betterDataGridView1.AllowDrop = true
		Me.betterDataGridView1.AllowUserToAddRows = false
		Me.betterDataGridView1.AllowUserToDeleteRows = false
		Me.betterDataGridView1.AllowUserToOrderRows = true
		Me.betterDataGridView1.AllowUserToResizeColumns = false
		Me.betterDataGridView1.AllowUserToResizeRows = false
		Me.betterDataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.betterDataGridView1.BackgroundColor = System.Drawing.Color.White
		Me.betterDataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.betterDataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.betterDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.betterDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
		Me.betterDataGridView1.EnableHeadersVisualStyles = false
		Me.betterDataGridView1.Location = New System.Drawing.Point(3, 3)
		Me.betterDataGridView1.MultiSelect = false
		Me.betterDataGridView1.Name = "betterDataGridView1"
		Me.betterDataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.betterDataGridView1.Size = New System.Drawing.Size(285, 375)
		Me.betterDataGridView1.TabIndex = 0
		'Column1
		'
		Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.Column1.HeaderText = "Header"
		Me.Column1.Name = "Column1"
		Me.Column1.ReadOnly = true
		'Column2
		'
		Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.Column2.HeaderText = "Data Field"
		Me.Column2.Name = "Column2"
		Me.Column2.ReadOnly = true
		'panel1
		'
		Me.panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.panel1.BackColor = System.Drawing.SystemColors.Control
		Me.panel1.Controls.Add(Me.button2)
		Me.panel1.Controls.Add(Me.button1)
		Me.panel1.Controls.Add(Me.betterDataGridView1)
		Me.panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.panel1.Location = New System.Drawing.Point(1, 1)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(291, 426)
		Me.panel1.TabIndex = 1
		'button2
		'
		Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer))
		Me.button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer))
		Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button2.Location = New System.Drawing.Point(208, 384)
		Me.button2.Name = "button2"
		Me.button2.Size = New System.Drawing.Size(70, 32)
		Me.button2.TabIndex = 1
		Me.button2.Text = "Cancel"
		Me.button2.UseVisualStyleBackColor = false
		AddHandler Me.button2.Click, AddressOf Me.Button2Click
		'button1
		'
		Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.button1.FlatAppearance.BorderColor = System.Drawing.Color.Cyan
		Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button1.Location = New System.Drawing.Point(134, 384)
		Me.button1.Name = "button1"
		Me.button1.Size = New System.Drawing.Size(70, 32)
		Me.button1.TabIndex = 1
		Me.button1.Text = "OK"
		Me.button1.UseVisualStyleBackColor = false
		AddHandler Me.button1.Click, AddressOf Me.Button1Click
		'ColumnOrder
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.ClientSize = New System.Drawing.Size(293, 428)
		Me.Controls.Add(Me.panel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "ColumnOrder"
		Me.ShowIcon = false
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "ColumnOrder"
		AddHandler Load, AddressOf Me.ColumnOrderLoad
		CType(Me.betterDataGridView1, System.ComponentModel.ISupportInitialize).EndInit
		Me.panel1.ResumeLayout(false)
		Me.ResumeLayout(false)
	End Sub
End Class
