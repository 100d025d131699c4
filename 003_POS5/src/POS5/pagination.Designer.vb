Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pagination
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button3 = New System.Windows.Forms.Button()
        Me.button4 = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout
        '
        'comboBox1
        '
        Me.comboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.comboBox1.Font = New System.Drawing.Font("Century Gothic", 15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.comboBox1.FormattingEnabled = true
        Me.comboBox1.Location = New System.Drawing.Point(91, 2)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(76, 31)
        Me.comboBox1.TabIndex = 0
        AddHandler Me.comboBox1.SelectionChangeCommitted, AddressOf Me.ComboBox1SelectionChangeCommitted
        AddHandler Me.comboBox1.KeyPress, AddressOf Me.ComboBox1KeyPress
        '
        'button1
        '
        Me.button1.BackColor = System.Drawing.Color.NavajoWhite
        Me.button1.Dock = System.Windows.Forms.DockStyle.Left
        Me.button1.Enabled = false
        Me.button1.FlatAppearance.BorderColor = System.Drawing.Color.SandyBrown
        Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button1.Font = New System.Drawing.Font("Arial Narrow", 13!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.button1.ForeColor = System.Drawing.Color.Black
        Me.button1.Location = New System.Drawing.Point(0, 0)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(43, 35)
        Me.button1.TabIndex = 1
        Me.button1.Text = "І◄"
        Me.toolTip1.SetToolTip(Me.button1, "First")
        Me.button1.UseVisualStyleBackColor = false
        AddHandler Me.button1.Click, AddressOf Me.Button1Click
        '
        'button2
        '
        Me.button2.BackColor = System.Drawing.Color.NavajoWhite
        Me.button2.Dock = System.Windows.Forms.DockStyle.Left
        Me.button2.Enabled = false
        Me.button2.FlatAppearance.BorderColor = System.Drawing.Color.SandyBrown
        Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button2.Font = New System.Drawing.Font("Arial Narrow", 13!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.button2.ForeColor = System.Drawing.Color.Black
        Me.button2.Location = New System.Drawing.Point(43, 0)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(45, 35)
        Me.button2.TabIndex = 1
        Me.button2.Text = "◄"
        Me.toolTip1.SetToolTip(Me.button2, "Previous")
        Me.button2.UseVisualStyleBackColor = false
        AddHandler Me.button2.Click, AddressOf Me.Button2Click
        '
        'button3
        '
        Me.button3.BackColor = System.Drawing.Color.NavajoWhite
        Me.button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.button3.FlatAppearance.BorderColor = System.Drawing.Color.SandyBrown
        Me.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button3.Font = New System.Drawing.Font("Arial Narrow", 13!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.button3.ForeColor = System.Drawing.Color.Black
        Me.button3.Location = New System.Drawing.Point(364, 0)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(46, 35)
        Me.button3.TabIndex = 1
        Me.button3.Text = "►І"
        Me.toolTip1.SetToolTip(Me.button3, "Last")
        Me.button3.UseVisualStyleBackColor = false
        AddHandler Me.button3.Click, AddressOf Me.Button3Click
        '
        'button4
        '
        Me.button4.BackColor = System.Drawing.Color.NavajoWhite
        Me.button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.button4.FlatAppearance.BorderColor = System.Drawing.Color.SandyBrown
        Me.button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button4.Font = New System.Drawing.Font("Arial Narrow", 13!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.button4.ForeColor = System.Drawing.Color.Black
        Me.button4.Location = New System.Drawing.Point(319, 0)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(45, 35)
        Me.button4.TabIndex = 1
        Me.button4.Text = "►"
        Me.toolTip1.SetToolTip(Me.button4, "Next")
        Me.button4.UseVisualStyleBackColor = false
        AddHandler Me.button4.Click, AddressOf Me.Button4Click
        '
        'label1
        '
        Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.label1.AutoEllipsis = true
        Me.label1.Font = New System.Drawing.Font("Century Gothic", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.label1.Location = New System.Drawing.Point(170, 3)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(145, 29)
        Me.label1.TabIndex = 2
        Me.label1.Text = "of 00000"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pagination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 21!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.button4)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.comboBox1)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Font = New System.Drawing.Font("Segoe UI Light", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "pagination"
        Me.Size = New System.Drawing.Size(410, 35)
        AddHandler Load, AddressOf Me.PaginationLoad
        Me.ResumeLayout(false)
        
End Sub
    Private label1 As System.Windows.Forms.Label
    Private button4 As System.Windows.Forms.Button
    Private button3 As System.Windows.Forms.Button
    Private button2 As System.Windows.Forms.Button
    Private button1 As System.Windows.Forms.Button
    Private comboBox1 As System.Windows.Forms.ComboBox
    Private toolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
