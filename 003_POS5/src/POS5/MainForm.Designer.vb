Namespace POS5
Partial Class MainForm
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Disposes resources used by the form.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pictureBox4 = New System.Windows.Forms.PictureBox()
        Me.linkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.logoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.changePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.languageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.englishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.frenchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.arabicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.label4 = New System.Windows.Forms.Label()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.panel7 = New System.Windows.Forms.Panel()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.button9 = New System.Windows.Forms.Button()
        Me.button7 = New System.Windows.Forms.Button()
        Me.button4 = New System.Windows.Forms.Button()
        Me.button6 = New System.Windows.Forms.Button()
        Me.button3 = New System.Windows.Forms.Button()
        Me.button5 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button8 = New System.Windows.Forms.Button()
        Me.button1 = New System.Windows.Forms.Button()
        Me.pictureBox5 = New System.Windows.Forms.PictureBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.panel5 = New System.Windows.Forms.Panel()
        Me.OnlineLabel = New System.Windows.Forms.Label()
        Me.ExpiredLabel = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.pictureBox3 = New System.Windows.Forms.PictureBox()
        Me.panel6 = New System.Windows.Forms.Panel()
        Me.executionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckOnline = New System.Windows.Forms.Timer(Me.components)
        Me.syncho = New System.Windows.Forms.Timer(Me.components)
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panel8 = New System.Windows.Forms.Panel()
        Me.MenusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ExpiryTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ItemStatusCMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.expiredItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panel2.SuspendLayout()
        CType(Me.pictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuStrip1.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel4.SuspendLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel3.SuspendLayout()
        CType(Me.pictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel5.SuspendLayout()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel8.SuspendLayout()
        Me.ItemStatusCMS.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel1
        '
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel1.Font = New System.Drawing.Font("Segoe UI Light", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panel1.Location = New System.Drawing.Point(193, 64)
        Me.panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(972, 528)
        Me.panel1.TabIndex = 0
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.White
        Me.panel2.Controls.Add(Me.Label11)
        Me.panel2.Controls.Add(Me.pictureBox4)
        Me.panel2.Controls.Add(Me.linkLabel2)
        Me.panel2.Controls.Add(Me.linkLabel1)
        Me.panel2.Controls.Add(Me.label8)
        Me.panel2.Controls.Add(Me.label5)
        Me.panel2.Controls.Add(Me.label4)
        Me.panel2.Controls.Add(Me.pictureBox1)
        Me.panel2.Controls.Add(Me.panel7)
        Me.panel2.Controls.Add(Me.panel4)
        Me.panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel2.Location = New System.Drawing.Point(0, 0)
        Me.panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(1165, 64)
        Me.panel2.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Olive
        Me.Label11.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Yellow
        Me.Label11.Location = New System.Drawing.Point(261, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 14)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "MultiStore"
        Me.Label11.Visible = False
        '
        'pictureBox4
        '
        Me.pictureBox4.Location = New System.Drawing.Point(193, 3)
        Me.pictureBox4.Name = "pictureBox4"
        Me.pictureBox4.Size = New System.Drawing.Size(61, 58)
        Me.pictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBox4.TabIndex = 6
        Me.pictureBox4.TabStop = False
        Me.pictureBox4.WaitOnLoad = True
        '
        'linkLabel2
        '
        Me.linkLabel2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.linkLabel2.AutoEllipsis = True
        Me.linkLabel2.Font = New System.Drawing.Font("Segoe UI Light", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkLabel2.Location = New System.Drawing.Point(1006, 42)
        Me.linkLabel2.Name = "linkLabel2"
        Me.linkLabel2.Size = New System.Drawing.Size(96, 18)
        Me.linkLabel2.TabIndex = 5
        Me.linkLabel2.TabStop = True
        Me.linkLabel2.Text = "Change Password"
        Me.toolTip1.SetToolTip(Me.linkLabel2, "Change Password")
        Me.linkLabel2.Visible = False
        '
        'linkLabel1
        '
        Me.linkLabel1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.linkLabel1.Font = New System.Drawing.Font("Segoe UI Light", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkLabel1.Location = New System.Drawing.Point(955, 43)
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.Size = New System.Drawing.Size(45, 15)
        Me.linkLabel1.TabIndex = 5
        Me.linkLabel1.TabStop = True
        Me.linkLabel1.Text = "Logout"
        Me.linkLabel1.Visible = False
        '
        'label8
        '
        Me.label8.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.label8.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.ForeColor = System.Drawing.Color.Blue
        Me.label8.Location = New System.Drawing.Point(1077, 20)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(22, 21)
        Me.label8.TabIndex = 4
        Me.label8.Text = "▼"
        Me.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label5
        '
        Me.label5.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.label5.AutoEllipsis = True
        Me.label5.ContextMenuStrip = Me.contextMenuStrip1
        Me.label5.Font = New System.Drawing.Font("Segoe UI Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.ForeColor = System.Drawing.Color.Blue
        Me.label5.Location = New System.Drawing.Point(955, 19)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(126, 21)
        Me.label5.TabIndex = 4
        Me.label5.Text = "label5 mbncg hgjgh"
        Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.BackColor = System.Drawing.Color.White
        Me.contextMenuStrip1.DropShadowEnabled = False
        Me.contextMenuStrip1.Font = New System.Drawing.Font("Calibri Light", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.logoutToolStripMenuItem, Me.changePasswordToolStripMenuItem, Me.languageToolStripMenuItem})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.ShowImageMargin = False
        Me.contextMenuStrip1.Size = New System.Drawing.Size(190, 88)
        '
        'logoutToolStripMenuItem
        '
        Me.logoutToolStripMenuItem.Name = "logoutToolStripMenuItem"
        Me.logoutToolStripMenuItem.Size = New System.Drawing.Size(189, 28)
        Me.logoutToolStripMenuItem.Text = "Logout"
        '
        'changePasswordToolStripMenuItem
        '
        Me.changePasswordToolStripMenuItem.Name = "changePasswordToolStripMenuItem"
        Me.changePasswordToolStripMenuItem.Size = New System.Drawing.Size(189, 28)
        Me.changePasswordToolStripMenuItem.Text = "Change Password"
        '
        'languageToolStripMenuItem
        '
        Me.languageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.englishToolStripMenuItem, Me.frenchToolStripMenuItem, Me.arabicToolStripMenuItem})
        Me.languageToolStripMenuItem.Name = "languageToolStripMenuItem"
        Me.languageToolStripMenuItem.Size = New System.Drawing.Size(189, 28)
        Me.languageToolStripMenuItem.Text = "Language"
        Me.languageToolStripMenuItem.Visible = False
        '
        'englishToolStripMenuItem
        '
        Me.englishToolStripMenuItem.Checked = True
        Me.englishToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.englishToolStripMenuItem.Name = "englishToolStripMenuItem"
        Me.englishToolStripMenuItem.Size = New System.Drawing.Size(133, 28)
        Me.englishToolStripMenuItem.Text = "English"
        '
        'frenchToolStripMenuItem
        '
        Me.frenchToolStripMenuItem.Name = "frenchToolStripMenuItem"
        Me.frenchToolStripMenuItem.Size = New System.Drawing.Size(133, 28)
        Me.frenchToolStripMenuItem.Text = "French"
        '
        'arabicToolStripMenuItem
        '
        Me.arabicToolStripMenuItem.Name = "arabicToolStripMenuItem"
        Me.arabicToolStripMenuItem.Size = New System.Drawing.Size(133, 28)
        Me.arabicToolStripMenuItem.Text = "Arabic"
        '
        'label4
        '
        Me.label4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.label4.AutoEllipsis = True
        Me.label4.Font = New System.Drawing.Font("Segoe UI Light", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(256, 13)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(677, 32)
        Me.label4.TabIndex = 3
        Me.label4.Text = "label4"
        '
        'pictureBox1
        '
        Me.pictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.pictureBox1.BackColor = System.Drawing.Color.White
        Me.pictureBox1.ErrorImage = CType(resources.GetObject("pictureBox1.ErrorImage"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(1103, 6)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(54, 52)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBox1.TabIndex = 2
        Me.pictureBox1.TabStop = False
        Me.pictureBox1.WaitOnLoad = True
        '
        'panel7
        '
        Me.panel7.BackColor = System.Drawing.Color.Gray
        Me.panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panel7.Location = New System.Drawing.Point(190, 63)
        Me.panel7.Name = "panel7"
        Me.panel7.Size = New System.Drawing.Size(975, 1)
        Me.panel7.TabIndex = 1
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.Color.FromArgb(128, 128, 255)
        Me.panel4.Controls.Add(Me.pictureBox2)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.panel4.Location = New System.Drawing.Point(0, 0)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(190, 64)
        Me.panel4.TabIndex = 0
        Me.panel4.Visible = False
        '
        'pictureBox2
        '
        Me.pictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.pictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.pictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBox2.Image = CType(resources.GetObject("pictureBox2.Image"), System.Drawing.Image)
        Me.pictureBox2.Location = New System.Drawing.Point(151, 17)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(31, 31)
        Me.pictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBox2.TabIndex = 5
        Me.pictureBox2.TabStop = False
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.White
        Me.label1.Location = New System.Drawing.Point(6, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(147, 37)
        Me.label1.TabIndex = 0
        Me.label1.Text = "MelreTra POS"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.ForeColor = System.Drawing.Color.Green
        Me.label3.Location = New System.Drawing.Point(6, 4)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(55, 24)
        Me.label3.TabIndex = 4
        Me.label3.Text = "00:00"
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.LightGray
        Me.panel3.Controls.Add(Me.button9)
        Me.panel3.Controls.Add(Me.button7)
        Me.panel3.Controls.Add(Me.button4)
        Me.panel3.Controls.Add(Me.button6)
        Me.panel3.Controls.Add(Me.button3)
        Me.panel3.Controls.Add(Me.button5)
        Me.panel3.Controls.Add(Me.button2)
        Me.panel3.Controls.Add(Me.button8)
        Me.panel3.Controls.Add(Me.button1)
        Me.panel3.Controls.Add(Me.pictureBox5)
        Me.panel3.Controls.Add(Me.label2)
        Me.panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.panel3.Location = New System.Drawing.Point(0, 64)
        Me.panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(193, 528)
        Me.panel3.TabIndex = 2
        '
        'button9
        '
        Me.button9.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button9.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button9.FlatAppearance.BorderSize = 0
        Me.button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button9.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button9.Location = New System.Drawing.Point(2, 334)
        Me.button9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button9.Name = "button9"
        Me.button9.Size = New System.Drawing.Size(190, 40)
        Me.button9.TabIndex = 2
        Me.button9.Text = "          Expenditure"
        Me.button9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button9.UseVisualStyleBackColor = False
        '
        'button7
        '
        Me.button7.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button7.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button7.FlatAppearance.BorderSize = 0
        Me.button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button7.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button7.Location = New System.Drawing.Point(0, 291)
        Me.button7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button7.Name = "button7"
        Me.button7.Size = New System.Drawing.Size(190, 40)
        Me.button7.TabIndex = 0
        Me.button7.Text = "          Settings"
        Me.button7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button7.UseVisualStyleBackColor = False
        '
        'button4
        '
        Me.button4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button4.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button4.FlatAppearance.BorderSize = 0
        Me.button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button4.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button4.Location = New System.Drawing.Point(0, 165)
        Me.button4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(190, 40)
        Me.button4.TabIndex = 0
        Me.button4.Text = "          Purchases"
        Me.button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button4.UseVisualStyleBackColor = False
        '
        'button6
        '
        Me.button6.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button6.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button6.FlatAppearance.BorderSize = 0
        Me.button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button6.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button6.Location = New System.Drawing.Point(0, 249)
        Me.button6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button6.Name = "button6"
        Me.button6.Size = New System.Drawing.Size(190, 40)
        Me.button6.TabIndex = 0
        Me.button6.Text = "          Reports"
        Me.button6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button6.UseVisualStyleBackColor = False
        '
        'button3
        '
        Me.button3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button3.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button3.FlatAppearance.BorderSize = 0
        Me.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button3.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button3.Location = New System.Drawing.Point(0, 124)
        Me.button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(190, 40)
        Me.button3.TabIndex = 0
        Me.button3.Text = "          Items"
        Me.button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button3.UseVisualStyleBackColor = False
        '
        'button5
        '
        Me.button5.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button5.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button5.FlatAppearance.BorderSize = 0
        Me.button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button5.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button5.Location = New System.Drawing.Point(0, 207)
        Me.button5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button5.Name = "button5"
        Me.button5.Size = New System.Drawing.Size(190, 40)
        Me.button5.TabIndex = 0
        Me.button5.Text = "          Suppliers"
        Me.button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button5.UseVisualStyleBackColor = False
        '
        'button2
        '
        Me.button2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button2.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button2.FlatAppearance.BorderSize = 0
        Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button2.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button2.Location = New System.Drawing.Point(0, 83)
        Me.button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(190, 40)
        Me.button2.TabIndex = 0
        Me.button2.Text = "          Customers"
        Me.button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button2.UseVisualStyleBackColor = False
        '
        'button8
        '
        Me.button8.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button8.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button8.FlatAppearance.BorderSize = 0
        Me.button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button8.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button8.ImageIndex = 8
        Me.button8.Location = New System.Drawing.Point(0, 1)
        Me.button8.Margin = New System.Windows.Forms.Padding(4, 4, 3, 4)
        Me.button8.Name = "button8"
        Me.button8.Size = New System.Drawing.Size(190, 40)
        Me.button8.TabIndex = 0
        Me.button8.Text = "          Dashboard"
        Me.button8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button8.UseVisualStyleBackColor = False
        '
        'button1
        '
        Me.button1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.button1.BackColor = System.Drawing.Color.FromArgb(160, 160, 255)
        Me.button1.FlatAppearance.BorderSize = 0
        Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button1.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button1.Location = New System.Drawing.Point(0, 42)
        Me.button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(190, 40)
        Me.button1.TabIndex = 0
        Me.button1.Text = "          Sales"
        Me.button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.button1.UseVisualStyleBackColor = False
        '
        'pictureBox5
        '
        Me.pictureBox5.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.pictureBox5.Image = CType(resources.GetObject("pictureBox5.Image"), System.Drawing.Image)
        Me.pictureBox5.Location = New System.Drawing.Point(7, 426)
        Me.pictureBox5.Name = "pictureBox5"
        Me.pictureBox5.Size = New System.Drawing.Size(179, 69)
        Me.pictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBox5.TabIndex = 0
        Me.pictureBox5.TabStop = False
        '
        'label2
        '
        Me.label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.label2.Location = New System.Drawing.Point(2, 499)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(190, 24)
        Me.label2.TabIndex = 1
        Me.label2.Text = "Version 17.0"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panel5
        '
        Me.panel5.Controls.Add(Me.OnlineLabel)
        Me.panel5.Controls.Add(Me.ExpiredLabel)
        Me.panel5.Controls.Add(Me.label7)
        Me.panel5.Controls.Add(Me.label6)
        Me.panel5.Controls.Add(Me.pictureBox3)
        Me.panel5.Controls.Add(Me.label3)
        Me.panel5.Controls.Add(Me.panel6)
        Me.panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panel5.Location = New System.Drawing.Point(0, 592)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(1165, 30)
        Me.panel5.TabIndex = 3
        '
        'OnlineLabel
        '
        Me.OnlineLabel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.OnlineLabel.AutoSize = True
        Me.OnlineLabel.BackColor = System.Drawing.Color.Red
        Me.OnlineLabel.Font = New System.Drawing.Font("Wingdings 3", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.OnlineLabel.ForeColor = System.Drawing.Color.White
        Me.OnlineLabel.Location = New System.Drawing.Point(1132, 3)
        Me.OnlineLabel.Name = "OnlineLabel"
        Me.OnlineLabel.Size = New System.Drawing.Size(29, 24)
        Me.OnlineLabel.TabIndex = 8
        Me.OnlineLabel.Text = ChrW(&HF045)
        '
        'ExpiredLabel
        '
        Me.ExpiredLabel.AutoSize = True
        Me.ExpiredLabel.BackColor = System.Drawing.Color.Red
        Me.ExpiredLabel.ContextMenuStrip = Me.ItemStatusCMS
        Me.ExpiredLabel.Font = New System.Drawing.Font("Calibri Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpiredLabel.ForeColor = System.Drawing.Color.White
        Me.ExpiredLabel.Location = New System.Drawing.Point(220, 5)
        Me.ExpiredLabel.Name = "ExpiredLabel"
        Me.ExpiredLabel.TabIndex = 9
        Me.ExpiredLabel.Visible = False
        '
        'label7
        '
        Me.label7.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.label7.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
        Me.label7.Location = New System.Drawing.Point(473, 4)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(552, 22)
        Me.label7.TabIndex = 7
        Me.label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label6
        '
        Me.label6.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.label6.Font = New System.Drawing.Font("Calibri Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.Location = New System.Drawing.Point(1038, 3)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(64, 23)
        Me.label6.TabIndex = 6
        Me.label6.Text = "Offline"
        Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pictureBox3
        '
        Me.pictureBox3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.pictureBox3.BackColor = System.Drawing.Color.Red
        Me.pictureBox3.Location = New System.Drawing.Point(1104, 3)
        Me.pictureBox3.Name = "pictureBox3"
        Me.pictureBox3.Size = New System.Drawing.Size(23, 24)
        Me.pictureBox3.TabIndex = 5
        Me.pictureBox3.TabStop = False
        '
        'panel6
        '
        Me.panel6.BackColor = System.Drawing.Color.Gray
        Me.panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel6.Location = New System.Drawing.Point(0, 0)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(1165, 1)
        Me.panel6.TabIndex = 0
        '
        'executionTimer
        '
        Me.executionTimer.Enabled = True
        Me.executionTimer.Interval = 1000
        '
        'CheckOnline
        '
        Me.CheckOnline.Enabled = True
        Me.CheckOnline.Interval = 5000
        '
        'syncho
        '
        Me.syncho.Enabled = True
        Me.syncho.Interval = 1000
        '
        'timer1
        '
        Me.timer1.Interval = 200
        '
        'panel8
        '
        Me.panel8.Controls.Add(Me.panel1)
        Me.panel8.Controls.Add(Me.panel3)
        Me.panel8.Controls.Add(Me.panel2)
        Me.panel8.Controls.Add(Me.panel5)
        Me.panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel8.Location = New System.Drawing.Point(0, 0)
        Me.panel8.Name = "panel8"
        Me.panel8.Size = New System.Drawing.Size(1165, 622)
        Me.panel8.TabIndex = 4
        '
        'MenusTimer
        '
        Me.MenusTimer.Interval = 500
        '
        'ExpiryTimer
        '
        Me.ExpiryTimer.Interval = 1000
        '
        'ItemStatusCMS
        '
        Me.ItemStatusCMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.expiredItemsToolStripMenuItem})
        Me.ItemStatusCMS.Name = "ItemStatusCMS"
        Me.ItemStatusCMS.Size = New System.Drawing.Size(146, 26)
        '
        'expiredItemsToolStripMenuItem
        '
        Me.expiredItemsToolStripMenuItem.Name = "expiredItemsToolStripMenuItem"
        Me.expiredItemsToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.expiredItemsToolStripMenuItem.Text = "Expired Items"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1165, 622)
        Me.Controls.Add(Me.panel8)
        Me.Font = New System.Drawing.Font("Segoe UI Light", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(1178, 660)
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MelreTra Point of Sale 5"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.pictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuStrip1.ResumeLayout(False)
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel3.ResumeLayout(False)
        CType(Me.pictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel5.ResumeLayout(False)
        Me.panel5.PerformLayout()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel8.ResumeLayout(False)
        Me.ItemStatusCMS.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private arabicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private frenchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private englishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private languageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents expiredItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ItemStatusCMS As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ExpiryTimer As System.Windows.Forms.Timer
    Private WithEvents button9 As System.Windows.Forms.Button
    Private WithEvents pictureBox5 As System.Windows.Forms.PictureBox
    Private WithEvents changePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents logoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents MenusTimer As System.Windows.Forms.Timer
    Private WithEvents panel8 As System.Windows.Forms.Panel
    Private WithEvents timer1 As System.Windows.Forms.Timer
    Private WithEvents pictureBox4 As System.Windows.Forms.PictureBox
    Private WithEvents syncho As System.Windows.Forms.Timer
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents pictureBox3 As System.Windows.Forms.PictureBox
    Private WithEvents CheckOnline As System.Windows.Forms.Timer
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Private WithEvents linkLabel2 As System.Windows.Forms.LinkLabel
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents toolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents pictureBox2 As System.Windows.Forms.PictureBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents executionTimer As System.Windows.Forms.Timer
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents panel7 As System.Windows.Forms.Panel
    Private WithEvents panel6 As System.Windows.Forms.Panel
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents button8 As System.Windows.Forms.Button
    Private WithEvents panel5 As System.Windows.Forms.Panel
    Private WithEvents panel4 As System.Windows.Forms.Panel
    Private WithEvents button5 As System.Windows.Forms.Button
    Private WithEvents button6 As System.Windows.Forms.Button
    Private WithEvents button7 As System.Windows.Forms.Button
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents button4 As System.Windows.Forms.Button
    Private WithEvents panel3 As System.Windows.Forms.Panel
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents OnlineLabel As System.Windows.Forms.Label
    Friend WithEvents ExpiredLabel As System.Windows.Forms.Label
End Class
End Namespace
