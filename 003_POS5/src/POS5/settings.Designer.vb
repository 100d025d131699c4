Namespace POS5
Partial Class settings
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Disposes resources used by the control.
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

    ''' <summary>
    ''' This method is required for Windows Forms designer support.
    ''' Do not change the method contents inside the source code editor. The Forms designer might
    ''' not be able to load this method if it was changed manually.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.label1 = New System.Windows.Forms.Label()
        Me.button23 = New System.Windows.Forms.Button()
        Me.button24 = New System.Windows.Forms.Button()
        Me.label40 = New System.Windows.Forms.Label()
        Me.dotNetBarTabcontrol1 = New POS5.DotNetBarTabcontrol()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.tabPage3 = New System.Windows.Forms.TabPage()
        Me.tabPage4 = New System.Windows.Forms.TabPage()
        Me.tabPage5 = New System.Windows.Forms.TabPage()
        Me.tabPage6 = New System.Windows.Forms.TabPage()
        Me.tabPage7 = New System.Windows.Forms.TabPage()
        Me.tabPage8 = New System.Windows.Forms.TabPage()
        Me.tabPage9 = New System.Windows.Forms.TabPage()
        Me.tabPage10 = New System.Windows.Forms.TabPage()
        Me.tabPage11 = New System.Windows.Forms.TabPage()
        Me.label2 = New System.Windows.Forms.Label()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.listBox1 = New System.Windows.Forms.ListBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button3 = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.compName = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.CompAddress = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.CompanyCity = New System.Windows.Forms.TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.CompanyZip = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.CompanyTel = New System.Windows.Forms.TextBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.CompanyEmail = New System.Windows.Forms.TextBox()
        Me.label11 = New System.Windows.Forms.Label()
        Me.CompanySite = New System.Windows.Forms.TextBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.button5 = New System.Windows.Forms.Button()
        Me.button6 = New System.Windows.Forms.Button()
        Me.button4 = New System.Windows.Forms.Button()
        Me.button7 = New System.Windows.Forms.Button()
        Me.label12 = New System.Windows.Forms.Label()
        Me.label13 = New System.Windows.Forms.Label()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.label14 = New System.Windows.Forms.Label()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.label15 = New System.Windows.Forms.Label()
        Me.comboBox2 = New System.Windows.Forms.ComboBox()
        Me.label20 = New System.Windows.Forms.Label()
        Me.comboBox3 = New System.Windows.Forms.ComboBox()
        Me.label16 = New System.Windows.Forms.Label()
        Me.textBox3 = New System.Windows.Forms.TextBox()
        Me.label17 = New System.Windows.Forms.Label()
        Me.numericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.label18 = New System.Windows.Forms.Label()
        Me.label19 = New System.Windows.Forms.Label()
        Me.button8 = New System.Windows.Forms.Button()
        Me.label24 = New System.Windows.Forms.Label()
        Me.textBox6 = New System.Windows.Forms.TextBox()
        Me.dataGridView1 = New System.Windows.Forms.DataGridView()
        Me.pagination1 = New POS5.pagination()
        Me.button9 = New System.Windows.Forms.Button()
        Me.button10 = New System.Windows.Forms.Button()
        Me.button11 = New System.Windows.Forms.Button()
        Me.label22 = New System.Windows.Forms.Label()
        Me.textBox4 = New System.Windows.Forms.TextBox()
        Me.label23 = New System.Windows.Forms.Label()
        Me.textBox5 = New System.Windows.Forms.TextBox()
        Me.label21 = New System.Windows.Forms.Label()
        Me.numericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.checkBox1 = New System.Windows.Forms.CheckBox()
        Me.checkBox2 = New System.Windows.Forms.CheckBox()
        Me.checkBox3 = New System.Windows.Forms.CheckBox()
        Me.button12 = New System.Windows.Forms.Button()
        Me.button13 = New System.Windows.Forms.Button()
        Me.button22 = New System.Windows.Forms.Button()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.label25 = New System.Windows.Forms.Label()
        Me.label26 = New System.Windows.Forms.Label()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.label27 = New System.Windows.Forms.Label()
        Me.label28 = New System.Windows.Forms.Label()
        Me.button14 = New System.Windows.Forms.Button()
        Me.button17 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.label29 = New System.Windows.Forms.Label()
        Me.checkBox4 = New System.Windows.Forms.CheckBox()
        Me.checkBox5 = New System.Windows.Forms.CheckBox()
        Me.checkBox6 = New System.Windows.Forms.CheckBox()
        Me.checkBox7 = New System.Windows.Forms.CheckBox()
        Me.label30 = New System.Windows.Forms.Label()
        Me.textBox7 = New System.Windows.Forms.TextBox()
        Me.button15 = New System.Windows.Forms.Button()
        Me.checkBox8 = New System.Windows.Forms.CheckBox()
        Me.checkBox9 = New System.Windows.Forms.CheckBox()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.checkBox10 = New System.Windows.Forms.CheckBox()
        Me.checkBox11 = New System.Windows.Forms.CheckBox()
        Me.checkBox12 = New System.Windows.Forms.CheckBox()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.checkBox13 = New System.Windows.Forms.CheckBox()
        Me.checkBox14 = New System.Windows.Forms.CheckBox()
        Me.button16 = New System.Windows.Forms.Button()
        Me.label32 = New System.Windows.Forms.Label()
        Me.label31 = New System.Windows.Forms.Label()
        Me.label35 = New System.Windows.Forms.Label()
        Me.comboBox7 = New System.Windows.Forms.ComboBox()
        Me.label36 = New System.Windows.Forms.Label()
        Me.comboBox4 = New System.Windows.Forms.ComboBox()
        Me.label33 = New System.Windows.Forms.Label()
        Me.dateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.label34 = New System.Windows.Forms.Label()
        Me.dateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.button18 = New System.Windows.Forms.Button()
        Me.button19 = New System.Windows.Forms.Button()
        Me.dataGridView2 = New System.Windows.Forms.DataGridView()
        Me.pagination2 = New POS5.pagination()
        Me.dataGridView3 = New System.Windows.Forms.DataGridView()
        Me.button20 = New System.Windows.Forms.Button()
        Me.label37 = New System.Windows.Forms.Label()
        Me.comboBox5 = New System.Windows.Forms.ComboBox()
        Me.label38 = New System.Windows.Forms.Label()
        Me.comboBox6 = New System.Windows.Forms.ComboBox()
        Me.button21 = New System.Windows.Forms.Button()
        Me.label39 = New System.Windows.Forms.Label()
        Me.dataGridView4 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deleteEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.contextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.editToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountLinkCMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.editAccountLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UploadAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dotNetBarTabcontrol1.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.tabPage3.SuspendLayout()
        Me.tabPage4.SuspendLayout()
        Me.tabPage5.SuspendLayout()
        Me.tabPage6.SuspendLayout()
        Me.tabPage7.SuspendLayout()
        Me.tabPage8.SuspendLayout()
        Me.tabPage9.SuspendLayout()
        Me.tabPage10.SuspendLayout()
        Me.tabPage11.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuStrip1.SuspendLayout()
        Me.contextMenuStrip2.SuspendLayout()
        Me.AccountLinkCMS.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Segoe UI Light", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(12, 8)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(300, 36)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Settings"
        '
        'button23
        '
        Me.button23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button23.Location = New System.Drawing.Point(536, 10)
        Me.button23.Name = "button23"
        Me.button23.Size = New System.Drawing.Size(210, 36)
        Me.button23.TabIndex = 1
        Me.button23.Text = "Activate Multistore"
        Me.button23.UseVisualStyleBackColor = True
        '
        'button24
        '
        Me.button24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button24.Location = New System.Drawing.Point(756, 10)
        Me.button24.Name = "button24"
        Me.button24.Size = New System.Drawing.Size(150, 36)
        Me.button24.TabIndex = 2
        Me.button24.Text = "Languages"
        Me.button24.UseVisualStyleBackColor = True
        '
        'label40
        '
        Me.label40.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label40.Location = New System.Drawing.Point(12, 50)
        Me.label40.Name = "label40"
        Me.label40.Size = New System.Drawing.Size(894, 2)
        Me.label40.TabIndex = 3
        '
        'dotNetBarTabcontrol1
        '
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage1)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage2)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage3)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage4)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage5)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage6)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage7)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage8)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage9)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage10)
        Me.dotNetBarTabcontrol1.Controls.Add(Me.tabPage11)
        Me.dotNetBarTabcontrol1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dotNetBarTabcontrol1.SelectedIndex = 0
        Me.dotNetBarTabcontrol1.Location = New System.Drawing.Point(12, 58)
        Me.dotNetBarTabcontrol1.Name = "dotNetBarTabcontrol1"
        Me.dotNetBarTabcontrol1.Size = New System.Drawing.Size(894, 530)
        Me.dotNetBarTabcontrol1.TabIndex = 4
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.button3)
        Me.tabPage1.Controls.Add(Me.button2)
        Me.tabPage1.Controls.Add(Me.button1)
        Me.tabPage1.Controls.Add(Me.listBox1)
        Me.tabPage1.Controls.Add(Me.label3)
        Me.tabPage1.Controls.Add(Me.comboBox1)
        Me.tabPage1.Controls.Add(Me.label2)
        Me.tabPage1.BackColor = System.Drawing.Color.White
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Location = New System.Drawing.Point(164, 4)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(726, 522)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "Report Designs"
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.button7)
        Me.tabPage2.Controls.Add(Me.button4)
        Me.tabPage2.Controls.Add(Me.button6)
        Me.tabPage2.Controls.Add(Me.button5)
        Me.tabPage2.Controls.Add(Me.pictureBox1)
        Me.tabPage2.Controls.Add(Me.label10)
        Me.tabPage2.Controls.Add(Me.CompanySite)
        Me.tabPage2.Controls.Add(Me.label11)
        Me.tabPage2.Controls.Add(Me.CompanyEmail)
        Me.tabPage2.Controls.Add(Me.label9)
        Me.tabPage2.Controls.Add(Me.CompanyTel)
        Me.tabPage2.Controls.Add(Me.label8)
        Me.tabPage2.Controls.Add(Me.CompanyZip)
        Me.tabPage2.Controls.Add(Me.label7)
        Me.tabPage2.Controls.Add(Me.CompanyCity)
        Me.tabPage2.Controls.Add(Me.label6)
        Me.tabPage2.Controls.Add(Me.CompAddress)
        Me.tabPage2.Controls.Add(Me.label5)
        Me.tabPage2.Controls.Add(Me.compName)
        Me.tabPage2.Controls.Add(Me.label4)
        Me.tabPage2.BackColor = System.Drawing.Color.White
        Me.tabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage2.Location = New System.Drawing.Point(164, 4)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(726, 522)
        Me.tabPage2.TabIndex = 1
        Me.tabPage2.Text = "Company"
        '
        'tabPage3
        '
        Me.tabPage3.Controls.Add(Me.textBox2)
        Me.tabPage3.Controls.Add(Me.label14)
        Me.tabPage3.Controls.Add(Me.textBox1)
        Me.tabPage3.Controls.Add(Me.label13)
        Me.tabPage3.Controls.Add(Me.label12)
        Me.tabPage3.BackColor = System.Drawing.Color.White
        Me.tabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage3.Location = New System.Drawing.Point(164, 4)
        Me.tabPage3.Name = "tabPage3"
        Me.tabPage3.Size = New System.Drawing.Size(726, 522)
        Me.tabPage3.TabIndex = 2
        Me.tabPage3.Text = "Receipt"
        '
        'tabPage4
        '
        Me.tabPage4.Controls.Add(Me.button8)
        Me.tabPage4.Controls.Add(Me.label19)
        Me.tabPage4.Controls.Add(Me.label18)
        Me.tabPage4.Controls.Add(Me.numericUpDown1)
        Me.tabPage4.Controls.Add(Me.label17)
        Me.tabPage4.Controls.Add(Me.textBox3)
        Me.tabPage4.Controls.Add(Me.label16)
        Me.tabPage4.Controls.Add(Me.comboBox3)
        Me.tabPage4.Controls.Add(Me.label20)
        Me.tabPage4.Controls.Add(Me.comboBox2)
        Me.tabPage4.Controls.Add(Me.label15)
        Me.tabPage4.BackColor = System.Drawing.Color.White
        Me.tabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage4.Location = New System.Drawing.Point(164, 4)
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Size = New System.Drawing.Size(726, 522)
        Me.tabPage4.TabIndex = 3
        Me.tabPage4.Text = "Preferences"
        '
        'tabPage5
        '
        Me.tabPage5.Controls.Add(Me.button22)
        Me.tabPage5.Controls.Add(Me.button13)
        Me.tabPage5.Controls.Add(Me.button12)
        Me.tabPage5.Controls.Add(Me.checkBox3)
        Me.tabPage5.Controls.Add(Me.checkBox2)
        Me.tabPage5.Controls.Add(Me.checkBox1)
        Me.tabPage5.Controls.Add(Me.numericUpDown2)
        Me.tabPage5.Controls.Add(Me.label21)
        Me.tabPage5.Controls.Add(Me.textBox5)
        Me.tabPage5.Controls.Add(Me.label23)
        Me.tabPage5.Controls.Add(Me.textBox4)
        Me.tabPage5.Controls.Add(Me.label22)
        Me.tabPage5.Controls.Add(Me.button11)
        Me.tabPage5.Controls.Add(Me.button10)
        Me.tabPage5.Controls.Add(Me.button9)
        Me.tabPage5.Controls.Add(Me.pagination1)
        Me.tabPage5.Controls.Add(Me.dataGridView1)
        Me.tabPage5.Controls.Add(Me.textBox6)
        Me.tabPage5.Controls.Add(Me.label24)
        Me.tabPage5.BackColor = System.Drawing.Color.White
        Me.tabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage5.Location = New System.Drawing.Point(164, 4)
        Me.tabPage5.Name = "tabPage5"
        Me.tabPage5.Size = New System.Drawing.Size(726, 522)
        Me.tabPage5.TabIndex = 4
        Me.tabPage5.Text = "Employees"
        '
        'tabPage6
        '
        Me.tabPage6.Controls.Add(Me.Panel2)
        Me.tabPage6.Controls.Add(Me.button17)
        Me.tabPage6.Controls.Add(Me.panel1)
        Me.tabPage6.Controls.Add(Me.label26)
        Me.tabPage6.Controls.Add(Me.label25)
        Me.tabPage6.Controls.Add(Me.pictureBox2)
        Me.tabPage6.BackColor = System.Drawing.Color.White
        Me.tabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage6.Location = New System.Drawing.Point(164, 4)
        Me.tabPage6.Name = "tabPage6"
        Me.tabPage6.Size = New System.Drawing.Size(726, 522)
        Me.tabPage6.TabIndex = 5
        Me.tabPage6.Text = "About"
        '
        'tabPage7
        '
        Me.tabPage7.Controls.Add(Me.button15)
        Me.tabPage7.Controls.Add(Me.textBox7)
        Me.tabPage7.Controls.Add(Me.label30)
        Me.tabPage7.Controls.Add(Me.checkBox7)
        Me.tabPage7.Controls.Add(Me.checkBox6)
        Me.tabPage7.Controls.Add(Me.checkBox5)
        Me.tabPage7.Controls.Add(Me.checkBox4)
        Me.tabPage7.Controls.Add(Me.label29)
        Me.tabPage7.BackColor = System.Drawing.Color.White
        Me.tabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage7.Location = New System.Drawing.Point(164, 4)
        Me.tabPage7.Name = "tabPage7"
        Me.tabPage7.Size = New System.Drawing.Size(726, 522)
        Me.tabPage7.TabIndex = 6
        Me.tabPage7.Text = "Sales"
        '
        'tabPage8
        '
        Me.tabPage8.Controls.Add(Me.button16)
        Me.tabPage8.Controls.Add(Me.groupBox2)
        Me.tabPage8.Controls.Add(Me.groupBox1)
        Me.tabPage8.Controls.Add(Me.checkBox9)
        Me.tabPage8.Controls.Add(Me.checkBox8)
        Me.tabPage8.BackColor = System.Drawing.Color.White
        Me.tabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage8.Location = New System.Drawing.Point(164, 4)
        Me.tabPage8.Name = "tabPage8"
        Me.tabPage8.Size = New System.Drawing.Size(726, 522)
        Me.tabPage8.TabIndex = 7
        Me.tabPage8.Text = "Stock"
        '
        'tabPage9
        '
        Me.tabPage9.Controls.Add(Me.pagination2)
        Me.tabPage9.Controls.Add(Me.dataGridView2)
        Me.tabPage9.Controls.Add(Me.button19)
        Me.tabPage9.Controls.Add(Me.button18)
        Me.tabPage9.Controls.Add(Me.dateTimePicker2)
        Me.tabPage9.Controls.Add(Me.label34)
        Me.tabPage9.Controls.Add(Me.dateTimePicker1)
        Me.tabPage9.Controls.Add(Me.label33)
        Me.tabPage9.Controls.Add(Me.comboBox4)
        Me.tabPage9.Controls.Add(Me.label36)
        Me.tabPage9.Controls.Add(Me.comboBox7)
        Me.tabPage9.Controls.Add(Me.label35)
        Me.tabPage9.Controls.Add(Me.label31)
        Me.tabPage9.Controls.Add(Me.label32)
        Me.tabPage9.BackColor = System.Drawing.Color.White
        Me.tabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage9.Location = New System.Drawing.Point(164, 4)
        Me.tabPage9.Name = "tabPage9"
        Me.tabPage9.Size = New System.Drawing.Size(726, 522)
        Me.tabPage9.TabIndex = 8
        Me.tabPage9.Text = "Activity Log"
        '
        'tabPage10
        '
        Me.tabPage10.Controls.Add(Me.button20)
        Me.tabPage10.Controls.Add(Me.dataGridView3)
        Me.tabPage10.BackColor = System.Drawing.Color.White
        Me.tabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage10.Location = New System.Drawing.Point(164, 4)
        Me.tabPage10.Name = "tabPage10"
        Me.tabPage10.Size = New System.Drawing.Size(726, 522)
        Me.tabPage10.TabIndex = 9
        Me.tabPage10.Text = "Store Locations"
        '
        'tabPage11
        '
        Me.tabPage11.Controls.Add(Me.dataGridView4)
        Me.tabPage11.Controls.Add(Me.label39)
        Me.tabPage11.Controls.Add(Me.button21)
        Me.tabPage11.Controls.Add(Me.comboBox6)
        Me.tabPage11.Controls.Add(Me.label38)
        Me.tabPage11.Controls.Add(Me.comboBox5)
        Me.tabPage11.Controls.Add(Me.label37)
        Me.tabPage11.BackColor = System.Drawing.Color.White
        Me.tabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage11.Location = New System.Drawing.Point(164, 4)
        Me.tabPage11.Name = "tabPage11"
        Me.tabPage11.Size = New System.Drawing.Size(726, 522)
        Me.tabPage11.TabIndex = 10
        Me.tabPage11.Text = "Accounting"
        '
        'label2
        '
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label2.Location = New System.Drawing.Point(15, 15)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(120, 29)
        Me.label2.TabIndex = 0
        Me.label2.Text = "Report Type"
        '
        'comboBox1
        '
        Me.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(145, 15)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(290, 29)
        Me.comboBox1.TabIndex = 1
        '
        'label3
        '
        Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label3.Location = New System.Drawing.Point(15, 55)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(120, 29)
        Me.label3.TabIndex = 2
        Me.label3.Text = "Designs"
        '
        'listBox1
        '
        Me.listBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.listBox1.FormattingEnabled = True
        Me.listBox1.ItemHeight = 21
        Me.listBox1.Location = New System.Drawing.Point(145, 55)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.Size = New System.Drawing.Size(290, 420)
        Me.listBox1.TabIndex = 3
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(450, 55)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(160, 36)
        Me.button1.TabIndex = 4
        Me.button1.Text = "New Design"
        Me.button1.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(450, 97)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(160, 36)
        Me.button2.TabIndex = 5
        Me.button2.Text = "Edit Design"
        Me.button2.UseVisualStyleBackColor = True
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(450, 139)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(160, 36)
        Me.button3.TabIndex = 6
        Me.button3.Text = "Delete Design"
        Me.button3.UseVisualStyleBackColor = True
        '
        'label4
        '
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label4.Location = New System.Drawing.Point(10, 15)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(135, 29)
        Me.label4.TabIndex = 0
        Me.label4.Text = "Company Name"
        '
        'compName
        '
        Me.compName.Location = New System.Drawing.Point(150, 15)
        Me.compName.Name = "compName"
        Me.compName.Size = New System.Drawing.Size(290, 29)
        Me.compName.TabIndex = 1
        '
        'label5
        '
        Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label5.Location = New System.Drawing.Point(10, 55)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(135, 29)
        Me.label5.TabIndex = 2
        Me.label5.Text = "Address"
        '
        'CompAddress
        '
        Me.CompAddress.Location = New System.Drawing.Point(150, 55)
        Me.CompAddress.Name = "CompAddress"
        Me.CompAddress.Size = New System.Drawing.Size(290, 29)
        Me.CompAddress.TabIndex = 3
        '
        'label6
        '
        Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label6.Location = New System.Drawing.Point(10, 95)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(135, 29)
        Me.label6.TabIndex = 4
        Me.label6.Text = "City"
        '
        'CompanyCity
        '
        Me.CompanyCity.Location = New System.Drawing.Point(150, 95)
        Me.CompanyCity.Name = "CompanyCity"
        Me.CompanyCity.Size = New System.Drawing.Size(290, 29)
        Me.CompanyCity.TabIndex = 5
        '
        'label7
        '
        Me.label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label7.Location = New System.Drawing.Point(10, 135)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(135, 29)
        Me.label7.TabIndex = 6
        Me.label7.Text = "Zip Code"
        '
        'CompanyZip
        '
        Me.CompanyZip.Location = New System.Drawing.Point(150, 135)
        Me.CompanyZip.Name = "CompanyZip"
        Me.CompanyZip.Size = New System.Drawing.Size(290, 29)
        Me.CompanyZip.TabIndex = 7
        '
        'label8
        '
        Me.label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label8.Location = New System.Drawing.Point(10, 175)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(135, 29)
        Me.label8.TabIndex = 8
        Me.label8.Text = "Telephone"
        '
        'CompanyTel
        '
        Me.CompanyTel.Location = New System.Drawing.Point(150, 175)
        Me.CompanyTel.Name = "CompanyTel"
        Me.CompanyTel.Size = New System.Drawing.Size(290, 29)
        Me.CompanyTel.TabIndex = 9
        '
        'label9
        '
        Me.label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label9.Location = New System.Drawing.Point(10, 215)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(135, 29)
        Me.label9.TabIndex = 10
        Me.label9.Text = "Email"
        '
        'CompanyEmail
        '
        Me.CompanyEmail.Location = New System.Drawing.Point(150, 215)
        Me.CompanyEmail.Name = "CompanyEmail"
        Me.CompanyEmail.Size = New System.Drawing.Size(290, 29)
        Me.CompanyEmail.TabIndex = 11
        '
        'label11
        '
        Me.label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label11.Location = New System.Drawing.Point(10, 255)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(135, 29)
        Me.label11.TabIndex = 12
        Me.label11.Text = "Website"
        '
        'CompanySite
        '
        Me.CompanySite.Location = New System.Drawing.Point(150, 255)
        Me.CompanySite.Name = "CompanySite"
        Me.CompanySite.Size = New System.Drawing.Size(290, 29)
        Me.CompanySite.TabIndex = 13
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(460, 15)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(160, 29)
        Me.label10.TabIndex = 14
        Me.label10.Text = "Logo"
        '
        'pictureBox1
        '
        Me.pictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBox1.TabStop = False
        Me.pictureBox1.Location = New System.Drawing.Point(460, 50)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(160, 130)
        Me.pictureBox1.TabIndex = 15
        '
        'button5
        '
        Me.button5.Location = New System.Drawing.Point(460, 188)
        Me.button5.Name = "button5"
        Me.button5.Size = New System.Drawing.Size(160, 36)
        Me.button5.TabIndex = 16
        Me.button5.Text = "Browse"
        Me.button5.UseVisualStyleBackColor = True
        '
        'button6
        '
        Me.button6.Location = New System.Drawing.Point(460, 230)
        Me.button6.Name = "button6"
        Me.button6.Size = New System.Drawing.Size(160, 36)
        Me.button6.TabIndex = 17
        Me.button6.Text = "Remove"
        Me.button6.UseVisualStyleBackColor = True
        '
        'button4
        '
        Me.button4.Location = New System.Drawing.Point(150, 300)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(140, 36)
        Me.button4.TabIndex = 18
        Me.button4.Text = "Save Changes"
        Me.button4.UseVisualStyleBackColor = True
        '
        'button7
        '
        Me.button7.Location = New System.Drawing.Point(300, 300)
        Me.button7.Name = "button7"
        Me.button7.Size = New System.Drawing.Size(140, 36)
        Me.button7.TabIndex = 19
        Me.button7.Text = "Undo Changes"
        Me.button7.UseVisualStyleBackColor = True
        '
        'label12
        '
        Me.label12.Font = New System.Drawing.Font("Segoe UI Light", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label12.Location = New System.Drawing.Point(15, 15)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(600, 29)
        Me.label12.TabIndex = 0
        Me.label12.Text = "Text printed on receipts"
        '
        'label13
        '
        Me.label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label13.Location = New System.Drawing.Point(15, 55)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(120, 29)
        Me.label13.TabIndex = 1
        Me.label13.Text = "Header"
        '
        'textBox1
        '
        Me.textBox1.Multiline = True
        Me.textBox1.Location = New System.Drawing.Point(145, 55)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(420, 90)
        Me.textBox1.TabIndex = 2
        '
        'label14
        '
        Me.label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label14.Location = New System.Drawing.Point(15, 160)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(120, 29)
        Me.label14.TabIndex = 3
        Me.label14.Text = "Footer"
        '
        'textBox2
        '
        Me.textBox2.Multiline = True
        Me.textBox2.Location = New System.Drawing.Point(145, 160)
        Me.textBox2.Name = "textBox2"
        Me.textBox2.Size = New System.Drawing.Size(420, 90)
        Me.textBox2.TabIndex = 4
        '
        'label15
        '
        Me.label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label15.Location = New System.Drawing.Point(15, 15)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(170, 29)
        Me.label15.TabIndex = 0
        Me.label15.Text = "Receipt Printer"
        '
        'comboBox2
        '
        Me.comboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox2.FormattingEnabled = True
        Me.comboBox2.Location = New System.Drawing.Point(195, 15)
        Me.comboBox2.Name = "comboBox2"
        Me.comboBox2.Size = New System.Drawing.Size(330, 29)
        Me.comboBox2.TabIndex = 1
        '
        'label20
        '
        Me.label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label20.Location = New System.Drawing.Point(15, 55)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(170, 29)
        Me.label20.TabIndex = 2
        Me.label20.Text = "Language"
        '
        'comboBox3
        '
        Me.comboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox3.FormattingEnabled = True
        Me.comboBox3.Location = New System.Drawing.Point(195, 55)
        Me.comboBox3.Name = "comboBox3"
        Me.comboBox3.Size = New System.Drawing.Size(330, 29)
        Me.comboBox3.TabIndex = 3
        '
        'label16
        '
        Me.label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label16.Location = New System.Drawing.Point(15, 95)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(170, 29)
        Me.label16.TabIndex = 4
        Me.label16.Text = "Currency Symbol"
        '
        'textBox3
        '
        Me.textBox3.Location = New System.Drawing.Point(195, 95)
        Me.textBox3.Name = "textBox3"
        Me.textBox3.Size = New System.Drawing.Size(120, 29)
        Me.textBox3.TabIndex = 5
        '
        'label17
        '
        Me.label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label17.Location = New System.Drawing.Point(15, 135)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(170, 29)
        Me.label17.TabIndex = 6
        Me.label17.Text = "Items per Page"
        '
        'numericUpDown1
        '
        Me.numericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDown1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numericUpDown1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numericUpDown1.Location = New System.Drawing.Point(195, 135)
        Me.numericUpDown1.Name = "numericUpDown1"
        Me.numericUpDown1.Size = New System.Drawing.Size(120, 29)
        Me.numericUpDown1.TabIndex = 7
        '
        'label18
        '
        Me.label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label18.Location = New System.Drawing.Point(15, 175)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(170, 29)
        Me.label18.TabIndex = 8
        Me.label18.Text = "Preview"
        '
        'label19
        '
        Me.label19.Location = New System.Drawing.Point(195, 175)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(330, 29)
        Me.label19.TabIndex = 9
        '
        'button8
        '
        Me.button8.Location = New System.Drawing.Point(195, 220)
        Me.button8.Name = "button8"
        Me.button8.Size = New System.Drawing.Size(150, 36)
        Me.button8.TabIndex = 10
        Me.button8.Text = "Save"
        Me.button8.UseVisualStyleBackColor = True
        '
        'label24
        '
        Me.label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label24.Location = New System.Drawing.Point(15, 15)
        Me.label24.Name = "label24"
        Me.label24.Size = New System.Drawing.Size(80, 29)
        Me.label24.TabIndex = 0
        Me.label24.Text = "Search"
        '
        'textBox6
        '
        Me.textBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.textBox6.Location = New System.Drawing.Point(100, 15)
        Me.textBox6.Name = "textBox6"
        Me.textBox6.Size = New System.Drawing.Size(330, 29)
        Me.textBox6.TabIndex = 1
        '
        'dataGridView1
        '
        Me.dataGridView1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dataGridView1.AllowUserToAddRows = False
        Me.dataGridView1.AllowUserToDeleteRows = False
        Me.dataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView1.MultiSelect = False
        Me.dataGridView1.ReadOnly = True
        Me.dataGridView1.RowHeadersVisible = False
        Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.dataGridView1.Location = New System.Drawing.Point(15, 55)
        Me.dataGridView1.Name = "dataGridView1"
        Me.dataGridView1.Size = New System.Drawing.Size(415, 370)
        Me.dataGridView1.TabIndex = 2
        '
        'pagination1
        '
        Me.pagination1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pagination1.Location = New System.Drawing.Point(15, 435)
        Me.pagination1.Name = "pagination1"
        Me.pagination1.Size = New System.Drawing.Size(365, 36)
        Me.pagination1.TabIndex = 3
        '
        'button9
        '
        Me.button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.button9.Location = New System.Drawing.Point(15, 477)
        Me.button9.Name = "button9"
        Me.button9.Size = New System.Drawing.Size(110, 36)
        Me.button9.TabIndex = 4
        Me.button9.Text = "Add"
        Me.button9.UseVisualStyleBackColor = True
        '
        'button10
        '
        Me.button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.button10.Location = New System.Drawing.Point(131, 477)
        Me.button10.Name = "button10"
        Me.button10.Size = New System.Drawing.Size(110, 36)
        Me.button10.TabIndex = 5
        Me.button10.Text = "Edit"
        Me.button10.UseVisualStyleBackColor = True
        '
        'button11
        '
        Me.button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.button11.Location = New System.Drawing.Point(247, 477)
        Me.button11.Name = "button11"
        Me.button11.Size = New System.Drawing.Size(110, 36)
        Me.button11.TabIndex = 6
        Me.button11.Text = "Delete"
        Me.button11.UseVisualStyleBackColor = True
        '
        'label22
        '
        Me.label22.Location = New System.Drawing.Point(440, 55)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(180, 25)
        Me.label22.TabIndex = 7
        Me.label22.Text = "Name"
        '
        'textBox4
        '
        Me.textBox4.Location = New System.Drawing.Point(440, 80)
        Me.textBox4.Name = "textBox4"
        Me.textBox4.Size = New System.Drawing.Size(180, 29)
        Me.textBox4.TabIndex = 8
        '
        'label23
        '
        Me.label23.Location = New System.Drawing.Point(440, 115)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(180, 25)
        Me.label23.TabIndex = 9
        Me.label23.Text = "Password"
        '
        'textBox5
        '
        Me.textBox5.UseSystemPasswordChar = True
        Me.textBox5.Location = New System.Drawing.Point(440, 140)
        Me.textBox5.Name = "textBox5"
        Me.textBox5.Size = New System.Drawing.Size(180, 29)
        Me.textBox5.TabIndex = 10
        '
        'label21
        '
        Me.label21.Location = New System.Drawing.Point(440, 175)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(180, 25)
        Me.label21.TabIndex = 11
        Me.label21.Text = "Role"
        '
        'numericUpDown2
        '
        Me.numericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDown2.Location = New System.Drawing.Point(440, 200)
        Me.numericUpDown2.Name = "numericUpDown2"
        Me.numericUpDown2.Size = New System.Drawing.Size(100, 29)
        Me.numericUpDown2.TabIndex = 12
        '
        'checkBox1
        '
        Me.checkBox1.Location = New System.Drawing.Point(440, 235)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Size = New System.Drawing.Size(180, 29)
        Me.checkBox1.TabIndex = 13
        Me.checkBox1.Text = "Active"
        Me.checkBox1.Visible = False
        Me.checkBox1.UseVisualStyleBackColor = True
        '
        'checkBox2
        '
        Me.checkBox2.Location = New System.Drawing.Point(440, 265)
        Me.checkBox2.Name = "checkBox2"
        Me.checkBox2.Size = New System.Drawing.Size(180, 29)
        Me.checkBox2.TabIndex = 14
        Me.checkBox2.Text = "Show Password"
        Me.checkBox2.UseVisualStyleBackColor = True
        '
        'checkBox3
        '
        Me.checkBox3.Location = New System.Drawing.Point(440, 295)
        Me.checkBox3.Name = "checkBox3"
        Me.checkBox3.Size = New System.Drawing.Size(180, 29)
        Me.checkBox3.TabIndex = 15
        Me.checkBox3.Text = "Change Password"
        Me.checkBox3.UseVisualStyleBackColor = True
        '
        'button12
        '
        Me.button12.Location = New System.Drawing.Point(440, 330)
        Me.button12.Name = "button12"
        Me.button12.Size = New System.Drawing.Size(87, 36)
        Me.button12.TabIndex = 16
        Me.button12.Text = "Save"
        Me.button12.UseVisualStyleBackColor = True
        '
        'button13
        '
        Me.button13.Location = New System.Drawing.Point(533, 330)
        Me.button13.Name = "button13"
        Me.button13.Size = New System.Drawing.Size(87, 36)
        Me.button13.TabIndex = 17
        Me.button13.Text = "Cancel"
        Me.button13.UseVisualStyleBackColor = True
        '
        'button22
        '
        Me.button22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.button22.Location = New System.Drawing.Point(440, 435)
        Me.button22.Name = "button22"
        Me.button22.Size = New System.Drawing.Size(180, 36)
        Me.button22.TabIndex = 18
        Me.button22.Text = "Role Permissions"
        Me.button22.UseVisualStyleBackColor = True
        '
        'pictureBox2
        '
        Me.pictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBox2.TabStop = False
        Me.pictureBox2.Location = New System.Drawing.Point(15, 15)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.pictureBox2.TabIndex = 0
        '
        'label25
        '
        Me.label25.Font = New System.Drawing.Font("Segoe UI Light", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label25.Location = New System.Drawing.Point(130, 15)
        Me.label25.Name = "label25"
        Me.label25.Size = New System.Drawing.Size(350, 35)
        Me.label25.TabIndex = 1
        Me.label25.Text = "MelreTra Point Of Sale 5"
        '
        'label26
        '
        Me.label26.Location = New System.Drawing.Point(130, 55)
        Me.label26.Name = "label26"
        Me.label26.Size = New System.Drawing.Size(350, 29)
        Me.label26.TabIndex = 2
        Me.label26.Text = "Licence"
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.button14)
        Me.panel1.Controls.Add(Me.label28)
        Me.panel1.Controls.Add(Me.label27)
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel1.Location = New System.Drawing.Point(15, 125)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(490, 100)
        Me.panel1.TabIndex = 3
        '
        'label27
        '
        Me.label27.Location = New System.Drawing.Point(10, 8)
        Me.label27.Name = "label27"
        Me.label27.Size = New System.Drawing.Size(320, 29)
        Me.label27.TabIndex = 0
        '
        'label28
        '
        Me.label28.Location = New System.Drawing.Point(10, 45)
        Me.label28.Name = "label28"
        Me.label28.Size = New System.Drawing.Size(320, 45)
        Me.label28.TabIndex = 1
        '
        'button14
        '
        Me.button14.Location = New System.Drawing.Point(340, 8)
        Me.button14.Name = "button14"
        Me.button14.Size = New System.Drawing.Size(140, 36)
        Me.button14.TabIndex = 2
        Me.button14.Text = "Register"
        Me.button14.UseVisualStyleBackColor = True
        '
        'button17
        '
        Me.button17.Location = New System.Drawing.Point(130, 84)
        Me.button17.Name = "button17"
        Me.button17.Size = New System.Drawing.Size(140, 36)
        Me.button17.TabIndex = 4
        Me.button17.Text = "Developer"
        Me.button17.UseVisualStyleBackColor = True
        Me.button17.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.Button29)
        Me.Panel2.Controls.Add(Me.Button28)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.CheckBox15)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.Button27)
        Me.Panel2.Controls.Add(Me.Button26)
        Me.Panel2.Controls.Add(Me.Button25)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(15, 235)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(490, 280)
        Me.Panel2.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Segoe UI Light", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(10, 8)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(400, 29)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Online Sync"
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Segoe UI Light", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(10, 40)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(470, 25)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "Keeps this store in step with the other terminals of its organisation."
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(10, 72)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(150, 36)
        Me.Button25.TabIndex = 2
        Me.Button25.Text = "Register Store"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(166, 72)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(100, 36)
        Me.Button26.TabIndex = 3
        Me.Button26.Text = "Connect"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(272, 72)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(100, 36)
        Me.Button27.TabIndex = 4
        Me.Button27.Text = "Disconnect"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label43.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label43.Location = New System.Drawing.Point(380, 76)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 29)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "More ..."
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(10, 115)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(300, 29)
        Me.CheckBox15.TabIndex = 6
        Me.CheckBox15.Text = "Sync in the background"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label48)
        Me.Panel3.Controls.Add(Me.Label45)
        Me.Panel3.Controls.Add(Me.Label47)
        Me.Panel3.Controls.Add(Me.Label46)
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Location = New System.Drawing.Point(10, 150)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(360, 90)
        Me.Panel3.TabIndex = 7
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(5, 5)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(130, 29)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Terminal Code"
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Segoe UI Light", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(140, 5)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(215, 29)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "0000-0000"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(5, 40)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(130, 29)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Status"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(140, 40)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(215, 45)
        Me.Label48.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label41.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label41.Location = New System.Drawing.Point(380, 150)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 29)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "Copy Code"
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(380, 183)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(100, 36)
        Me.Button28.TabIndex = 9
        Me.Button28.Text = "Refresh"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(380, 225)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(100, 36)
        Me.Button29.TabIndex = 10
        Me.Button29.Text = "Sync Now"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 245)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(200, 29)
        Me.LinkLabel1.TabIndex = 11
        Me.LinkLabel1.Text = "View Sync Log"
        '
        'label29
        '
        Me.label29.Font = New System.Drawing.Font("Segoe UI Light", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label29.Location = New System.Drawing.Point(15, 15)
        Me.label29.Name = "label29"
        Me.label29.Size = New System.Drawing.Size(500, 29)
        Me.label29.TabIndex = 0
        Me.label29.Text = "Charge tax on"
        '
        'checkBox4
        '
        Me.checkBox4.Location = New System.Drawing.Point(30, 50)
        Me.checkBox4.Name = "checkBox4"
        Me.checkBox4.Size = New System.Drawing.Size(300, 29)
        Me.checkBox4.TabIndex = 1
        Me.checkBox4.Text = "Sales"
        Me.checkBox4.UseVisualStyleBackColor = True
        '
        'checkBox5
        '
        Me.checkBox5.Location = New System.Drawing.Point(30, 85)
        Me.checkBox5.Name = "checkBox5"
        Me.checkBox5.Size = New System.Drawing.Size(300, 29)
        Me.checkBox5.TabIndex = 2
        Me.checkBox5.Text = "Goods Out"
        Me.checkBox5.UseVisualStyleBackColor = True
        '
        'checkBox6
        '
        Me.checkBox6.Location = New System.Drawing.Point(30, 120)
        Me.checkBox6.Name = "checkBox6"
        Me.checkBox6.Size = New System.Drawing.Size(300, 29)
        Me.checkBox6.TabIndex = 3
        Me.checkBox6.Text = "Purchases"
        Me.checkBox6.UseVisualStyleBackColor = True
        '
        'checkBox7
        '
        Me.checkBox7.Location = New System.Drawing.Point(30, 155)
        Me.checkBox7.Name = "checkBox7"
        Me.checkBox7.Size = New System.Drawing.Size(300, 29)
        Me.checkBox7.TabIndex = 4
        Me.checkBox7.Text = "Goods Received"
        Me.checkBox7.UseVisualStyleBackColor = True
        '
        'label30
        '
        Me.label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label30.Location = New System.Drawing.Point(15, 200)
        Me.label30.Name = "label30"
        Me.label30.Size = New System.Drawing.Size(140, 29)
        Me.label30.TabIndex = 5
        Me.label30.Text = "Tax Rate (%)"
        '
        'textBox7
        '
        Me.textBox7.Location = New System.Drawing.Point(165, 200)
        Me.textBox7.Name = "textBox7"
        Me.textBox7.Size = New System.Drawing.Size(100, 29)
        Me.textBox7.TabIndex = 6
        '
        'button15
        '
        Me.button15.Location = New System.Drawing.Point(165, 245)
        Me.button15.Name = "button15"
        Me.button15.Size = New System.Drawing.Size(150, 36)
        Me.button15.TabIndex = 7
        Me.button15.Text = "Save"
        Me.button15.UseVisualStyleBackColor = True
        '
        'checkBox8
        '
        Me.checkBox8.Location = New System.Drawing.Point(15, 15)
        Me.checkBox8.Name = "checkBox8"
        Me.checkBox8.Size = New System.Drawing.Size(440, 29)
        Me.checkBox8.TabIndex = 0
        Me.checkBox8.Text = "Check quantity on hand before a sale"
        Me.checkBox8.UseVisualStyleBackColor = True
        '
        'checkBox9
        '
        Me.checkBox9.Location = New System.Drawing.Point(15, 50)
        Me.checkBox9.Name = "checkBox9"
        Me.checkBox9.Size = New System.Drawing.Size(440, 29)
        Me.checkBox9.TabIndex = 1
        Me.checkBox9.Text = "Check quantity on hand before moving stock"
        Me.checkBox9.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.checkBox12)
        Me.groupBox1.Controls.Add(Me.checkBox11)
        Me.groupBox1.Controls.Add(Me.checkBox10)
        Me.groupBox1.TabStop = False
        Me.groupBox1.Location = New System.Drawing.Point(15, 90)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(300, 140)
        Me.groupBox1.TabIndex = 2
        Me.groupBox1.Text = "Receipts"
        '
        'checkBox10
        '
        Me.checkBox10.Location = New System.Drawing.Point(15, 30)
        Me.checkBox10.Name = "checkBox10"
        Me.checkBox10.Size = New System.Drawing.Size(275, 29)
        Me.checkBox10.TabIndex = 0
        Me.checkBox10.Text = "Print a receipt after each sale"
        Me.checkBox10.UseVisualStyleBackColor = True
        '
        'checkBox11
        '
        Me.checkBox11.Location = New System.Drawing.Point(15, 65)
        Me.checkBox11.Name = "checkBox11"
        Me.checkBox11.Size = New System.Drawing.Size(275, 29)
        Me.checkBox11.TabIndex = 1
        Me.checkBox11.Text = "Show print preview"
        Me.checkBox11.UseVisualStyleBackColor = True
        '
        'checkBox12
        '
        Me.checkBox12.Location = New System.Drawing.Point(15, 100)
        Me.checkBox12.Name = "checkBox12"
        Me.checkBox12.Size = New System.Drawing.Size(275, 29)
        Me.checkBox12.TabIndex = 2
        Me.checkBox12.Text = "Ask before printing"
        Me.checkBox12.UseVisualStyleBackColor = True
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.checkBox14)
        Me.groupBox2.Controls.Add(Me.checkBox13)
        Me.groupBox2.TabStop = False
        Me.groupBox2.Location = New System.Drawing.Point(15, 240)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(300, 105)
        Me.groupBox2.TabIndex = 3
        Me.groupBox2.Text = "Returns"
        '
        'checkBox13
        '
        Me.checkBox13.Location = New System.Drawing.Point(15, 30)
        Me.checkBox13.Name = "checkBox13"
        Me.checkBox13.Size = New System.Drawing.Size(275, 29)
        Me.checkBox13.TabIndex = 0
        Me.checkBox13.Text = "Allow returns of goods received"
        Me.checkBox13.UseVisualStyleBackColor = True
        '
        'checkBox14
        '
        Me.checkBox14.Location = New System.Drawing.Point(15, 65)
        Me.checkBox14.Name = "checkBox14"
        Me.checkBox14.Size = New System.Drawing.Size(275, 29)
        Me.checkBox14.TabIndex = 1
        Me.checkBox14.Text = "Allow returns of goods out"
        Me.checkBox14.UseVisualStyleBackColor = True
        '
        'button16
        '
        Me.button16.Location = New System.Drawing.Point(15, 360)
        Me.button16.Name = "button16"
        Me.button16.Size = New System.Drawing.Size(150, 36)
        Me.button16.TabIndex = 4
        Me.button16.Text = "Save"
        Me.button16.UseVisualStyleBackColor = True
        '
        'label32
        '
        Me.label32.Font = New System.Drawing.Font("Segoe UI Light", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label32.Location = New System.Drawing.Point(15, 10)
        Me.label32.Name = "label32"
        Me.label32.Size = New System.Drawing.Size(300, 29)
        Me.label32.TabIndex = 0
        Me.label32.Text = "Activity Log"
        '
        'label31
        '
        Me.label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label31.Location = New System.Drawing.Point(320, 10)
        Me.label31.Name = "label31"
        Me.label31.Size = New System.Drawing.Size(300, 29)
        Me.label31.TabIndex = 1
        '
        'label35
        '
        Me.label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label35.Location = New System.Drawing.Point(15, 45)
        Me.label35.Name = "label35"
        Me.label35.Size = New System.Drawing.Size(80, 29)
        Me.label35.TabIndex = 2
        Me.label35.Text = "Period"
        '
        'comboBox7
        '
        Me.comboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox7.FormattingEnabled = True
        Me.comboBox7.Location = New System.Drawing.Point(100, 45)
        Me.comboBox7.Name = "comboBox7"
        Me.comboBox7.Size = New System.Drawing.Size(180, 29)
        Me.comboBox7.TabIndex = 3
        '
        'label36
        '
        Me.label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label36.Location = New System.Drawing.Point(290, 45)
        Me.label36.Name = "label36"
        Me.label36.Size = New System.Drawing.Size(90, 29)
        Me.label36.TabIndex = 4
        Me.label36.Text = "Employee"
        '
        'comboBox4
        '
        Me.comboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox4.FormattingEnabled = True
        Me.comboBox4.Location = New System.Drawing.Point(385, 45)
        Me.comboBox4.Name = "comboBox4"
        Me.comboBox4.Size = New System.Drawing.Size(150, 29)
        Me.comboBox4.TabIndex = 5
        '
        'label33
        '
        Me.label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label33.Location = New System.Drawing.Point(15, 80)
        Me.label33.Name = "label33"
        Me.label33.Size = New System.Drawing.Size(80, 29)
        Me.label33.TabIndex = 6
        Me.label33.Text = "From"
        '
        'dateTimePicker1
        '
        Me.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dateTimePicker1.Location = New System.Drawing.Point(100, 80)
        Me.dateTimePicker1.Name = "dateTimePicker1"
        Me.dateTimePicker1.Size = New System.Drawing.Size(180, 29)
        Me.dateTimePicker1.TabIndex = 7
        '
        'label34
        '
        Me.label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label34.Location = New System.Drawing.Point(290, 80)
        Me.label34.Name = "label34"
        Me.label34.Size = New System.Drawing.Size(90, 29)
        Me.label34.TabIndex = 8
        Me.label34.Text = "To"
        '
        'dateTimePicker2
        '
        Me.dateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dateTimePicker2.Location = New System.Drawing.Point(385, 80)
        Me.dateTimePicker2.Name = "dateTimePicker2"
        Me.dateTimePicker2.Size = New System.Drawing.Size(150, 29)
        Me.dateTimePicker2.TabIndex = 9
        '
        'button18
        '
        Me.button18.Location = New System.Drawing.Point(545, 45)
        Me.button18.Name = "button18"
        Me.button18.Size = New System.Drawing.Size(80, 36)
        Me.button18.TabIndex = 10
        Me.button18.Text = "Show"
        Me.button18.UseVisualStyleBackColor = True
        '
        'button19
        '
        Me.button19.Location = New System.Drawing.Point(545, 80)
        Me.button19.Name = "button19"
        Me.button19.Size = New System.Drawing.Size(80, 36)
        Me.button19.TabIndex = 11
        Me.button19.Text = "Print"
        Me.button19.UseVisualStyleBackColor = True
        '
        'dataGridView2
        '
        Me.dataGridView2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGridView2.AllowUserToAddRows = False
        Me.dataGridView2.AllowUserToDeleteRows = False
        Me.dataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView2.MultiSelect = False
        Me.dataGridView2.ReadOnly = True
        Me.dataGridView2.RowHeadersVisible = False
        Me.dataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dataGridViewTextBoxColumn1, Me.dataGridViewTextBoxColumn2, Me.dataGridViewTextBoxColumn3, Me.dataGridViewTextBoxColumn4})
        Me.dataGridView2.Location = New System.Drawing.Point(15, 120)
        Me.dataGridView2.Name = "dataGridView2"
        Me.dataGridView2.Size = New System.Drawing.Size(610, 350)
        Me.dataGridView2.TabIndex = 12
        '
        'pagination2
        '
        Me.pagination2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pagination2.Location = New System.Drawing.Point(15, 478)
        Me.pagination2.Name = "pagination2"
        Me.pagination2.Size = New System.Drawing.Size(365, 36)
        Me.pagination2.TabIndex = 13
        '
        'dataGridView3
        '
        Me.dataGridView3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGridView3.AllowUserToAddRows = False
        Me.dataGridView3.AllowUserToDeleteRows = False
        Me.dataGridView3.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView3.MultiSelect = False
        Me.dataGridView3.RowHeadersVisible = False
        Me.dataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView3.ContextMenuStrip = Me.contextMenuStrip2
        Me.dataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12})
        Me.dataGridView3.Location = New System.Drawing.Point(15, 15)
        Me.dataGridView3.Name = "dataGridView3"
        Me.dataGridView3.Size = New System.Drawing.Size(610, 440)
        Me.dataGridView3.TabIndex = 0
        '
        'button20
        '
        Me.button20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.button20.Location = New System.Drawing.Point(15, 465)
        Me.button20.Name = "button20"
        Me.button20.Size = New System.Drawing.Size(170, 36)
        Me.button20.TabIndex = 1
        Me.button20.Text = "Add Location"
        Me.button20.UseVisualStyleBackColor = True
        '
        'label37
        '
        Me.label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label37.Location = New System.Drawing.Point(15, 15)
        Me.label37.Name = "label37"
        Me.label37.Size = New System.Drawing.Size(120, 29)
        Me.label37.TabIndex = 0
        Me.label37.Text = "Company"
        '
        'comboBox5
        '
        Me.comboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox5.FormattingEnabled = True
        Me.comboBox5.Location = New System.Drawing.Point(145, 15)
        Me.comboBox5.Name = "comboBox5"
        Me.comboBox5.Size = New System.Drawing.Size(290, 29)
        Me.comboBox5.TabIndex = 1
        '
        'label38
        '
        Me.label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label38.Location = New System.Drawing.Point(15, 55)
        Me.label38.Name = "label38"
        Me.label38.Size = New System.Drawing.Size(120, 29)
        Me.label38.TabIndex = 2
        Me.label38.Text = "Link Profile"
        '
        'comboBox6
        '
        Me.comboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox6.FormattingEnabled = True
        Me.comboBox6.Location = New System.Drawing.Point(145, 55)
        Me.comboBox6.Name = "comboBox6"
        Me.comboBox6.Size = New System.Drawing.Size(290, 29)
        Me.comboBox6.TabIndex = 3
        '
        'button21
        '
        Me.button21.Location = New System.Drawing.Point(450, 55)
        Me.button21.Name = "button21"
        Me.button21.Size = New System.Drawing.Size(110, 36)
        Me.button21.TabIndex = 4
        Me.button21.Text = "Save"
        Me.button21.UseVisualStyleBackColor = True
        '
        'label39
        '
        Me.label39.Font = New System.Drawing.Font("Segoe UI Light", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label39.Location = New System.Drawing.Point(15, 100)
        Me.label39.Name = "label39"
        Me.label39.Size = New System.Drawing.Size(400, 29)
        Me.label39.TabIndex = 5
        Me.label39.Text = "Account codes of the profile"
        '
        'dataGridView4
        '
        Me.dataGridView4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGridView4.AllowUserToAddRows = False
        Me.dataGridView4.AllowUserToDeleteRows = False
        Me.dataGridView4.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView4.MultiSelect = False
        Me.dataGridView4.ReadOnly = True
        Me.dataGridView4.RowHeadersVisible = False
        Me.dataGridView4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView4.ContextMenuStrip = Me.AccountLinkCMS
        Me.dataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17})
        Me.dataGridView4.Location = New System.Drawing.Point(15, 135)
        Me.dataGridView4.Name = "dataGridView4"
        Me.dataGridView4.Size = New System.Drawing.Size(610, 375)
        Me.dataGridView4.TabIndex = 6
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Name"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Role"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 110
        '
        'Column4
        '
        Me.Column4.HeaderText = "Telephone"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 110
        Me.Column4.Visible = False
        '
        'Column5
        '
        Me.Column5.HeaderText = "Email"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 110
        Me.Column5.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "Active"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 70
        Me.Column6.Visible = False
        '
        'dataGridViewTextBoxColumn1
        '
        Me.dataGridViewTextBoxColumn1.HeaderText = "Date"
        Me.dataGridViewTextBoxColumn1.Name = "dataGridViewTextBoxColumn1"
        Me.dataGridViewTextBoxColumn1.ReadOnly = True
        Me.dataGridViewTextBoxColumn1.Width = 150
        '
        'dataGridViewTextBoxColumn2
        '
        Me.dataGridViewTextBoxColumn2.HeaderText = "Employee"
        Me.dataGridViewTextBoxColumn2.Name = "dataGridViewTextBoxColumn2"
        Me.dataGridViewTextBoxColumn2.ReadOnly = True
        Me.dataGridViewTextBoxColumn2.Width = 150
        '
        'dataGridViewTextBoxColumn3
        '
        Me.dataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dataGridViewTextBoxColumn3.HeaderText = "Activity"
        Me.dataGridViewTextBoxColumn3.Name = "dataGridViewTextBoxColumn3"
        Me.dataGridViewTextBoxColumn3.ReadOnly = True
        '
        'dataGridViewTextBoxColumn4
        '
        Me.dataGridViewTextBoxColumn4.HeaderText = "Store"
        Me.dataGridViewTextBoxColumn4.Name = "dataGridViewTextBoxColumn4"
        Me.dataGridViewTextBoxColumn4.ReadOnly = True
        Me.dataGridViewTextBoxColumn4.Width = 120
        '
        'Column7
        '
        Me.Column7.HeaderText = "ID"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 60
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column8.HeaderText = "Store Name"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.HeaderText = "Address"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 150
        '
        'Column10
        '
        Me.Column10.HeaderText = "City"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 110
        Me.Column10.Visible = False
        '
        'Column11
        '
        Me.Column11.HeaderText = "Telephone"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 110
        Me.Column11.Visible = False
        '
        'Column12
        '
        Me.Column12.HeaderText = "Active"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 70
        Me.Column12.Visible = False
        '
        'Column13
        '
        Me.Column13.HeaderText = "ID"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 60
        '
        'Column14
        '
        Me.Column14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column14.HeaderText = "Account Link"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'Column15
        '
        Me.Column15.HeaderText = "Description"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 150
        '
        'Column16
        '
        Me.Column16.HeaderText = "Account Code"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 120
        '
        'Column17
        '
        Me.Column17.HeaderText = "Account Name"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 150
        Me.Column17.Visible = False
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addEmployeeToolStripMenuItem, Me.editEmployeeToolStripMenuItem, Me.deleteEmployeeToolStripMenuItem})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.ShowImageMargin = False
        Me.contextMenuStrip1.Size = New System.Drawing.Size(181, 82)
        '
        'addEmployeeToolStripMenuItem
        '
        Me.addEmployeeToolStripMenuItem.Name = "addEmployeeToolStripMenuItem"
        Me.addEmployeeToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.addEmployeeToolStripMenuItem.Text = "Add Employee"
        '
        'editEmployeeToolStripMenuItem
        '
        Me.editEmployeeToolStripMenuItem.Name = "editEmployeeToolStripMenuItem"
        Me.editEmployeeToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.editEmployeeToolStripMenuItem.Text = "Edit Employee"
        '
        'deleteEmployeeToolStripMenuItem
        '
        Me.deleteEmployeeToolStripMenuItem.Name = "deleteEmployeeToolStripMenuItem"
        Me.deleteEmployeeToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.deleteEmployeeToolStripMenuItem.Text = "Delete Employee"
        '
        'contextMenuStrip2
        '
        Me.contextMenuStrip2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.contextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.editToolStripMenuItem, Me.deleteToolStripMenuItem})
        Me.contextMenuStrip2.Name = "contextMenuStrip2"
        Me.contextMenuStrip2.ShowImageMargin = False
        Me.contextMenuStrip2.Size = New System.Drawing.Size(181, 56)
        '
        'editToolStripMenuItem
        '
        Me.editToolStripMenuItem.Name = "editToolStripMenuItem"
        Me.editToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.editToolStripMenuItem.Text = "Edit Location"
        '
        'deleteToolStripMenuItem
        '
        Me.deleteToolStripMenuItem.Name = "deleteToolStripMenuItem"
        Me.deleteToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.deleteToolStripMenuItem.Text = "Delete Location"
        '
        'AccountLinkCMS
        '
        Me.AccountLinkCMS.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.AccountLinkCMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.editAccountLinkToolStripMenuItem})
        Me.AccountLinkCMS.Name = "AccountLinkCMS"
        Me.AccountLinkCMS.ShowImageMargin = False
        Me.AccountLinkCMS.Size = New System.Drawing.Size(181, 30)
        '
        'editAccountLinkToolStripMenuItem
        '
        Me.editAccountLinkToolStripMenuItem.Name = "editAccountLinkToolStripMenuItem"
        Me.editAccountLinkToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.editAccountLinkToolStripMenuItem.Text = "Edit Account Code"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UploadAllToolStripMenuItem, Me.DownloadAllToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.ShowImageMargin = False
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(181, 56)
        '
        'UploadAllToolStripMenuItem
        '
        Me.UploadAllToolStripMenuItem.Name = "UploadAllToolStripMenuItem"
        Me.UploadAllToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.UploadAllToolStripMenuItem.Text = "Upload All"
        '
        'DownloadAllToolStripMenuItem
        '
        Me.DownloadAllToolStripMenuItem.Name = "DownloadAllToolStripMenuItem"
        Me.DownloadAllToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.DownloadAllToolStripMenuItem.Text = "Download All"
        '
        'timer1
        '
        Me.timer1.Interval = 500
        '
        'timer2
        '
        Me.timer2.Interval = 1000
        '
        'toolTip1
        '
        Me.toolTip1.SetToolTip(Me.textBox6, "Type part of a name to filter the list")
        '
        'settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.dotNetBarTabcontrol1)
        Me.Controls.Add(Me.label40)
        Me.Controls.Add(Me.button24)
        Me.Controls.Add(Me.button23)
        Me.Controls.Add(Me.label1)
        Me.Font = New System.Drawing.Font("Segoe UI Light", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "settings"
        Me.Size = New System.Drawing.Size(918, 600)
        CType(Me.dataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuStrip1.ResumeLayout(False)
        Me.contextMenuStrip2.ResumeLayout(False)
        Me.AccountLinkCMS.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.tabPage11.ResumeLayout(False)
        Me.tabPage11.PerformLayout()
        Me.tabPage10.ResumeLayout(False)
        Me.tabPage10.PerformLayout()
        Me.tabPage9.ResumeLayout(False)
        Me.tabPage9.PerformLayout()
        Me.tabPage8.ResumeLayout(False)
        Me.tabPage8.PerformLayout()
        Me.tabPage7.ResumeLayout(False)
        Me.tabPage7.PerformLayout()
        Me.tabPage6.ResumeLayout(False)
        Me.tabPage6.PerformLayout()
        Me.tabPage5.ResumeLayout(False)
        Me.tabPage5.PerformLayout()
        Me.tabPage4.ResumeLayout(False)
        Me.tabPage4.PerformLayout()
        Me.tabPage3.ResumeLayout(False)
        Me.tabPage3.PerformLayout()
        Me.tabPage2.ResumeLayout(False)
        Me.tabPage2.PerformLayout()
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage1.PerformLayout()
        Me.dotNetBarTabcontrol1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Private components As System.ComponentModel.IContainer

    Private WithEvents button24 As System.Windows.Forms.Button
    Private WithEvents button23 As System.Windows.Forms.Button
    Private WithEvents label40 As System.Windows.Forms.Label
    Private WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents editAccountLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AccountLinkCMS As System.Windows.Forms.ContextMenuStrip
    Private WithEvents button22 As System.Windows.Forms.Button
    Private WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents label39 As System.Windows.Forms.Label
    Private WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents dataGridView4 As System.Windows.Forms.DataGridView
    Private WithEvents button21 As System.Windows.Forms.Button
    Private WithEvents label37 As System.Windows.Forms.Label
    Private WithEvents comboBox5 As System.Windows.Forms.ComboBox
    Private WithEvents label38 As System.Windows.Forms.Label
    Private WithEvents comboBox6 As System.Windows.Forms.ComboBox
    Private WithEvents tabPage11 As System.Windows.Forms.TabPage
    Private WithEvents checkBox13 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox14 As System.Windows.Forms.CheckBox
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents checkBox12 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox11 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox10 As System.Windows.Forms.CheckBox
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Column12 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents deleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents editToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents contextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents button20 As System.Windows.Forms.Button
    Private WithEvents dataGridView3 As System.Windows.Forms.DataGridView
    Private WithEvents tabPage10 As System.Windows.Forms.TabPage
    Private WithEvents button19 As System.Windows.Forms.Button
    Private WithEvents comboBox4 As System.Windows.Forms.ComboBox
    Private WithEvents label36 As System.Windows.Forms.Label
    Private WithEvents dataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents dataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents dataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents dataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents dataGridView2 As System.Windows.Forms.DataGridView
    Private WithEvents button18 As System.Windows.Forms.Button
    Private WithEvents comboBox7 As System.Windows.Forms.ComboBox
    Private WithEvents dateTimePicker1 As System.Windows.Forms.DateTimePicker
    Private WithEvents label34 As System.Windows.Forms.Label
    Private WithEvents label35 As System.Windows.Forms.Label
    Private WithEvents dateTimePicker2 As System.Windows.Forms.DateTimePicker
    Private WithEvents label33 As System.Windows.Forms.Label
    Private WithEvents pagination2 As POS5.pagination
    Private WithEvents button17 As System.Windows.Forms.Button
    Private WithEvents label31 As System.Windows.Forms.Label
    Private WithEvents label32 As System.Windows.Forms.Label
    Private WithEvents tabPage9 As System.Windows.Forms.TabPage
    Private WithEvents checkBox9 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox8 As System.Windows.Forms.CheckBox
    Private WithEvents button16 As System.Windows.Forms.Button
    Private WithEvents tabPage8 As System.Windows.Forms.TabPage
    Private WithEvents textBox7 As System.Windows.Forms.TextBox
    Private WithEvents label30 As System.Windows.Forms.Label
    Private WithEvents button15 As System.Windows.Forms.Button
    Private WithEvents label29 As System.Windows.Forms.Label
    Private WithEvents checkBox6 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox7 As System.Windows.Forms.CheckBox

    Private WithEvents checkBox5 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox4 As System.Windows.Forms.CheckBox
    Private WithEvents tabPage7 As System.Windows.Forms.TabPage
    Private WithEvents button14 As System.Windows.Forms.Button
    Private WithEvents label28 As System.Windows.Forms.Label
    Private WithEvents label27 As System.Windows.Forms.Label
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents timer2 As System.Windows.Forms.Timer
    Private WithEvents label26 As System.Windows.Forms.Label
    Private WithEvents pictureBox2 As System.Windows.Forms.PictureBox
    Private WithEvents label25 As System.Windows.Forms.Label
    Private WithEvents tabPage6 As System.Windows.Forms.TabPage
    Private WithEvents textBox6 As System.Windows.Forms.TextBox
    Private WithEvents label24 As System.Windows.Forms.Label
    Private WithEvents pagination1 As POS5.pagination
    Private WithEvents toolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents timer1 As System.Windows.Forms.Timer
    Private WithEvents button13 As System.Windows.Forms.Button
    Private WithEvents checkBox1 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox2 As System.Windows.Forms.CheckBox
    Private WithEvents checkBox3 As System.Windows.Forms.CheckBox
    Private WithEvents textBox5 As System.Windows.Forms.TextBox
    Private WithEvents label23 As System.Windows.Forms.Label
    Private WithEvents textBox4 As System.Windows.Forms.TextBox
    Private WithEvents label22 As System.Windows.Forms.Label
    Private WithEvents button12 As System.Windows.Forms.Button
    Private WithEvents label21 As System.Windows.Forms.Label
    Private WithEvents numericUpDown2 As System.Windows.Forms.NumericUpDown
    Private WithEvents button11 As System.Windows.Forms.Button
    Private WithEvents deleteEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents editEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents addEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents button10 As System.Windows.Forms.Button
    Private WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents button9 As System.Windows.Forms.Button
    Private WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents dataGridView1 As System.Windows.Forms.DataGridView
    Private WithEvents label20 As System.Windows.Forms.Label
    Private WithEvents comboBox3 As System.Windows.Forms.ComboBox
    Private WithEvents button8 As System.Windows.Forms.Button
    Private WithEvents label19 As System.Windows.Forms.Label
    Private WithEvents numericUpDown1 As System.Windows.Forms.NumericUpDown
    Private WithEvents label16 As System.Windows.Forms.Label
    Private WithEvents textBox3 As System.Windows.Forms.TextBox
    Private WithEvents label17 As System.Windows.Forms.Label
    Private WithEvents label18 As System.Windows.Forms.Label
    Private WithEvents label15 As System.Windows.Forms.Label
    Private WithEvents comboBox2 As System.Windows.Forms.ComboBox
    Private WithEvents tabPage5 As System.Windows.Forms.TabPage
    Private WithEvents tabPage4 As System.Windows.Forms.TabPage
    Private WithEvents label12 As System.Windows.Forms.Label
    Private WithEvents textBox2 As System.Windows.Forms.TextBox
    Private WithEvents label13 As System.Windows.Forms.Label
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents tabPage3 As System.Windows.Forms.TabPage
    Private WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents button7 As System.Windows.Forms.Button
    Private WithEvents CompanySite As System.Windows.Forms.TextBox
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents button5 As System.Windows.Forms.Button
    Private WithEvents button6 As System.Windows.Forms.Button
    Private WithEvents CompanyCity As System.Windows.Forms.TextBox
End Class
End Namespace
