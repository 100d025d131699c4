Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemsHolder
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
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.flowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.button3 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button1 = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panel1.SuspendLayout()
        Me.flowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.flowLayoutPanel1)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(800, 48)
        Me.panel1.TabIndex = 0
        '
        'flowLayoutPanel1
        '
        Me.flowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flowLayoutPanel1.Controls.Add(Me.button3)
        Me.flowLayoutPanel1.Controls.Add(Me.button2)
        Me.flowLayoutPanel1.Controls.Add(Me.button1)
        Me.flowLayoutPanel1.Location = New System.Drawing.Point(400, 3)
        Me.flowLayoutPanel1.Name = "flowLayoutPanel1"
        Me.flowLayoutPanel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.flowLayoutPanel1.Size = New System.Drawing.Size(397, 42)
        Me.flowLayoutPanel1.TabIndex = 7
        '
        'button3
        '
        Me.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button3.Margin = New System.Windows.Forms.Padding(1)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(110, 38)
        Me.button3.TabIndex = 3
        Me.button3.Text = "Stock Count"
        Me.toolTip1.SetToolTip(Me.button3, "Stock count sessions")
        Me.button3.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button2.Margin = New System.Windows.Forms.Padding(1)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(110, 38)
        Me.button2.TabIndex = 2
        Me.button2.Text = "Categories"
        Me.toolTip1.SetToolTip(Me.button2, "Item categories")
        Me.button2.UseVisualStyleBackColor = True
        '
        'button1
        '
        Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button1.Margin = New System.Windows.Forms.Padding(1)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(110, 38)
        Me.button1.TabIndex = 1
        Me.button1.Text = "Items"
        Me.toolTip1.SetToolTip(Me.button1, "Item list")
        Me.button1.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(6, 3)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(390, 37)
        Me.label1.TabIndex = 4
        Me.label1.Text = "Items"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemsHolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panel1)
        Me.Size = New System.Drawing.Size(800, 500)
        Me.Name = "ItemsHolder"
        Me.panel1.ResumeLayout(False)
        Me.flowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private panel1 As System.Windows.Forms.Panel
    Private flowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private label1 As System.Windows.Forms.Label
    Private toolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents button3 As System.Windows.Forms.Button
End Class
End Namespace
