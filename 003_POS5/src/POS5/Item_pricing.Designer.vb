Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Item_pricing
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.textBox7 = New System.Windows.Forms.TextBox()
        Me.textBox6 = New System.Windows.Forms.TextBox()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.comboBox2 = New System.Windows.Forms.ComboBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.comboBox3 = New System.Windows.Forms.ComboBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.metroDatagridview1 = New POS5.MetroDatagridview()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Profile_List = New POS5.MetroDatagridview()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.metroDatagridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Profile_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'textBox7
        '
        Me.textBox7.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBox7.Location = New System.Drawing.Point(430, 88)
        Me.textBox7.MaxLength = 20
        Me.textBox7.Name = "textBox7"
        Me.textBox7.Size = New System.Drawing.Size(136, 28)
        Me.textBox7.TabIndex = 5
        Me.textBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textBox6
        '
        Me.textBox6.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBox6.Location = New System.Drawing.Point(134, 26)
        Me.textBox6.MaxLength = 15
        Me.textBox6.Name = "textBox6"
        Me.textBox6.Size = New System.Drawing.Size(136, 28)
        Me.textBox6.TabIndex = 6
        Me.textBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textBox1
        '
        Me.textBox1.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBox1.Location = New System.Drawing.Point(606, 89)
        Me.textBox1.MaxLength = 20
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(130, 28)
        Me.textBox1.TabIndex = 5
        Me.textBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(132, 65)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(228, 20)
        Me.label2.TabIndex = 9
        Me.label2.Text = "Base unit"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'comboBox1
        '
        Me.comboBox1.BackColor = System.Drawing.Color.White
        Me.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.comboBox1.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(132, 87)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(238, 29)
        Me.comboBox1.TabIndex = 8
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(430, 67)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(136, 20)
        Me.label3.TabIndex = 9
        Me.label3.Text = "Normal Price"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(606, 67)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(130, 20)
        Me.label4.TabIndex = 9
        Me.label4.Text = "Minimum Price"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(132, 129)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(228, 20)
        Me.label5.TabIndex = 9
        Me.label5.Text = "Other Units of Measure"
        Me.label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(134, 5)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(136, 20)
        Me.label1.TabIndex = 9
        Me.label1.Text = "Cost Price"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'comboBox2
        '
        Me.comboBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.comboBox2.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBox2.FormattingEnabled = True
        Me.comboBox2.Location = New System.Drawing.Point(142, 349)
        Me.comboBox2.Name = "comboBox2"
        Me.comboBox2.Size = New System.Drawing.Size(238, 29)
        Me.comboBox2.TabIndex = 8
        '
        'label6
        '
        Me.label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.label6.Location = New System.Drawing.Point(142, 327)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(228, 20)
        Me.label6.TabIndex = 9
        Me.label6.Text = "Default Sale-Unit-of-Measure"
        Me.label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'comboBox3
        '
        Me.comboBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.comboBox3.Font = New System.Drawing.Font("Calibri Light", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBox3.FormattingEnabled = True
        Me.comboBox3.Location = New System.Drawing.Point(455, 349)
        Me.comboBox3.Name = "comboBox3"
        Me.comboBox3.Size = New System.Drawing.Size(238, 29)
        Me.comboBox3.TabIndex = 8
        '
        'label7
        '
        Me.label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.label7.Location = New System.Drawing.Point(455, 327)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(228, 20)
        Me.label7.TabIndex = 9
        Me.label7.Text = "Default Purchase-Unit-of-Measure"
        Me.label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'metroDatagridview1
        '
        Me.metroDatagridview1.AllowUserToAddRows = False
        Me.metroDatagridview1.AllowUserToDeleteRows = False
        Me.metroDatagridview1.AllowUserToResizeColumns = False
        Me.metroDatagridview1.AllowUserToResizeRows = False
        Me.metroDatagridview1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.metroDatagridview1.BackgroundColor = System.Drawing.Color.White
        Me.metroDatagridview1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(1, 3, 1, 3)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.metroDatagridview1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.metroDatagridview1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.metroDatagridview1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.metroDatagridview1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.metroDatagridview1.EnableHeadersVisualStyles = False
        Me.metroDatagridview1.GridColor = System.Drawing.Color.SkyBlue
        Me.metroDatagridview1.Location = New System.Drawing.Point(132, 152)
        Me.metroDatagridview1.Name = "metroDatagridview1"
        Me.metroDatagridview1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.metroDatagridview1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.metroDatagridview1.RowHeadersVisible = False
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Calibri Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.metroDatagridview1.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.metroDatagridview1.RowTemplate.Height = 30
        Me.metroDatagridview1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.metroDatagridview1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.metroDatagridview1.Size = New System.Drawing.Size(605, 159)
        Me.metroDatagridview1.TabIndex = 7
        '
        'Column7
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle8.NullValue = "X"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 30
        '
        'Column3
        '
        Me.Column3.CellTemplate = New POS5.Item_pricing.UnitCell()
        Me.Column3.AutoComplete = False
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column3.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Column3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column3.HeaderText = "Unit of Measure"
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column4
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column4.HeaderText = "# Base Units"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 120
        '
        'Column5
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column5.HeaderText = "Normal Price"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 120
        '
        'Column6
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column6.HeaderText = "Minimum Price"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 130
        '
        'Profile_List
        '
        Me.Profile_List.AllowUserToAddRows = False
        Me.Profile_List.AllowUserToDeleteRows = False
        Me.Profile_List.AllowUserToResizeColumns = False
        Me.Profile_List.AllowUserToResizeRows = False
        Me.Profile_List.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Profile_List.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Profile_List.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(1, 3, 1, 3)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Profile_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.Profile_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Profile_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.Profile_List.EnableHeadersVisualStyles = False
        Me.Profile_List.GridColor = System.Drawing.Color.SkyBlue
        Me.Profile_List.Location = New System.Drawing.Point(3, 3)
        Me.Profile_List.Name = "Profile_List"
        Me.Profile_List.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Profile_List.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.Profile_List.RowHeadersVisible = False
        Me.Profile_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Profile_List.Size = New System.Drawing.Size(123, 378)
        Me.Profile_List.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Price Profile"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Item_pricing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.comboBox3)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.comboBox2)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.comboBox1)
        Me.Controls.Add(Me.metroDatagridview1)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.textBox7)
        Me.Controls.Add(Me.textBox6)
        Me.Controls.Add(Me.Profile_List)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Item_pricing"
        Me.Size = New System.Drawing.Size(742, 384)
        CType(Me.metroDatagridview1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Profile_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private label7 As System.Windows.Forms.Label
    Public comboBox3 As System.Windows.Forms.ComboBox
    Private label6 As System.Windows.Forms.Label
    Public comboBox2 As System.Windows.Forms.ComboBox
    Private label5 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Public WithEvents comboBox1 As System.Windows.Forms.ComboBox
    Private label2 As System.Windows.Forms.Label
    Private Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column3 As System.Windows.Forms.DataGridViewComboBoxColumn
    Public textBox1 As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
    Public textBox6 As System.Windows.Forms.TextBox
    Public textBox7 As System.Windows.Forms.TextBox
    Private Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents metroDatagridview1 As POS5.MetroDatagridview
    Public WithEvents Profile_List As POS5.MetroDatagridview
End Class
End Namespace
