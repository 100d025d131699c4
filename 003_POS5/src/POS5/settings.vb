Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Drawing.Printing

Namespace POS5
Partial Public Class settings
    Inherits System.Windows.Forms.UserControl

    Private WithEvents CompanyEmail As System.Windows.Forms.TextBox
    Private WithEvents CompanyTel As System.Windows.Forms.TextBox
    Private WithEvents CompanyZip As System.Windows.Forms.TextBox
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents CompAddress As System.Windows.Forms.TextBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents compName As System.Windows.Forms.TextBox
    Private WithEvents button4 As System.Windows.Forms.Button
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents listBox1 As System.Windows.Forms.ListBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents comboBox1 As System.Windows.Forms.ComboBox
    Private WithEvents tabPage2 As System.Windows.Forms.TabPage
    Private WithEvents tabPage1 As System.Windows.Forms.TabPage
    Public WithEvents dotNetBarTabcontrol1 As POS5.DotNetBarTabcontrol
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents Button26 As System.Windows.Forms.Button
    Private WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Private WithEvents Button27 As System.Windows.Forms.Button
    Private WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UploadAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public df As New ReportDesigner5.Designer
    ''' <summary>
    ''' Read once during field initialisation, so RP holds whatever df.Rpt returned at that moment.
    ''' </summary>
    Public RP As ReportDesigner5.Report = df.Rpt
    Dim edit As Boolean = False
    Private designID As Integer = 0

    Dim _ldx As Boolean = True

    Dim complete As Boolean = False
    Dim file As String = ""

    Public CompIns As New List(Of TextBox)
    Public Salecb As New List(Of CheckBox)
    Private LDT As New DataTable

    Public Sub New()
        InitializeComponent()
        df.SaveToDB = True
        df.ShowInTaskbar = False
        ' The designer form lives as long as this control. Its save, save-as, new and closing
        ' events are routed to handlers here.
        AddHandler df.button13.Click, AddressOf SaveReport
        AddHandler df.saveAsToolStripMenuItem.Click, AddressOf SaveReportAs
        AddHandler df.button11.Click, AddressOf NewReport
        AddHandler df.FormClosing, AddressOf DesignerFormClosing
        AddHandler textBox7.KeyPress, AddressOf number3
        ' Code that indexes CompIns relies on this order: name, address, city, zip, telephone,
        ' email, site.
        CompIns.Add(compName)
        CompIns.Add(CompAddress)
        CompIns.Add(CompanyCity)
        CompIns.Add(CompanyZip)
        CompIns.Add(CompanyTel)
        CompIns.Add(CompanyEmail)
        CompIns.Add(CompanySite)
        ' Salecb holds checkBox4 to checkBox7, in that order.
        Salecb.Add(checkBox4)
        Salecb.Add(checkBox5)
        Salecb.Add(checkBox6)
        Salecb.Add(checkBox7)
        LoadDateRange()
    End Sub

    Sub StartPage()
        ' Also resets the two status labels each time the page is started.
        timer2.Enabled = True
        Label47.Text = "0000-0000"
        Label48.Text = ""
    End Sub

    Private Sub LoadDateRange()
        Dim rowIndex As Integer = 0
        Dim dt As New DataTable
        dt.Columns.Add("vm")
        dt.Columns.Add("dm")
        dt.Rows.Clear()
        dt.Rows.Add()
        ' Values run 1 to 10 in list order, so "All" is 1 and "<Custom Range>" is 10. Inserting an
        ' entry shifts every later value.
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "All"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "Today"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "Yesterday"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "This Week"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "Last Week"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "This Month"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "Last Month"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "This Year"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "Last Year"
        rowIndex += 1
        dt.Rows.Add()
        dt.Rows(rowIndex)(0) = rowIndex + 1
        dt.Rows(rowIndex)(1) = "<Custom Range>"
        comboBox7.DataSource = dt
        comboBox7.ValueMember = "vm"
        comboBox7.DisplayMember = "dm"
        ' Value 1 selects "All". This works only because ValueMember is set on the line above.
        comboBox7.SelectedValue = 1
        label33.Visible = True
        label34.Visible = True
        dateTimePicker1.Visible = True
        dateTimePicker2.Visible = True
    End Sub

    Sub SetSettings()
        ' Hidden first so that only role 1 sees it, even if this method runs more than once.
        button22.Visible = False
        If MultiStore Then
            button23.Text = "Deactivate Multistore"
        Else
            button23.Text = "Activate Multistore"
            ' The multi-store tab is removed whenever multi-store is off.
            dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage10")
        End If

        If Emprole = 1 Then
            button22.Visible = True
        End If

        ' Each permission removes its own tab. RemoveByKey does nothing when the key is absent, so
        ' pages already removed above cause no error.
        If Not SecurityVal(19) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage1")
        If Not SecurityVal(20) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage2")
        If Not SecurityVal(21) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage3")
        If Not SecurityVal(22) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage4")
        If Not SecurityVal(23) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage5")
        If Not SecurityVal(24) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage7")
        If Not SecurityVal(25) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage8")
        If Not SecurityVal(26) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage9")

        ' This runs after the permission checks and removes whatever tabs they left, except
        ' tabPage6.
        If mForm.LicExpired Then
            Dim Ind As Integer = dotNetBarTabcontrol1.TabPages.Count - 1
            ' The loop walks from the last tab to the first, so each RemoveAt leaves the indices
            ' of the tabs still to visit unchanged. The end bound is read once, so with five tabs
            ' (Ind = 4) it visits indices 4, 3, 2, 1, 0.
            For i = 0 To dotNetBarTabcontrol1.TabPages.Count - 1
                ' Only tabPage6 survives an expired licence. The name is compared in lower case so
                ' differing capitalisation still matches.
                If dotNetBarTabcontrol1.TabPages(Ind - i).Name.ToLower = "tabpage6" Then
                    Continue For
                End If
                dotNetBarTabcontrol1.TabPages.RemoveAt(Ind - i)
            Next
            button23.Visible = False
            button24.Visible = False
            If DeveloperMode Then button17.Visible = True
        End If

    End Sub

    Private Sub SaveReport(sender As Object, e As EventArgs)
        ' Filled by issue "POS5 Settings" (10).
    End Sub

    Private Sub SaveReportAs(sender As Object, e As EventArgs)
        ' Filled by issue "POS5 Settings" (10).
    End Sub

    Private Sub NewReport(sender As Object, e As EventArgs)
        ' Filled by issue "POS5 Settings" (10).
    End Sub

    Private Sub DesignerFormClosing(sender As Object, e As FormClosingEventArgs)
        ' df lives as long as this control: closing it by hand only hides it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            df.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Called late-bound by pagination1 and pagination2 (through myParent) with the page to show.
    ''' </summary>
    Public Sub Reload(page As Integer)
        ' Filled by issue "POS5 Settings" (10).
    End Sub

End Class

End Namespace
