Namespace POS5
Partial Class securityItem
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
	
	Private linkLabel2 As System.Windows.Forms.LinkLabel
	Private linkLabel1 As System.Windows.Forms.LinkLabel
	Public checkBox1 As System.Windows.Forms.CheckBox
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.checkBox1 = New System.Windows.Forms.CheckBox()
		Me.linkLabel1 = New System.Windows.Forms.LinkLabel()
		Me.linkLabel2 = New System.Windows.Forms.LinkLabel()
		Me.SuspendLayout()
		'
		'checkBox1
		'
		Me.checkBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
		            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.checkBox1.BackColor = System.Drawing.Color.Transparent
		Me.checkBox1.Location = New System.Drawing.Point(10, 0)
		Me.checkBox1.Name = "checkBox1"
		Me.checkBox1.Size = New System.Drawing.Size(372, 25)
		Me.checkBox1.TabIndex = 0
		Me.checkBox1.Text = "checkBox1g"
		Me.checkBox1.UseVisualStyleBackColor = False
		AddHandler Me.checkBox1.Click, AddressOf Me.CheckBox1Click
		'
		'linkLabel1
		'
		Me.linkLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
		            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.linkLabel1.Location = New System.Drawing.Point(10, 43)
		Me.linkLabel1.Name = "linkLabel1"
		Me.linkLabel1.Size = New System.Drawing.Size(408, 26)
		Me.linkLabel1.TabIndex = 1
		Me.linkLabel1.TabStop = True
		Me.linkLabel1.Text = "Add Item"
		AddHandler Me.linkLabel1.LinkClicked, AddressOf Me.LinkLabel1LinkClicked
		'
		'linkLabel2
		'
		Me.linkLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.linkLabel2.Location = New System.Drawing.Point(387, 1)
		Me.linkLabel2.Name = "linkLabel2"
		Me.linkLabel2.Size = New System.Drawing.Size(35, 24)
		Me.linkLabel2.TabIndex = 2
		Me.linkLabel2.TabStop = True
		Me.linkLabel2.Text = "Edit"
		AddHandler Me.linkLabel2.LinkClicked, AddressOf Me.LinkLabel2LinkClicked
		'
		'securityItem
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8F, 21F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.linkLabel2)
		Me.Controls.Add(Me.linkLabel1)
		Me.Controls.Add(Me.checkBox1)
		Me.Font = New System.Drawing.Font("Segoe UI Light", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.Name = "securityItem"
		Me.Size = New System.Drawing.Size(426, 25)
		AddHandler Load, AddressOf Me.SecurityItemLoad
		Me.ResumeLayout(False)
	End Sub
End Class
End Namespace
