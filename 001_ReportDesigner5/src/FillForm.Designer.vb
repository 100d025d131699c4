Partial Class FillForm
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

	Private modeBox As System.Windows.Forms.ComboBox
	Private grid As System.Windows.Forms.PropertyGrid
	Private preview As System.Windows.Forms.Panel
	Private btnOK As System.Windows.Forms.Button
	Private btnCancel As System.Windows.Forms.Button

	Private Sub InitializeComponent()
		Me.modeBox = New System.Windows.Forms.ComboBox()
		Me.grid = New System.Windows.Forms.PropertyGrid()
		Me.preview = New System.Windows.Forms.Panel()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.SuspendLayout
		'modeBox
		'
		Me.modeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.modeBox.Items.AddRange(New Object() {"One colour", "Gradient", "Hatch"})
		Me.modeBox.Location = New System.Drawing.Point(8, 8)
		Me.modeBox.Name = "modeBox"
		Me.modeBox.Size = New System.Drawing.Size(200, 21)
		Me.modeBox.TabIndex = 0
		AddHandler Me.modeBox.SelectedIndexChanged, AddressOf Me.ModeChanged
		'grid
		'
		Me.grid.HelpVisible = false
		Me.grid.ToolbarVisible = false
		Me.grid.Location = New System.Drawing.Point(8, 36)
		Me.grid.Name = "grid"
		Me.grid.Size = New System.Drawing.Size(200, 150)
		Me.grid.TabIndex = 1
		AddHandler Me.grid.PropertyValueChanged, AddressOf Me.GridChanged
		'preview
		'
		Me.preview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.preview.Location = New System.Drawing.Point(216, 8)
		Me.preview.Name = "preview"
		Me.preview.Size = New System.Drawing.Size(120, 178)
		Me.preview.TabIndex = 2
		AddHandler Me.preview.Paint, AddressOf Me.PreviewPaint
		'btnOK
		'
		Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.btnOK.Location = New System.Drawing.Point(180, 194)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(75, 26)
		Me.btnOK.TabIndex = 3
		Me.btnOK.Text = "OK"
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(261, 194)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(75, 26)
		Me.btnCancel.TabIndex = 4
		Me.btnCancel.Text = "Cancel"
		'FillForm
		'
		Me.AcceptButton = Me.btnOK
		Me.CancelButton = Me.btnCancel
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(344, 228)
		Me.Controls.Add(Me.modeBox)
		Me.Controls.Add(Me.grid)
		Me.Controls.Add(Me.preview)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.btnCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "FillForm"
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Fill"
		Me.ResumeLayout(false)
	End Sub
End Class
