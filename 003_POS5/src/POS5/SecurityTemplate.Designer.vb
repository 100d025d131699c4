Namespace POS5
Partial Class SecurityTemplate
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
	Private Sub InitializeComponent()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.comboBox1 = New System.Windows.Forms.ComboBox()
		Me.label1 = New System.Windows.Forms.Label()
		Me.button2 = New System.Windows.Forms.Button()
		Me.button1 = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'panel1
		'
		Me.panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		            Or System.Windows.Forms.AnchorStyles.Left) _
		            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.panel1.AutoScroll = True
		Me.panel1.Location = New System.Drawing.Point(12, 57)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(490, 420)
		Me.panel1.TabIndex = 1
		'
		'comboBox1
		'
		Me.comboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
		            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.comboBox1.Font = New System.Drawing.Font("Segoe UI Light", 15F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.comboBox1.FormattingEnabled = True
		Me.comboBox1.Location = New System.Drawing.Point(91, 11)
		Me.comboBox1.Name = "comboBox1"
		Me.comboBox1.Size = New System.Drawing.Size(411, 36)
		Me.comboBox1.TabIndex = 2
		AddHandler Me.comboBox1.SelectionChangeCommitted, AddressOf Me.ComboBox1SelectionChangeCommitted
		'
		'label1
		'
		Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 15F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.label1.Location = New System.Drawing.Point(26, 16)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(59, 34)
		Me.label1.TabIndex = 3
		Me.label1.Text = "Role"
		'
		'button2
		'
		Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer))
		Me.button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer))
		Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button2.Location = New System.Drawing.Point(275, 495)
		Me.button2.Name = "button2"
		Me.button2.Size = New System.Drawing.Size(101, 43)
		Me.button2.TabIndex = 5
		Me.button2.Text = "Cancel"
		Me.button2.UseVisualStyleBackColor = False
		AddHandler Me.button2.Click, AddressOf Me.Button2Click
		'
		'button1
		'
		Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.button1.FlatAppearance.BorderColor = System.Drawing.Color.Lime
		Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button1.Location = New System.Drawing.Point(391, 495)
		Me.button1.Name = "button1"
		Me.button1.Size = New System.Drawing.Size(101, 43)
		Me.button1.TabIndex = 4
		Me.button1.Text = "Save"
		Me.button1.UseVisualStyleBackColor = False
		AddHandler Me.button1.Click, AddressOf Me.Button1Click
		'
		'SecurityTemplate
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8F, 21F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(514, 555)
		Me.ControlBox = False
		Me.Controls.Add(Me.button2)
		Me.Controls.Add(Me.button1)
		Me.Controls.Add(Me.label1)
		Me.Controls.Add(Me.comboBox1)
		Me.Controls.Add(Me.panel1)
		Me.Font = New System.Drawing.Font("Segoe UI Light", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.Name = "SecurityTemplate"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Security Template"
		AddHandler Load, AddressOf Me.SecurityTemplateLoad
		Me.ResumeLayout(False)
	End Sub
	Private button2 As System.Windows.Forms.Button
	Private label1 As System.Windows.Forms.Label
	Private comboBox1 As System.Windows.Forms.ComboBox
	Private panel1 As System.Windows.Forms.Panel
	Private button1 As System.Windows.Forms.Button
End Class
End Namespace
