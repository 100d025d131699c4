Namespace POS5
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dashboard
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
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.caption1 = New System.Windows.Forms.Label()
        Me.SalesLabel = New System.Windows.Forms.Label()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.caption2 = New System.Windows.Forms.Label()
        Me.SalesTotalLabel = New System.Windows.Forms.Label()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.caption3 = New System.Windows.Forms.Label()
        Me.PurchasesLabel = New System.Windows.Forms.Label()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.caption4 = New System.Windows.Forms.Label()
        Me.ExpensesLabel = New System.Windows.Forms.Label()
        Me.panel5 = New System.Windows.Forms.Panel()
        Me.caption5 = New System.Windows.Forms.Label()
        Me.ShortLabel = New System.Windows.Forms.Label()
        Me.panel6 = New System.Windows.Forms.Panel()
        Me.caption6 = New System.Windows.Forms.Label()
        Me.ExpiredLabel = New System.Windows.Forms.Label()
        Me.panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel4.SuspendLayout()
        Me.panel5.SuspendLayout()
        Me.panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(20, 14)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(400, 30)
        Me.label1.Text = "Dashboard"
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.label2.ForeColor = System.Drawing.Color.DimGray
        Me.label2.Location = New System.Drawing.Point(22, 48)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(600, 20)
        Me.label2.Text = ""
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.label3.ForeColor = System.Drawing.Color.DimGray
        Me.label3.Location = New System.Drawing.Point(22, 72)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(600, 20)
        Me.label3.Text = ""
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.panel1.Controls.Add(Me.SalesLabel)
        Me.panel1.Controls.Add(Me.caption1)
        Me.panel1.Location = New System.Drawing.Point(22, 110)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(230, 110)
        '
        'caption1
        '
        Me.caption1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.caption1.ForeColor = System.Drawing.Color.White
        Me.caption1.Location = New System.Drawing.Point(10, 10)
        Me.caption1.Name = "caption1"
        Me.caption1.Size = New System.Drawing.Size(210, 22)
        Me.caption1.Text = "Sales today"
        '
        'SalesLabel
        '
        Me.SalesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.SalesLabel.ForeColor = System.Drawing.Color.White
        Me.SalesLabel.Location = New System.Drawing.Point(10, 40)
        Me.SalesLabel.Name = "SalesLabel"
        Me.SalesLabel.Size = New System.Drawing.Size(210, 50)
        Me.SalesLabel.Text = "0"
        Me.SalesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.SeaGreen
        Me.panel2.Controls.Add(Me.SalesTotalLabel)
        Me.panel2.Controls.Add(Me.caption2)
        Me.panel2.Location = New System.Drawing.Point(272, 110)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(230, 110)
        '
        'caption2
        '
        Me.caption2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.caption2.ForeColor = System.Drawing.Color.White
        Me.caption2.Location = New System.Drawing.Point(10, 10)
        Me.caption2.Name = "caption2"
        Me.caption2.Size = New System.Drawing.Size(210, 22)
        Me.caption2.Text = "Sales total"
        '
        'SalesTotalLabel
        '
        Me.SalesTotalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.SalesTotalLabel.ForeColor = System.Drawing.Color.White
        Me.SalesTotalLabel.Location = New System.Drawing.Point(10, 40)
        Me.SalesTotalLabel.Name = "SalesTotalLabel"
        Me.SalesTotalLabel.Size = New System.Drawing.Size(210, 50)
        Me.SalesTotalLabel.Text = "0"
        Me.SalesTotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.SlateBlue
        Me.panel3.Controls.Add(Me.PurchasesLabel)
        Me.panel3.Controls.Add(Me.caption3)
        Me.panel3.Location = New System.Drawing.Point(522, 110)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(230, 110)
        '
        'caption3
        '
        Me.caption3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.caption3.ForeColor = System.Drawing.Color.White
        Me.caption3.Location = New System.Drawing.Point(10, 10)
        Me.caption3.Name = "caption3"
        Me.caption3.Size = New System.Drawing.Size(210, 22)
        Me.caption3.Text = "Purchases today"
        '
        'PurchasesLabel
        '
        Me.PurchasesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.PurchasesLabel.ForeColor = System.Drawing.Color.White
        Me.PurchasesLabel.Location = New System.Drawing.Point(10, 40)
        Me.PurchasesLabel.Name = "PurchasesLabel"
        Me.PurchasesLabel.Size = New System.Drawing.Size(210, 50)
        Me.PurchasesLabel.Text = "0"
        Me.PurchasesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.Color.IndianRed
        Me.panel4.Controls.Add(Me.ExpensesLabel)
        Me.panel4.Controls.Add(Me.caption4)
        Me.panel4.Location = New System.Drawing.Point(22, 240)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(230, 110)
        '
        'caption4
        '
        Me.caption4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.caption4.ForeColor = System.Drawing.Color.White
        Me.caption4.Location = New System.Drawing.Point(10, 10)
        Me.caption4.Name = "caption4"
        Me.caption4.Size = New System.Drawing.Size(210, 22)
        Me.caption4.Text = "Expenses today"
        '
        'ExpensesLabel
        '
        Me.ExpensesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.ExpensesLabel.ForeColor = System.Drawing.Color.White
        Me.ExpensesLabel.Location = New System.Drawing.Point(10, 40)
        Me.ExpensesLabel.Name = "ExpensesLabel"
        Me.ExpensesLabel.Size = New System.Drawing.Size(210, 50)
        Me.ExpensesLabel.Text = "0"
        Me.ExpensesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panel5
        '
        Me.panel5.BackColor = System.Drawing.Color.DarkOrange
        Me.panel5.Controls.Add(Me.ShortLabel)
        Me.panel5.Controls.Add(Me.caption5)
        Me.panel5.Location = New System.Drawing.Point(272, 240)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(230, 110)
        '
        'caption5
        '
        Me.caption5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.caption5.ForeColor = System.Drawing.Color.White
        Me.caption5.Location = New System.Drawing.Point(10, 10)
        Me.caption5.Name = "caption5"
        Me.caption5.Size = New System.Drawing.Size(210, 22)
        Me.caption5.Text = "Items short"
        '
        'ShortLabel
        '
        Me.ShortLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.ShortLabel.ForeColor = System.Drawing.Color.White
        Me.ShortLabel.Location = New System.Drawing.Point(10, 40)
        Me.ShortLabel.Name = "ShortLabel"
        Me.ShortLabel.Size = New System.Drawing.Size(210, 50)
        Me.ShortLabel.Text = "0"
        Me.ShortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panel6
        '
        Me.panel6.BackColor = System.Drawing.Color.Firebrick
        Me.panel6.Controls.Add(Me.ExpiredLabel)
        Me.panel6.Controls.Add(Me.caption6)
        Me.panel6.Location = New System.Drawing.Point(522, 240)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(230, 110)
        '
        'caption6
        '
        Me.caption6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.caption6.ForeColor = System.Drawing.Color.White
        Me.caption6.Location = New System.Drawing.Point(10, 10)
        Me.caption6.Name = "caption6"
        Me.caption6.Size = New System.Drawing.Size(210, 22)
        Me.caption6.Text = "Items expired"
        '
        'ExpiredLabel
        '
        Me.ExpiredLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.ExpiredLabel.ForeColor = System.Drawing.Color.White
        Me.ExpiredLabel.Location = New System.Drawing.Point(10, 40)
        Me.ExpiredLabel.Name = "ExpiredLabel"
        Me.ExpiredLabel.Size = New System.Drawing.Size(210, 50)
        Me.ExpiredLabel.Text = "0"
        Me.ExpiredLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.panel4)
        Me.Controls.Add(Me.panel5)
        Me.Controls.Add(Me.panel6)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label3)
        Me.Size = New System.Drawing.Size(800, 500)
        Me.Name = "dashboard"
        Me.panel1.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.panel4.ResumeLayout(False)
        Me.panel5.ResumeLayout(False)
        Me.panel6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents caption1 As System.Windows.Forms.Label
    Public WithEvents SalesLabel As System.Windows.Forms.Label
    Friend WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents caption2 As System.Windows.Forms.Label
    Public WithEvents SalesTotalLabel As System.Windows.Forms.Label
    Friend WithEvents panel3 As System.Windows.Forms.Panel
    Friend WithEvents caption3 As System.Windows.Forms.Label
    Public WithEvents PurchasesLabel As System.Windows.Forms.Label
    Friend WithEvents panel4 As System.Windows.Forms.Panel
    Friend WithEvents caption4 As System.Windows.Forms.Label
    Public WithEvents ExpensesLabel As System.Windows.Forms.Label
    Friend WithEvents panel5 As System.Windows.Forms.Panel
    Friend WithEvents caption5 As System.Windows.Forms.Label
    Public WithEvents ShortLabel As System.Windows.Forms.Label
    Friend WithEvents panel6 As System.Windows.Forms.Panel
    Friend WithEvents caption6 As System.Windows.Forms.Label
    Public WithEvents ExpiredLabel As System.Windows.Forms.Label
End Class
End Namespace
