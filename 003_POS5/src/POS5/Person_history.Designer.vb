Namespace POS5
Partial Class Person_history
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.label22 = New System.Windows.Forms.Label()
        Me.dateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.label21 = New System.Windows.Forms.Label()
        Me.dateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.comboBox7 = New System.Windows.Forms.ComboBox()
        Me.dataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.label1 = New System.Windows.Forms.Label()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.viewDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'label22
        '
        Me.label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label22.Font = New System.Drawing.Font("Calibri Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label22.Location = New System.Drawing.Point(585, 4)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(44, 28)
        Me.label22.TabIndex = 13
        Me.label22.Text = "To"
        Me.label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dateTimePicker2
        '
        Me.dateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dateTimePicker2.CustomFormat = "yyyy-MM-dd"
        Me.dateTimePicker2.Enabled = False
        Me.dateTimePicker2.Font = New System.Drawing.Font("Calibri Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTimePicker2.Location = New System.Drawing.Point(632, 6)
        Me.dateTimePicker2.Name = "dateTimePicker2"
        Me.dateTimePicker2.Size = New System.Drawing.Size(138, 31)
        Me.dateTimePicker2.TabIndex = 12
        AddHandler Me.dateTimePicker2.ValueChanged, AddressOf Me.DateTimePicker1ValueChanged
        '
        'label21
        '
        Me.label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label21.Font = New System.Drawing.Font("Calibri Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label21.Location = New System.Drawing.Point(381, 5)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(55, 28)
        Me.label21.TabIndex = 14
        Me.label21.Text = "From"
        Me.label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dateTimePicker1
        '
        Me.dateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dateTimePicker1.CustomFormat = "yyyy-MM-dd"
        Me.dateTimePicker1.Enabled = False
        Me.dateTimePicker1.Font = New System.Drawing.Font("Calibri Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTimePicker1.Location = New System.Drawing.Point(439, 6)
        Me.dateTimePicker1.Name = "dateTimePicker1"
        Me.dateTimePicker1.Size = New System.Drawing.Size(123, 31)
        Me.dateTimePicker1.TabIndex = 11
        AddHandler Me.dateTimePicker1.ValueChanged, AddressOf Me.DateTimePicker1ValueChanged
        '
        'comboBox7
        '
        Me.comboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox7.Font = New System.Drawing.Font("Calibri Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBox7.FormattingEnabled = True
        Me.comboBox7.Location = New System.Drawing.Point(83, 6)
        Me.comboBox7.Name = "comboBox7"
        Me.comboBox7.Size = New System.Drawing.Size(207, 31)
        Me.comboBox7.TabIndex = 10
        AddHandler Me.comboBox7.SelectionChangeCommitted, AddressOf Me.ComboBox7SelectionChangeCommitted
        '
        'dataGridView1
        '
        Me.dataGridView1.AllowUserToAddRows = False
        Me.dataGridView1.AllowUserToDeleteRows = False
        Me.dataGridView1.AllowUserToResizeColumns = False
        Me.dataGridView1.AllowUserToResizeRows = False
        Me.dataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Calibri Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.dataGridView1.EnableHeadersVisualStyles = False
        Me.dataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dataGridView1.Location = New System.Drawing.Point(3, 43)
        Me.dataGridView1.Name = "dataGridView1"
        Me.dataGridView1.ReadOnly = True
        Me.dataGridView1.RowHeadersVisible = False
        Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView1.Size = New System.Drawing.Size(773, 318)
        Me.dataGridView1.TabIndex = 9
        AddHandler Me.dataGridView1.CellMouseEnter, AddressOf Me.DataGridView1CellMouseEnter
        '
        'Column1
        '
        Me.Column1.HeaderText = "Trans ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Trans Type"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 120
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.HeaderText = "Date & Time"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column4.HeaderText = "Total"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column5.HeaderText = "Amt Paid"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column6.HeaderText = "To Acct"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Calibri Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(8, 7)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(70, 28)
        Me.label1.TabIndex = 14
        Me.label1.Text = "Period"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.viewDetailToolStripMenuItem})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.ShowImageMargin = False
        Me.contextMenuStrip1.Size = New System.Drawing.Size(108, 26)
        '
        'viewDetailToolStripMenuItem
        '
        Me.viewDetailToolStripMenuItem.Name = "viewDetailToolStripMenuItem"
        Me.viewDetailToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.viewDetailToolStripMenuItem.Text = "View Detail"
        AddHandler Me.viewDetailToolStripMenuItem.Click, AddressOf Me.ViewDetailToolStripMenuItemClick
        '
        'Person_history
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.label22)
        Me.Controls.Add(Me.dateTimePicker2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.label21)
        Me.Controls.Add(Me.dateTimePicker1)
        Me.Controls.Add(Me.comboBox7)
        Me.Controls.Add(Me.dataGridView1)
        Me.Font = New System.Drawing.Font("Calibri Light", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Person_history"
        Me.Size = New System.Drawing.Size(779, 364)
        AddHandler Load, AddressOf Me.Person_historyLoad
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private viewDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private label1 As System.Windows.Forms.Label
    Private Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private dataGridView1 As System.Windows.Forms.DataGridView
    Public comboBox7 As System.Windows.Forms.ComboBox
    Private dateTimePicker1 As System.Windows.Forms.DateTimePicker
    Private label21 As System.Windows.Forms.Label
    Private dateTimePicker2 As System.Windows.Forms.DateTimePicker
    Private label22 As System.Windows.Forms.Label
End Class
End Namespace
