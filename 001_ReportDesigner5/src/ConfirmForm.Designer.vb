Partial Class ConfirmForm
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
	
	Public Msg As System.Windows.Forms.Label
	Public Btn_cancel As System.Windows.Forms.Button
	Public Btn_OK As System.Windows.Forms.Button
	Private panel1 As System.Windows.Forms.Panel
	
	Private Sub InitializeComponent()
		Me.Msg = New System.Windows.Forms.Label()
		Me.Btn_cancel = New System.Windows.Forms.Button()
		Me.Btn_OK = New System.Windows.Forms.Button()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.panel1.SuspendLayout
		Me.SuspendLayout
		'Msg
		'
		Me.Msg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.Msg.Font = New System.Drawing.Font("Calibri Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Msg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.Msg.Location = New System.Drawing.Point(21, 27)
		Me.Msg.Name = "Msg"
		Me.Msg.Size = New System.Drawing.Size(688, 83)
		Me.Msg.TabIndex = 0
		Me.Msg.Text = "label1"
		'Btn_cancel
		'
		Me.Btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.Btn_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Btn_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Btn_cancel.ForeColor = System.Drawing.Color.Red
		Me.Btn_cancel.Location = New System.Drawing.Point(531, 114)
		Me.Btn_cancel.Name = "Btn_cancel"
		Me.Btn_cancel.Size = New System.Drawing.Size(84, 35)
		Me.Btn_cancel.TabIndex = 1
		Me.Btn_cancel.Text = "Cancel"
		Me.Btn_cancel.UseVisualStyleBackColor = true
		AddHandler Me.Btn_cancel.Click, AddressOf Me.Button1Click
		'Btn_OK
		'
		Me.Btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.Btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Btn_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer))
		Me.Btn_OK.Location = New System.Drawing.Point(625, 114)
		Me.Btn_OK.Name = "Btn_OK"
		Me.Btn_OK.Size = New System.Drawing.Size(84, 35)
		Me.Btn_OK.TabIndex = 1
		Me.Btn_OK.Text = "OK"
		Me.Btn_OK.UseVisualStyleBackColor = true
		AddHandler Me.Btn_OK.Click, AddressOf Me.Button2Click
		'panel1
		'
		Me.panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
		Me.panel1.Controls.Add(Me.Btn_OK)
		Me.panel1.Controls.Add(Me.Btn_cancel)
		Me.panel1.Controls.Add(Me.Msg)
		Me.panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.panel1.Location = New System.Drawing.Point(0, 0)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(722, 164)
		Me.panel1.TabIndex = 2
		'ConfirmForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(722, 164)
		Me.Controls.Add(Me.panel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "ConfirmForm"
		Me.ShowIcon = false
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "ConfirmForm"
		AddHandler Load, AddressOf Me.ConfirmFormLoad
		Me.panel1.ResumeLayout(false)
		Me.ResumeLayout(false)
	End Sub
End Class
