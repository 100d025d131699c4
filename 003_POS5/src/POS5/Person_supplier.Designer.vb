Namespace POS5
Partial Class Person_supplier
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.checkBox3 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'checkBox3
        '
        Me.checkBox3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkBox3.Location = New System.Drawing.Point(62, 48)
        Me.checkBox3.Name = "checkBox3"
        Me.checkBox3.Size = New System.Drawing.Size(111, 23)
        Me.checkBox3.TabIndex = 1
        Me.checkBox3.Text = "Supplier"
        Me.checkBox3.UseVisualStyleBackColor = True
        '
        'Person_supplier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.checkBox3)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Person_supplier"
        Me.Size = New System.Drawing.Size(482, 334)
        Me.ResumeLayout(False)

    End Sub
    Public checkBox3 As System.Windows.Forms.CheckBox
End Class
End Namespace
