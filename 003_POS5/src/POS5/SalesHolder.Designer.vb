Namespace POS5
Partial Class SalesHolder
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
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.flowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
		Me.button2 = New System.Windows.Forms.Button()
		Me.button1 = New System.Windows.Forms.Button()
		Me.button3 = New System.Windows.Forms.Button()
		Me.button4 = New System.Windows.Forms.Button()
		Me.label1 = New System.Windows.Forms.Label()
		Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.panel1.SuspendLayout
		Me.flowLayoutPanel1.SuspendLayout
		Me.SuspendLayout
		'
		'panel1
		'
		Me.panel1.Controls.Add(Me.flowLayoutPanel1)
		Me.panel1.Controls.Add(Me.label1)
		Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.panel1.Location = New System.Drawing.Point(0, 0)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(672, 162)
		Me.panel1.TabIndex = 0
		'
		'flowLayoutPanel1
		'
		Me.flowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.flowLayoutPanel1.Controls.Add(Me.button2)
		Me.flowLayoutPanel1.Controls.Add(Me.button1)
		Me.flowLayoutPanel1.Controls.Add(Me.button3)
		Me.flowLayoutPanel1.Controls.Add(Me.button4)
		Me.flowLayoutPanel1.Location = New System.Drawing.Point(275, 3)
		Me.flowLayoutPanel1.Name = "flowLayoutPanel1"
		Me.flowLayoutPanel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.flowLayoutPanel1.Size = New System.Drawing.Size(393, 85)
		Me.flowLayoutPanel1.TabIndex = 7
		'
		'button2
		'
		Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.button2.Location = New System.Drawing.Point(345, 1)
		Me.button2.Margin = New System.Windows.Forms.Padding(1)
		Me.button2.Name = "button2"
		Me.button2.Size = New System.Drawing.Size(47, 73)
		Me.button2.TabIndex = 5
		Me.button2.Text = "More"
		Me.button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.button2.UseVisualStyleBackColor = true
		AddHandler Me.button2.Click, AddressOf Me.Button2Click
		'
		'button1
		'
		Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.button1.Location = New System.Drawing.Point(287, 1)
		Me.button1.Margin = New System.Windows.Forms.Padding(1)
		Me.button1.Name = "button1"
		Me.button1.Size = New System.Drawing.Size(56, 73)
		Me.button1.TabIndex = 5
		Me.button1.Text = "Sales receipts"
		Me.button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.toolTip1.SetToolTip(Me.button1, "Sales receipts")
		Me.button1.UseVisualStyleBackColor = true
		AddHandler Me.button1.Click, AddressOf Me.Button1Click
		'
		'button3
		'
		Me.button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.button3.Location = New System.Drawing.Point(229, 1)
		Me.button3.Margin = New System.Windows.Forms.Padding(1)
		Me.button3.Name = "button3"
		Me.button3.Size = New System.Drawing.Size(56, 73)
		Me.button3.TabIndex = 5
		Me.button3.Text = "Sale Lines"
		Me.button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.toolTip1.SetToolTip(Me.button3, "Sale Lines")
		Me.button3.UseVisualStyleBackColor = true
		AddHandler Me.button3.Click, AddressOf Me.Button3Click
		'
		'button4
		'
		Me.button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.button4.Location = New System.Drawing.Point(166, 1)
		Me.button4.Margin = New System.Windows.Forms.Padding(1)
		Me.button4.Name = "button4"
		Me.button4.Size = New System.Drawing.Size(61, 73)
		Me.button4.TabIndex = 6
		Me.button4.Text = "Move Outs"
		Me.button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.toolTip1.SetToolTip(Me.button4, "Inventory Movement between Stores")
		Me.button4.UseVisualStyleBackColor = true
		AddHandler Me.button4.Click, AddressOf Me.Button4Click
		'
		'label1
		'
		Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.label1.Location = New System.Drawing.Point(6, 3)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(263, 37)
		Me.label1.TabIndex = 4
		Me.label1.Text = "Sales"
		Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'timer1
		'
		Me.timer1.Interval = 1000
		AddHandler Me.timer1.Tick, AddressOf Me.Timer1Tick
		'
		'SalesHolder
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.panel1)
		Me.Name = "SalesHolder"
		Me.Size = New System.Drawing.Size(672, 441)
		AddHandler Load, AddressOf Me.SalesHolderLoad
		AddHandler VisibleChanged, AddressOf Me.SalesHolderVisibleChanged
		AddHandler ParentChanged, AddressOf Me.SalesHolderParentChanged
		Me.panel1.ResumeLayout(false)
		Me.flowLayoutPanel1.ResumeLayout(false)
		Me.ResumeLayout(false)
	End Sub
	Private label1 As System.Windows.Forms.Label
	Private panel1 As System.Windows.Forms.Panel
	Private flowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
	Private button4 As System.Windows.Forms.Button
	Private timer1 As System.Windows.Forms.Timer
	Private toolTip1 As System.Windows.Forms.ToolTip
	Private button3 As System.Windows.Forms.Button
	Private button2 As System.Windows.Forms.Button
	Private button1 As System.Windows.Forms.Button
End Class
End Namespace
