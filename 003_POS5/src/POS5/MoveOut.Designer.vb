Namespace POS5
Partial Class MoveOut
	Inherits System.Windows.Forms.UserControl
	
	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Disposes resources used by the control.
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
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.panel2 = New System.Windows.Forms.Panel()
		Me.button2 = New System.Windows.Forms.Button()
		Me.label1 = New System.Windows.Forms.Label()
		Me.textBox1 = New System.Windows.Forms.TextBox()
		Me.panel3 = New System.Windows.Forms.Panel()
		Me.RightPad = New System.Windows.Forms.Panel()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.flowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
		Me.button4 = New System.Windows.Forms.Button()
		Me.button6 = New System.Windows.Forms.Button()
		Me.label2 = New System.Windows.Forms.Label()
		Me.label3 = New System.Windows.Forms.Label()
		Me.label4 = New System.Windows.Forms.Label()
		Me.panel4 = New System.Windows.Forms.Panel()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.label5 = New System.Windows.Forms.Label()
		Me.label6 = New System.Windows.Forms.Label()
		Me.DestinationCMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.SourceCMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
		Me.Panel5 = New System.Windows.Forms.Panel()
		Me.comboButton1 = New POS5.ComboButton()
		Me.panel2.SuspendLayout
		Me.panel3.SuspendLayout
		Me.flowLayoutPanel1.SuspendLayout
		Me.panel4.SuspendLayout
		Me.FlowLayoutPanel2.SuspendLayout
		Me.Panel5.SuspendLayout
		Me.SuspendLayout
		'
		'panel2
		'
		Me.panel2.BackColor = System.Drawing.Color.White
		Me.panel2.Controls.Add(Me.button2)
		Me.panel2.Controls.Add(Me.label1)
		Me.panel2.Controls.Add(Me.textBox1)
		Me.panel2.Dock = System.Windows.Forms.DockStyle.Top
		Me.panel2.Location = New System.Drawing.Point(0, 0)
		Me.panel2.Name = "panel2"
		Me.panel2.Size = New System.Drawing.Size(1200, 38)
		Me.panel2.TabIndex = 9
		'
		'button2
		'
		Me.button2.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.button2.BackColor = System.Drawing.Color.Thistle
		Me.button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button2.Font = New System.Drawing.Font("Segoe UI Light", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button2.Location = New System.Drawing.Point(1112, 3)
		Me.button2.Name = "button2"
		Me.button2.Size = New System.Drawing.Size(84, 33)
		Me.button2.TabIndex = 3
		Me.button2.Text = "Search"
		Me.button2.UseVisualStyleBackColor = false
		'
		'label1
		'
		Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.label1.BackColor = System.Drawing.Color.White
		Me.label1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label1.ForeColor = System.Drawing.Color.DarkGray
		Me.label1.Location = New System.Drawing.Point(46, 5)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(1010, 29)
		Me.label1.TabIndex = 2
		Me.label1.Text = "Scan Barcode/Item Code/Description"
		Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'textBox1
		'
		Me.textBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.textBox1.BackColor = System.Drawing.Color.White
		Me.textBox1.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.textBox1.Location = New System.Drawing.Point(3, 3)
		Me.textBox1.Name = "textBox1"
		Me.textBox1.Size = New System.Drawing.Size(1103, 33)
		Me.textBox1.TabIndex = 1
		'
		'panel3
		'
		Me.panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.panel3.BackColor = System.Drawing.Color.LightGray
		Me.panel3.Controls.Add(Me.RightPad)
		Me.panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.panel3.Location = New System.Drawing.Point(3, 40)
		Me.panel3.Name = "panel3"
		Me.panel3.Size = New System.Drawing.Size(1191, 34)
		Me.panel3.TabIndex = 10
		'
		'RightPad
		'
		Me.RightPad.BackColor = System.Drawing.Color.Silver
		Me.RightPad.Dock = System.Windows.Forms.DockStyle.Right
		Me.RightPad.Location = New System.Drawing.Point(1171, 0)
		Me.RightPad.Name = "RightPad"
		Me.RightPad.Size = New System.Drawing.Size(20, 34)
		Me.RightPad.TabIndex = 0
		'
		'panel1
		'
		Me.panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.panel1.AutoScroll = true
		Me.panel1.BackColor = System.Drawing.SystemColors.Control
		Me.panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.panel1.Location = New System.Drawing.Point(4, 76)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(1189, 178)
		Me.panel1.TabIndex = 8
		'
		'flowLayoutPanel1
		'
		Me.flowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.flowLayoutPanel1.Controls.Add(Me.comboButton1)
		Me.flowLayoutPanel1.Controls.Add(Me.button4)
		Me.flowLayoutPanel1.Controls.Add(Me.button6)
		Me.flowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
		Me.flowLayoutPanel1.Location = New System.Drawing.Point(845, 306)
		Me.flowLayoutPanel1.Name = "flowLayoutPanel1"
		Me.flowLayoutPanel1.Size = New System.Drawing.Size(350, 46)
		Me.flowLayoutPanel1.TabIndex = 33
		'
		'button4
		'
		Me.button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.button4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button4.Location = New System.Drawing.Point(129, 2)
		Me.button4.Margin = New System.Windows.Forms.Padding(2)
		Me.button4.Name = "button4"
		Me.button4.Size = New System.Drawing.Size(116, 37)
		Me.button4.TabIndex = 39
		Me.button4.Text = "Move List"
		Me.button4.UseVisualStyleBackColor = false
		'
		'button6
		'
		Me.button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer))
		Me.button6.FlatAppearance.BorderColor = System.Drawing.Color.Fuchsia
		Me.button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button6.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button6.Location = New System.Drawing.Point(22, 2)
		Me.button6.Margin = New System.Windows.Forms.Padding(2)
		Me.button6.Name = "button6"
		Me.button6.Size = New System.Drawing.Size(103, 37)
		Me.button6.TabIndex = 26
		Me.button6.Text = "Close"
		Me.button6.UseVisualStyleBackColor = false
		'
		'label2
		'
		Me.label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.label2.Font = New System.Drawing.Font("Calibri Light", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label2.Location = New System.Drawing.Point(984, 256)
		Me.label2.Name = "label2"
		Me.label2.Size = New System.Drawing.Size(209, 39)
		Me.label2.TabIndex = 34
		Me.label2.Text = "0"
		Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'label3
		'
		Me.label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.label3.Font = New System.Drawing.Font("Segoe UI Light", 14!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label3.Location = New System.Drawing.Point(914, 258)
		Me.label3.Name = "label3"
		Me.label3.Size = New System.Drawing.Size(66, 34)
		Me.label3.TabIndex = 35
		Me.label3.Text = "Total"
		Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'label4
		'
		Me.label4.AutoEllipsis = true
		Me.label4.BackColor = System.Drawing.Color.White
		Me.label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.label4.Font = New System.Drawing.Font("Segoe UI Light", 16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label4.Location = New System.Drawing.Point(115, 6)
		Me.label4.Name = "label4"
		Me.label4.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
		Me.label4.Size = New System.Drawing.Size(227, 35)
		Me.label4.TabIndex = 36
		'
		'panel4
		'
		Me.panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.panel4.Controls.Add(Me.Label10)
		Me.panel4.Controls.Add(Me.Label9)
		Me.panel4.Controls.Add(Me.Label8)
		Me.panel4.Controls.Add(Me.Label7)
		Me.panel4.Location = New System.Drawing.Point(3, 3)
		Me.panel4.Name = "panel4"
		Me.panel4.Size = New System.Drawing.Size(348, 101)
		Me.panel4.TabIndex = 37
		'
		'Label10
		'
		Me.Label10.Font = New System.Drawing.Font("Calibri Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label10.Location = New System.Drawing.Point(90, 44)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(225, 50)
		Me.Label10.TabIndex = 38
		'
		'Label9
		'
		Me.Label9.Font = New System.Drawing.Font("Segoe UI Light", 13!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label9.Location = New System.Drawing.Point(9, 10)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(101, 30)
		Me.Label9.TabIndex = 37
		Me.Label9.Text = "From"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.White
		Me.Label8.Font = New System.Drawing.Font("Segoe UI Light", 14!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Gray
		Me.Label8.Location = New System.Drawing.Point(315, 6)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(25, 33)
		Me.Label8.TabIndex = 36
		Me.Label8.Text = "▼"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label7
		'
		Me.Label7.AutoEllipsis = true
		Me.Label7.BackColor = System.Drawing.Color.White
		Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label7.Font = New System.Drawing.Font("Segoe UI Light", 16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label7.Location = New System.Drawing.Point(114, 5)
		Me.Label7.Name = "Label7"
		Me.Label7.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
		Me.Label7.Size = New System.Drawing.Size(227, 35)
		Me.Label7.TabIndex = 36
		'
		'Label11
		'
		Me.Label11.Font = New System.Drawing.Font("Calibri Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label11.Location = New System.Drawing.Point(116, 45)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(225, 50)
		Me.Label11.TabIndex = 38
		'
		'label5
		'
		Me.label5.Font = New System.Drawing.Font("Segoe UI Light", 13!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label5.Location = New System.Drawing.Point(8, 11)
		Me.label5.Name = "label5"
		Me.label5.Size = New System.Drawing.Size(101, 30)
		Me.label5.TabIndex = 37
		Me.label5.Text = "To"
		Me.label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'label6
		'
		Me.label6.BackColor = System.Drawing.Color.White
		Me.label6.Font = New System.Drawing.Font("Segoe UI Light", 14!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label6.ForeColor = System.Drawing.Color.Gray
		Me.label6.Location = New System.Drawing.Point(316, 7)
		Me.label6.Name = "label6"
		Me.label6.Size = New System.Drawing.Size(25, 33)
		Me.label6.TabIndex = 36
		Me.label6.Text = "▼"
		Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'DestinationCMS
		'
		Me.DestinationCMS.Font = New System.Drawing.Font("Segoe UI Light", 16!)
		Me.DestinationCMS.Name = "contextMenuStrip1"
		Me.DestinationCMS.ShowImageMargin = false
		Me.DestinationCMS.Size = New System.Drawing.Size(36, 4)
		'
		'SourceCMS
		'
		Me.SourceCMS.Font = New System.Drawing.Font("Segoe UI Light", 16!)
		Me.SourceCMS.Name = "contextMenuStrip1"
		Me.SourceCMS.ShowImageMargin = false
		Me.SourceCMS.Size = New System.Drawing.Size(36, 4)
		'
		'FlowLayoutPanel2
		'
		Me.FlowLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.FlowLayoutPanel2.Controls.Add(Me.panel4)
		Me.FlowLayoutPanel2.Controls.Add(Me.Panel5)
		Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 253)
		Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
		Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
		Me.FlowLayoutPanel2.Size = New System.Drawing.Size(714, 104)
		Me.FlowLayoutPanel2.TabIndex = 0
		'
		'Panel5
		'
		Me.Panel5.Controls.Add(Me.Label11)
		Me.Panel5.Controls.Add(Me.label5)
		Me.Panel5.Controls.Add(Me.label6)
		Me.Panel5.Controls.Add(Me.label4)
		Me.Panel5.Location = New System.Drawing.Point(357, 3)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(348, 101)
		Me.Panel5.TabIndex = 1
		'
		'comboButton1
		'
		Me.comboButton1.AutoEllipsis = true
		Me.comboButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.comboButton1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer))
		Me.comboButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.comboButton1.Font = New System.Drawing.Font("Segoe UI", 11.25!)
		Me.comboButton1.Location = New System.Drawing.Point(249, 2)
		Me.comboButton1.Margin = New System.Windows.Forms.Padding(2)
		Me.comboButton1.Name = "comboButton1"
		Me.comboButton1.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
		Me.comboButton1.Size = New System.Drawing.Size(99, 37)
		Me.comboButton1.TabIndex = 38
		Me.comboButton1.Tag = 0
		Me.comboButton1.Text = "Save"
		Me.comboButton1.UseVisualStyleBackColor = false
		Me.comboButton1.Visible = false
		'
		'MoveOut
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 20!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.label2)
		Me.Controls.Add(Me.label3)
		Me.Controls.Add(Me.flowLayoutPanel1)
		Me.Controls.Add(Me.panel2)
		Me.Controls.Add(Me.panel3)
		Me.Controls.Add(Me.panel1)
		Me.Controls.Add(Me.FlowLayoutPanel2)
		Me.Font = New System.Drawing.Font("Segoe UI Light", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.Name = "MoveOut"
		Me.Size = New System.Drawing.Size(1200, 357)
		Me.panel2.ResumeLayout(false)
		Me.panel2.PerformLayout
		Me.panel3.ResumeLayout(false)
		Me.flowLayoutPanel1.ResumeLayout(false)
		Me.panel4.ResumeLayout(false)
		Me.FlowLayoutPanel2.ResumeLayout(false)
		Me.Panel5.ResumeLayout(false)
		Me.ResumeLayout(false)
	End Sub
	Private WithEvents button4 As System.Windows.Forms.Button
	Private WithEvents comboButton1 As POS5.ComboButton
	Private WithEvents DestinationCMS As System.Windows.Forms.ContextMenuStrip
	Private WithEvents label6 As System.Windows.Forms.Label
	Private WithEvents label5 As System.Windows.Forms.Label
	Private WithEvents panel4 As System.Windows.Forms.Panel
	Private WithEvents label4 As System.Windows.Forms.Label
	Private WithEvents label3 As System.Windows.Forms.Label
	Private WithEvents label2 As System.Windows.Forms.Label
	Private WithEvents button6 As System.Windows.Forms.Button
	Private WithEvents flowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
	Private WithEvents panel1 As System.Windows.Forms.Panel
	Private WithEvents RightPad As System.Windows.Forms.Panel
	Private WithEvents panel3 As System.Windows.Forms.Panel
	Public WithEvents textBox1 As System.Windows.Forms.TextBox
	Private WithEvents label1 As System.Windows.Forms.Label
	Public WithEvents button2 As System.Windows.Forms.Button
	Private WithEvents panel2 As System.Windows.Forms.Panel
	Private WithEvents Label9 As System.Windows.Forms.Label
	Private WithEvents Label8 As System.Windows.Forms.Label
	Private WithEvents Label7 As System.Windows.Forms.Label
	Private WithEvents SourceCMS As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Panel5 As System.Windows.Forms.Panel
	Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel

End Class
End Namespace
