Namespace POS5
Partial Class sitem
	Inherits System.Windows.Forms.UserControl
	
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
	
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' This method is required for Windows Forms designer support.
	''' Do not change the method contents inside the source code editor. The Forms designer might
	''' not be able to load this method if it was changed manually.
	''' </summary>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.button1 = New System.Windows.Forms.Button()
		Me.button2 = New System.Windows.Forms.Button()
		Me.Code = New System.Windows.Forms.TextBox()
		Me.unit = New System.Windows.Forms.ComboBox()
		Me.qty = New System.Windows.Forms.TextBox()
		Me.description = New System.Windows.Forms.TextBox()
		Me.UP = New System.Windows.Forms.TextBox()
		Me.Amount = New System.Windows.Forms.TextBox()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.button3 = New System.Windows.Forms.Button()
		Me.button4 = New System.Windows.Forms.Button()
		Me.pictureBox1 = New System.Windows.Forms.PictureBox()
		Me.button5 = New System.Windows.Forms.Button()
		Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.textBox1 = New System.Windows.Forms.TextBox()
		Me.Item_Description = New System.Windows.Forms.Label()
		Me.label3 = New System.Windows.Forms.Label()
		Me.label4 = New System.Windows.Forms.Label()
		Me.ExpDates = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ExpDate = New System.Windows.Forms.DateTimePicker()
		Me.button6 = New System.Windows.Forms.Button()
		Me.button7 = New System.Windows.Forms.Button()
		Me.label1 = New System.Windows.Forms.Label()
		Me.QuatityOnHand = New System.Windows.Forms.Label()
		CType(Me.pictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'button1
		'
		Me.button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.button1.FlatAppearance.BorderSize = 0
		Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button1.ForeColor = System.Drawing.Color.Black
		Me.button1.Location = New System.Drawing.Point(1, 4)
		Me.button1.Name = "button1"
		Me.button1.Size = New System.Drawing.Size(26, 26)
		Me.button1.TabIndex = 0
		Me.button1.Text = "X"
		Me.toolTip1.SetToolTip(Me.button1, "Remove Item")
		Me.button1.UseVisualStyleBackColor = false
		'
		'button2
		'
		Me.button2.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.button2.BackColor = System.Drawing.Color.Thistle
		Me.button2.FlatAppearance.BorderColor = System.Drawing.Color.DarkOrchid
		Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button2.Font = New System.Drawing.Font("Segoe UI Light", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.button2.Location = New System.Drawing.Point(141, 39)
		Me.button2.Name = "button2"
		Me.button2.Size = New System.Drawing.Size(153, 32)
		Me.button2.TabIndex = 1
		Me.button2.Text = "Make Item a Return"
		Me.toolTip1.SetToolTip(Me.button2, "Make item a return")
		Me.button2.UseVisualStyleBackColor = false
		'
		'Code
		'
		Me.Code.BackColor = System.Drawing.Color.White
		Me.Code.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Code.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Code.ForeColor = System.Drawing.Color.Black
		Me.Code.Location = New System.Drawing.Point(34, 9)
		Me.Code.Name = "Code"
		Me.Code.ReadOnly = true
		Me.Code.Size = New System.Drawing.Size(92, 21)
		Me.Code.TabIndex = 2
		Me.Code.TabStop = false
		Me.Code.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'unit
		'
		Me.unit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.unit.BackColor = System.Drawing.Color.White
		Me.unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.unit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.unit.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.unit.FormattingEnabled = true
		Me.unit.Location = New System.Drawing.Point(438, 4)
		Me.unit.Name = "unit"
		Me.unit.Size = New System.Drawing.Size(118, 29)
		Me.unit.TabIndex = 3
		'
		'qty
		'
		Me.qty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.qty.BackColor = System.Drawing.Color.White
		Me.qty.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.qty.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.qty.Location = New System.Drawing.Point(340, 9)
		Me.qty.Name = "qty"
		Me.qty.Size = New System.Drawing.Size(92, 21)
		Me.qty.TabIndex = 4
		Me.qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'description
		'
		Me.description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.description.BackColor = System.Drawing.Color.White
		Me.description.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.description.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.description.ForeColor = System.Drawing.Color.Black
		Me.description.Location = New System.Drawing.Point(132, 9)
		Me.description.Name = "description"
		Me.description.Size = New System.Drawing.Size(202, 21)
		Me.description.TabIndex = 5
		Me.description.TabStop = false
		'
		'UP
		'
		Me.UP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.UP.BackColor = System.Drawing.Color.White
		Me.UP.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.UP.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.UP.Location = New System.Drawing.Point(562, 9)
		Me.UP.Name = "UP"
		Me.UP.Size = New System.Drawing.Size(103, 21)
		Me.UP.TabIndex = 6
		Me.UP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Amount
		'
		Me.Amount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.Amount.BackColor = System.Drawing.Color.White
		Me.Amount.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Amount.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Amount.Location = New System.Drawing.Point(671, 9)
		Me.Amount.Name = "Amount"
		Me.Amount.ReadOnly = true
		Me.Amount.Size = New System.Drawing.Size(119, 21)
		Me.Amount.TabIndex = 6
		Me.Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'panel1
		'
		Me.panel1.BackColor = System.Drawing.Color.LightGray
		Me.panel1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.panel1.Location = New System.Drawing.Point(0, 127)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(793, 1)
		Me.panel1.TabIndex = 7
		'
		'button3
		'
		Me.button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button3.BackColor = System.Drawing.Color.LightGreen
		Me.button3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer))
		Me.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button3.Font = New System.Drawing.Font("Segoe UI Semilight", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button3.ForeColor = System.Drawing.Color.Black
		Me.button3.Location = New System.Drawing.Point(326, 39)
		Me.button3.Name = "button3"
		Me.button3.Size = New System.Drawing.Size(60, 33)
		Me.button3.TabIndex = 8
		Me.button3.Text = "Qty -"
		Me.toolTip1.SetToolTip(Me.button3, "Reduce quantity")
		Me.button3.UseVisualStyleBackColor = false
		'
		'button4
		'
		Me.button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button4.BackColor = System.Drawing.Color.LightGreen
		Me.button4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer))
		Me.button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button4.Font = New System.Drawing.Font("Segoe UI Semilight", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button4.ForeColor = System.Drawing.Color.Black
		Me.button4.Location = New System.Drawing.Point(392, 39)
		Me.button4.Name = "button4"
		Me.button4.Size = New System.Drawing.Size(60, 33)
		Me.button4.TabIndex = 8
		Me.button4.Text = "Qty +"
		Me.toolTip1.SetToolTip(Me.button4, "Increase quantity")
		Me.button4.UseVisualStyleBackColor = false
		'
		'pictureBox1
		'
		Me.pictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.pictureBox1.Location = New System.Drawing.Point(679, 36)
		Me.pictureBox1.Name = "pictureBox1"
		Me.pictureBox1.Size = New System.Drawing.Size(98, 91)
		Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.pictureBox1.TabIndex = 9
		Me.pictureBox1.TabStop = false
		Me.toolTip1.SetToolTip(Me.pictureBox1, "Item image")
		'
		'button5
		'
		Me.button5.BackColor = System.Drawing.Color.LightSteelBlue
		Me.button5.FlatAppearance.BorderColor = System.Drawing.Color.Blue
		Me.button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button5.Font = New System.Drawing.Font("Segoe UI Light", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button5.Location = New System.Drawing.Point(25, 38)
		Me.button5.Name = "button5"
		Me.button5.Size = New System.Drawing.Size(81, 33)
		Me.button5.TabIndex = 10
		Me.button5.Text = "Edit Item"
		Me.toolTip1.SetToolTip(Me.button5, "Edit Item")
		Me.button5.UseVisualStyleBackColor = false
		'
		'textBox1
		'
		Me.textBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.textBox1.BackColor = System.Drawing.Color.White
		Me.textBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.textBox1.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.textBox1.Location = New System.Drawing.Point(470, 49)
		Me.textBox1.Name = "textBox1"
		Me.textBox1.ReadOnly = true
		Me.textBox1.Size = New System.Drawing.Size(118, 21)
		Me.textBox1.TabIndex = 11
		'
		'Item_Description
		'
		Me.Item_Description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.Item_Description.AutoEllipsis = true
		Me.Item_Description.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Item_Description.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer))
		Me.Item_Description.Location = New System.Drawing.Point(93, 77)
		Me.Item_Description.Name = "Item_Description"
		Me.Item_Description.Size = New System.Drawing.Size(121, 48)
		Me.Item_Description.TabIndex = 12
		Me.Item_Description.Text = "xxxxx"
		'
		'label3
		'
		Me.label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label3.ForeColor = System.Drawing.Color.Gray
		Me.label3.Location = New System.Drawing.Point(232, 88)
		Me.label3.Name = "label3"
		Me.label3.Size = New System.Drawing.Size(88, 29)
		Me.label3.TabIndex = 14
		Me.label3.Text = "Expiry Date"
		Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.label3.Visible = false
		'
		'label4
		'
		Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label4.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.label4.Location = New System.Drawing.Point(3, 81)
		Me.label4.Name = "label4"
		Me.label4.Size = New System.Drawing.Size(84, 25)
		Me.label4.TabIndex = 14
		Me.label4.Text = "Description:"
		'
		'ExpDates
		'
		Me.ExpDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!)
		Me.ExpDates.Name = "contextMenuStrip1"
		Me.ExpDates.ShowImageMargin = false
		Me.ExpDates.Size = New System.Drawing.Size(36, 4)
		'
		'ExpDate
		'
		Me.ExpDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.ExpDate.CustomFormat = "yyyy-MM-dd"
		Me.ExpDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.ExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.ExpDate.Location = New System.Drawing.Point(321, 88)
		Me.ExpDate.Name = "ExpDate"
		Me.ExpDate.Size = New System.Drawing.Size(144, 29)
		Me.ExpDate.TabIndex = 17
		Me.ExpDate.Visible = false
		'
		'button6
		'
		Me.button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button6.BackColor = System.Drawing.Color.Olive
		Me.button6.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.button6.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
		Me.button6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
		Me.button6.Location = New System.Drawing.Point(321, 87)
		Me.button6.Name = "button6"
		Me.button6.Size = New System.Drawing.Size(111, 30)
		Me.button6.TabIndex = 18
		Me.button6.Text = "0000-00-00"
		Me.button6.UseVisualStyleBackColor = false
		Me.button6.Visible = false
		'
		'button7
		'
		Me.button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button7.BackColor = System.Drawing.Color.Olive
		Me.button7.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.button7.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
		Me.button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.button7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
		Me.button7.Location = New System.Drawing.Point(431, 87)
		Me.button7.Name = "button7"
		Me.button7.Size = New System.Drawing.Size(24, 30)
		Me.button7.TabIndex = 18
		Me.button7.Text = "▼"
		Me.button7.UseVisualStyleBackColor = false
		Me.button7.Visible = false
		'
		'label1
		'
		Me.label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.label1.Location = New System.Drawing.Point(486, 89)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(33, 28)
		Me.label1.TabIndex = 19
		Me.label1.Text = "QoH:"
		'
		'QuatityOnHand
		'
		Me.QuatityOnHand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.QuatityOnHand.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.QuatityOnHand.Location = New System.Drawing.Point(523, 88)
		Me.QuatityOnHand.Name = "QuatityOnHand"
		Me.QuatityOnHand.Size = New System.Drawing.Size(142, 28)
		Me.QuatityOnHand.TabIndex = 19
		Me.QuatityOnHand.Text = "0"
		'
		'sitem
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.QuatityOnHand)
		Me.Controls.Add(Me.label1)
		Me.Controls.Add(Me.label4)
		Me.Controls.Add(Me.button6)
		Me.Controls.Add(Me.label3)
		Me.Controls.Add(Me.button7)
		Me.Controls.Add(Me.Item_Description)
		Me.Controls.Add(Me.textBox1)
		Me.Controls.Add(Me.button5)
		Me.Controls.Add(Me.button4)
		Me.Controls.Add(Me.button3)
		Me.Controls.Add(Me.panel1)
		Me.Controls.Add(Me.Amount)
		Me.Controls.Add(Me.UP)
		Me.Controls.Add(Me.description)
		Me.Controls.Add(Me.qty)
		Me.Controls.Add(Me.unit)
		Me.Controls.Add(Me.Code)
		Me.Controls.Add(Me.button2)
		Me.Controls.Add(Me.button1)
		Me.Controls.Add(Me.pictureBox1)
		Me.Controls.Add(Me.ExpDate)
		Me.Name = "sitem"
		Me.Size = New System.Drawing.Size(793, 128)
		CType(Me.pictureBox1,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)
		Me.PerformLayout
	End Sub
	Public WithEvents QuatityOnHand As System.Windows.Forms.Label
	Private WithEvents label1 As System.Windows.Forms.Label
	Public WithEvents Item_Description As System.Windows.Forms.Label
	Private WithEvents ExpDates As System.Windows.Forms.ContextMenuStrip
	Private WithEvents button7 As System.Windows.Forms.Button
	Public WithEvents button6 As System.Windows.Forms.Button
	Public WithEvents ExpDate As System.Windows.Forms.DateTimePicker
	Private WithEvents label4 As System.Windows.Forms.Label
	Private WithEvents label3 As System.Windows.Forms.Label
	Private WithEvents textBox1 As System.Windows.Forms.TextBox
	Private WithEvents toolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents button5 As System.Windows.Forms.Button
	Public WithEvents pictureBox1 As System.Windows.Forms.PictureBox
	Private WithEvents button4 As System.Windows.Forms.Button
	Private WithEvents button3 As System.Windows.Forms.Button
	Public WithEvents Code As System.Windows.Forms.TextBox
	Public WithEvents unit As System.Windows.Forms.ComboBox
	Public WithEvents qty As System.Windows.Forms.TextBox
	Public WithEvents description As System.Windows.Forms.TextBox
	Public WithEvents UP As System.Windows.Forms.TextBox
	Public WithEvents Amount As System.Windows.Forms.TextBox
	Private WithEvents panel1 As System.Windows.Forms.Panel
	Public WithEvents button2 As System.Windows.Forms.Button
	Public WithEvents button1 As System.Windows.Forms.Button
End Class
End Namespace
