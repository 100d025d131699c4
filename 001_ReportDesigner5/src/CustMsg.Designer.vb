Partial Class CustMsg
	Inherits System.Windows.Forms.Form

	Private components As System.ComponentModel.IContainer

	Protected Overrides Sub Dispose(disposing As Boolean)
		If disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Public msg As System.Windows.Forms.Label
	Public button1 As System.Windows.Forms.Button
	Public button2 As System.Windows.Forms.Button
	Public button3 As System.Windows.Forms.Button

	Private Sub InitializeComponent()
		Me.msg = New System.Windows.Forms.Label()
		Me.button1 = New System.Windows.Forms.Button()
		Me.button2 = New System.Windows.Forms.Button()
		Me.button3 = New System.Windows.Forms.Button()
		Me.SuspendLayout
		'msg
		'
		Me.msg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.msg.Location = New System.Drawing.Point(12, 12)
		Me.msg.Name = "msg"
		Me.msg.Size = New System.Drawing.Size(436, 70)
		Me.msg.TabIndex = 0
		Me.msg.Text = "label1"
		'button1
		'
		Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button1.Location = New System.Drawing.Point(288, 90)
		Me.button1.Name = "button1"
		Me.button1.Size = New System.Drawing.Size(75, 30)
		Me.button1.TabIndex = 2
		Me.button1.Text = "No"
		AddHandler Me.button1.Click, AddressOf Me.Button1Click
		'button2
		'
		Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button2.Location = New System.Drawing.Point(207, 90)
		Me.button2.Name = "button2"
		Me.button2.Size = New System.Drawing.Size(75, 30)
		Me.button2.TabIndex = 1
		Me.button2.Text = "Yes"
		AddHandler Me.button2.Click, AddressOf Me.Button2Click
		'button3
		'
		Me.button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.button3.Location = New System.Drawing.Point(369, 90)
		Me.button3.Name = "button3"
		Me.button3.Size = New System.Drawing.Size(75, 30)
		Me.button3.TabIndex = 3
		Me.button3.Text = "Cancel"
		AddHandler Me.button3.Click, AddressOf Me.Button3Click
		'CustMsg
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(460, 132)
		Me.Controls.Add(Me.msg)
		Me.Controls.Add(Me.button2)
		Me.Controls.Add(Me.button1)
		Me.Controls.Add(Me.button3)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "CustMsg"
		Me.ShowIcon = false
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Confirm"
		Me.ResumeLayout(false)
	End Sub
End Class
