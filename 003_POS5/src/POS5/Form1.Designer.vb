Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
	Private metroProgressbar1 As MetroProgressbar
	Private metroTextBox2 As MetroTextBox
	Private tabPage2 As System.Windows.Forms.TabPage
	Private tabPage1 As System.Windows.Forms.TabPage
	Private metroSlideControl1 As MetroSlideControl
	Private metroPanel1 As MetroPanel
	Private metroTextBox1 As MetroTextBox
	Private metroButton1 As MetroButton
    Private pictureBox1 As System.Windows.Forms.PictureBox
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.metroButton1 = New POS5.MetroButton()
        Me.metroTextBox1 = New POS5.MetroTextBox()
        Me.metroPanel1 = New POS5.MetroPanel()
        Me.metroSlideControl1 = New POS5.MetroSlideControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.metroTextBox2 = New POS5.MetroTextBox()
        Me.metroProgressbar1 = New POS5.MetroProgressbar()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.metroSlideControl1.SuspendLayout
        Me.SuspendLayout
        '
        'pictureBox1
        '
        Me.pictureBox1.BackColor = System.Drawing.Color.DarkRed
        Me.pictureBox1.Location = New System.Drawing.Point(28, 25)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(232, 80)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBox1.TabIndex = 0
        Me.pictureBox1.TabStop = false
        '
        'metroButton1
        '
        Me.metroButton1.BackColorDown = System.Drawing.Color.FromArgb(CType(CType(162,Byte),Integer), CType(CType(34,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.metroButton1.BackColorNormal = System.Drawing.Color.FromArgb(CType(CType(172,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.metroButton1.BackColorOver = System.Drawing.Color.FromArgb(CType(CType(182,Byte),Integer), CType(CType(54,Byte),Integer), CType(CType(10,Byte),Integer))
        Me.metroButton1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(122,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.metroButton1.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.metroButton1.ForeColor = System.Drawing.Color.White
        Me.metroButton1.Location = New System.Drawing.Point(367, 161)
        Me.metroButton1.Name = "metroButton1"
        Me.metroButton1.Size = New System.Drawing.Size(130, 51)
        Me.metroButton1.TabIndex = 1
        Me.metroButton1.Text = "Generate MD5"
        AddHandler Me.metroButton1.Click, AddressOf Me.MetroButton1Click
        '
        'metroTextBox1
        '
        Me.metroTextBox1.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.metroTextBox1.Location = New System.Drawing.Point(367, 123)
        Me.metroTextBox1.Margin = New System.Windows.Forms.Padding(13)
        Me.metroTextBox1.MaxLength = 32767
        Me.metroTextBox1.Multiline = false
        Me.metroTextBox1.Name = "metroTextBox1"
        Me.metroTextBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.metroTextBox1.ReadOnly = false
        Me.metroTextBox1.Size = New System.Drawing.Size(157, 22)
        Me.metroTextBox1.TabIndex = 2
        Me.metroTextBox1.Text = "metroTextBox1g"
        Me.metroTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.metroTextBox1.UseSystemPasswordChar = false
        '
        'metroPanel1
        '
        Me.metroPanel1.BackColor = System.Drawing.Color.White
        Me.metroPanel1.BorderColor = System.Drawing.Color.Empty
        Me.metroPanel1.DrawBorders = false
        Me.metroPanel1.Location = New System.Drawing.Point(367, 12)
        Me.metroPanel1.Name = "metroPanel1"
        Me.metroPanel1.Size = New System.Drawing.Size(157, 93)
        Me.metroPanel1.SubTitle = "Subtitle"
        Me.metroPanel1.SubTitleFont = New System.Drawing.Font("Segoe UI", 9!)
        Me.metroPanel1.TabIndex = 3
        Me.metroPanel1.Title = "Title"
        Me.metroPanel1.TitleFont = New System.Drawing.Font("Segoe UI Light", 16!)
        '
        'metroSlideControl1
        '
        Me.metroSlideControl1.Controls.Add(Me.tabPage1)
        Me.metroSlideControl1.Controls.Add(Me.tabPage2)
        Me.metroSlideControl1.Location = New System.Drawing.Point(28, 132)
        Me.metroSlideControl1.Name = "metroSlideControl1"
        Me.metroSlideControl1.SelectedIndex = 0
        Me.metroSlideControl1.Size = New System.Drawing.Size(156, 103)
        Me.metroSlideControl1.Speed = 15
        Me.metroSlideControl1.TabIndex = 4
        '
        'tabPage1
        '
        Me.tabPage1.BackgroundImage = CType(resources.GetObject("tabPage1.BackgroundImage"),System.Drawing.Image)
        Me.tabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tabPage1.Location = New System.Drawing.Point(0, 0)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Size = New System.Drawing.Size(156, 103)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "tabPage1"
        Me.tabPage1.UseVisualStyleBackColor = true
        AddHandler Me.tabPage1.Click, AddressOf Me.TabPage1Click
        '
        'tabPage2
        '
        Me.tabPage2.BackgroundImage = CType(resources.GetObject("tabPage2.BackgroundImage"),System.Drawing.Image)
        Me.tabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tabPage2.Location = New System.Drawing.Point(0, 0)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage2.Size = New System.Drawing.Size(156, 103)
        Me.tabPage2.TabIndex = 1
        Me.tabPage2.Text = "tabPage2"
        Me.tabPage2.UseVisualStyleBackColor = true
        '
        'metroTextBox2
        '
        Me.metroTextBox2.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.metroTextBox2.Location = New System.Drawing.Point(368, 218)
        Me.metroTextBox2.MaxLength = 32767
        Me.metroTextBox2.Multiline = true
        Me.metroTextBox2.Name = "metroTextBox2"
        Me.metroTextBox2.ReadOnly = false
        Me.metroTextBox2.Size = New System.Drawing.Size(156, 88)
        Me.metroTextBox2.TabIndex = 6
        Me.metroTextBox2.Text = "metroTextBox2"
        Me.metroTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.metroTextBox2.UseSystemPasswordChar = false
        '
        'metroProgressbar1
        '
        Me.metroProgressbar1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.metroProgressbar1.Font = New System.Drawing.Font("Segoe UI", 19!)
        Me.metroProgressbar1.ForeColor = System.Drawing.Color.White
        Me.metroProgressbar1.Location = New System.Drawing.Point(18, 245)
        Me.metroProgressbar1.Maximum = 100
        Me.metroProgressbar1.Name = "metroProgressbar1"
        Me.metroProgressbar1.ProgressColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.metroProgressbar1.Size = New System.Drawing.Size(339, 31)
        Me.metroProgressbar1.TabIndex = 7
        Me.metroProgressbar1.Text = "metroProgressbar1"
        Me.metroProgressbar1.Value = 50
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(544, 316)
        Me.Controls.Add(Me.metroProgressbar1)
        Me.Controls.Add(Me.metroTextBox2)
        Me.Controls.Add(Me.metroSlideControl1)
        Me.Controls.Add(Me.metroPanel1)
        Me.Controls.Add(Me.metroTextBox1)
        Me.Controls.Add(Me.metroButton1)
        Me.Controls.Add(Me.pictureBox1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        AddHandler Load, AddressOf Me.Form1Load
        AddHandler DragDrop, AddressOf Me.Form1DragDrop
        AddHandler DragEnter, AddressOf Me.Form1DragEnter
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit
        Me.metroSlideControl1.ResumeLayout(false)
        Me.ResumeLayout(false)
    End Sub
End Class
End Namespace
