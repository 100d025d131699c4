' Settings page of the point-of-sale program, built as a Windows Forms user control. It reads and
' writes the settings table (company details, receipt texts, preferences, tax and stock options,
' accounting link), keeps report designs in report_designs through an embedded ReportDesigner5
' designer, and edits employees, store locations, the activity log and the licence view; it also
' drives the online sync panel through OnlineObj. The constructor wires the designer's buttons to
' this control and builds CompIns and Salecb, whose list order fixes which settings row each box
' maps to. SettingsLoad fills every page once and then clears _loading; after that, choosing a tab
' reloads that page's list, and the two pagination controls call Reload with the page to show.
' Database writes go through shared helpers (PutSetting, SaveDesign, SaveEmployee, SaveLocation,
' SetAccountCode) that run parameterised commands on an LNBase connection.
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

    ''' <summary>
    ''' The designer form lives as long as this control. The constructor routes its Save, Save As
    ''' and New commands and its closing to the handlers here, so designs go to the report_designs
    ''' table through SaveReport and SaveReportAs.
    ''' </summary>
    Public df As New ReportDesigner5.Designer
    ''' <summary>
    ''' Bound once, when the field is set up. Undo and New in the designer replace df.Rpt, so the
    ''' save paths read df.Rpt directly.
    ''' </summary>
    Public RP As ReportDesigner5.Report = df.Rpt
    ''' <summary>
    ''' True while the designer holds the stored design designID. SaveReport overwrites that row
    ''' only when edit is True and designID is non-zero; in any other case it falls back to Save As.
    ''' </summary>
    Dim edit As Boolean = False
    Private designID As Integer = 0

    ''' <summary>
    ''' Stays True until SettingsLoad has filled the page. While it is True, ReceiptTextChanged
    ''' ignores changes, so loading the header and footer from the database does not write them
    ''' straight back.
    ''' </summary>
    Dim _loading As Boolean = True

    Dim complete As Boolean = False
    ''' <summary>
    ''' Temporary XML path that Button2Click writes a stored design to, so df.OpenFile can read it.
    ''' </summary>
    Dim file As String = ""

    ''' <summary>
    ''' Order matters: LoadCompany and SaveCompany map index i to settings row i + 1. compName is
    ''' row 1, CompAddress row 2 and so on, down to CompanySite at row 7.
    ''' </summary>
    Public CompIns As New List(Of TextBox)
    ''' <summary>
    ''' Index i maps to settings row 19 + i, so checkBox4 is row 19 and checkBox7 is row 22.
    ''' </summary>
    Public Salecb As New List(Of CheckBox)
    ''' <summary>
    ''' The id/name rows of the designs shown in listBox1; LoadDesigns replaces the table on each
    ''' load.
    ''' </summary>
    Private LDT As New DataTable

    ''' <summary>
    ''' InitializeComponent must run first, because the handlers and lists below refer to the
    ''' controls it creates. LoadDateRange binds the period list here, before the Load event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        df.SaveToDB = True
        df.ShowInTaskbar = False
        AddHandler df.button13.Click, AddressOf SaveReport
        AddHandler df.saveAsToolStripMenuItem.Click, AddressOf SaveReportAs
        AddHandler df.button11.Click, AddressOf NewReport
        AddHandler df.FormClosing, AddressOf DesignerFormClosing
        ' textBox7 holds the tax rate (settings row 18), and its key presses are handled by
        ' DigitKeyPress.
        AddHandler textBox7.KeyPress, AddressOf DigitKeyPress
        CompIns.Add(compName)
        CompIns.Add(CompAddress)
        CompIns.Add(CompanyCity)
        CompIns.Add(CompanyZip)
        CompIns.Add(CompanyTel)
        CompIns.Add(CompanyEmail)
        CompIns.Add(CompanySite)
        Salecb.Add(checkBox4)
        Salecb.Add(checkBox5)
        Salecb.Add(checkBox6)
        Salecb.Add(checkBox7)
        LoadDateRange()
    End Sub

    ''' <summary>
    ''' Turns on timer2, which refreshes the sync status on each tick. Until that tick or Button28
    ''' fills them, the code label shows a placeholder and the status is blank.
    ''' </summary>
    Sub StartPage()
        timer2.Enabled = True
        Label47.Text = "0000-0000"
        Label48.Text = ""
    End Sub

    ' ----- Online sync panel (Panel2): register, connect, status, sync log -----

    ''' <summary>The terminal code kept in setting 56 (the text before "@"), or "" when not registered.</summary>
    Private Function SyncCode() As String
        ' Setting 56 is stored encrypted. The code is the part before the first "@": for
        ' "1234-0007@PC1" the result is "1234-0007". Text without "@", such as a blank setting,
        ' gives "".
        Dim vcode As String = CStr(crypt.Decrypt(DBSetting(56, ""), "YOUR_SETTINGS_KEY"))
        If vcode.IndexOf("@") < 0 Then Return ""
        Return vcode.Substring(0, vcode.IndexOf("@"))
    End Function

    ''' <summary>
    ''' Registers this store and terminal (createOrganization) and keeps the code in setting 56 as
    ''' "organisation-terminal@machine", the form OnlineClass.connectToOnline reads back.
    ''' </summary>
    Friend Function RegisterTerminal(ByVal name As String, ByVal address As String, ByVal password As String) As String
        ' An empty code means registration failed. In that case nothing is written, and the
        ' previous setting 56 stays.
        Dim code As String = OnlineObj.createOrganization(name, address, password)
        If code <> "" Then DBSetting(56, crypt.Encrypt(code & "@" & OnlineObj.machineID, "YOUR_SETTINGS_KEY"))
        Return code
    End Function

    ''' <summary>Starts the sync loop again, so a pass runs now.</summary>
    Private Sub RestartSync()
        ' Stopping first and then starting again makes a pass run now, instead of waiting for the
        ' loop's next turn.
        OnlineObj.StopSync()
        OnlineObj.StartSync()
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Try
            If OnlineObj Is Nothing Then Return
            ' Shown as a modal password prompt. OK and Input are read before gi is disposed,
            ' because they are needed afterwards.
            Dim gi As New GetInput
            gi.Text = "Register Store - organisation password for " & StoreName
            gi.textBox1.UseSystemPasswordChar = True
            ShowPlexiglass(gi, mForm)
            Dim ok As Boolean = gi.OK
            Dim pass As String = gi.Input
            gi.Dispose()
            If Not ok Then Return
            ' The address is settings row 2, which CompIns maps to CompAddress. The code label and
            ' sync are updated only when a code comes back.
            If RegisterTerminal(StoreName, DBSetting(2), pass) <> "" Then
                Label47.Text = SyncCode()
                RestartSync()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error registering the store")
        End Try
    End Sub

    ''' <summary>
    ''' Connect: sync is only started once setting 56 holds a code; otherwise the user is told to
    ''' register first.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        If OnlineObj Is Nothing Then Return
        If SyncCode() = "" Then
            XMessagebox("Register this store first", 2)
            Return
        End If
        RestartSync()
    End Sub

    ''' <summary>
    ''' Disconnect: stops the loop and clears the connection state. It then runs the timer handler
    ''' at once, so the status label changes without waiting for the next tick.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        If OnlineObj Is Nothing Then Return
        OnlineObj.StopSync()
        OnlineObj.IsConnected = False
        OnlineObj.CurrentMode = OnlineClass.SyncMode.none
        timer2_Tick(sender, e)
    End Sub

    ''' <summary>
    ''' Refresh: shows the stored code, or the placeholder when none is registered, and redraws the
    ''' status.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        Label47.Text = SyncCode()
        If Label47.Text = "" Then Label47.Text = "0000-0000"
        timer2_Tick(sender, e)
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        If OnlineObj IsNot Nothing Then RestartSync()
    End Sub

    ''' <summary>
    ''' Copies the terminal code to the clipboard; nothing is copied when no code is stored.
    ''' </summary>
    Private Sub Label41_Click(sender As Object, e As EventArgs) Handles Label41.Click
        Dim code As String = SyncCode()
        If code <> "" Then Clipboard.SetText(code)
    End Sub

    Private Sub Label43_Click(sender As Object, e As EventArgs) Handles Label43.Click
        ' The point (0, Height) opens the menu just below the label's bottom-left corner.
        ContextMenuStrip3.Show(Label43, New Point(0, Label43.Height))
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim frm As New OnlineErrorViewer
        frm.Show(mForm)
    End Sub

    ''' <summary>
    ''' Upload all: every table of the current database that has an upd column, except deleted, is
    ''' passed to MarkAllUpd. Any failure stops the loop and is reported.
    ''' </summary>
    Private Sub UploadAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadAllToolStripMenuItem.Click
        Try
            For Each t In OnlineObj.getList("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND COLUMN_NAME = 'upd' AND TABLE_NAME <> 'deleted'")
                OnlineObj.MarkAllUpd(t)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error marking tables for upload")
        End Try
    End Sub

    Private Sub DownloadAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadAllToolStripMenuItem.Click
        ' Asks the server to send everything again on the next pass.
        Dim hs As New Hashtable
        ' The request is the hashtable {"download_all": 1} encoded as JSON. A reply with Result
        ' "OK" restarts sync. Nothing back means no connection; any other reply shows its Message.
        hs.Add("download_all", 1)
        Dim ob As Object = OnlineObj.QueryOnline((New JSON).Encode(hs, 3, False), "", "json")
        If ob IsNot Nothing AndAlso ob("Result") = "OK" Then
            RestartSync()
        Else
            MessageBox.Show(If(ob Is Nothing, "Unable to connect to server", CStr(ob("Message"))), "Error Download All")
        End If
    End Sub

    ''' <summary>
    ''' Runs on each timer2 tick and when called directly by the Disconnect and Refresh buttons. It
    ''' keeps the code label current and writes a status text with the newest logged error.
    ''' </summary>
    Private Sub timer2_Tick(sender As Object, e As EventArgs) Handles timer2.Tick
        If OnlineObj Is Nothing Then Return
        ' The label is reloaded only when it does not already end with "-" plus OnlineCode. With
        ' OnlineCode "0007", a label of "0000-0000" is replaced from setting 56, while "1234-0007"
        ' is left alone.
        If OnlineObj.OnlineCode <> "" AndAlso Not Label47.Text.EndsWith("-" & OnlineObj.OnlineCode) Then
            Dim code As String = SyncCode()
            If code <> "" Then Label47.Text = code
        End If
        ' Status order: "Not registered" when OnlineCode is blank, then "Not connected", then
        ' "Connected" with the mode. The up/down table counts are added unless upTables is 999.
        Dim st As String
        If OnlineObj.OnlineCode = "" Then
            st = "Not registered"
        ElseIf Not OnlineObj.IsConnected Then
            st = "Not connected"
        Else
            st = "Connected: " & OnlineObj.CurrentMode.ToString
            If OnlineObj.upTables <> 999 Then st &= $" (up {OnlineObj.upTables}, down {OnlineObj.downTables})"
        End If
        ' Only the last entry of the log is shown, on a second line, as its category and message.
        Dim log As OnlineError() = OnlineObj.ErrorLog.ToArray()
        If log.Length > 0 AndAlso log(log.Length - 1) IsNot Nothing Then
            st &= vbCrLf & log(log.Length - 1).cat & ": " & log(log.Length - 1).msg
        End If
        Label48.Text = st
    End Sub

    ''' <summary>
    ''' Fills the period list. Row i gets value i + 1 and a label, giving 1 All through 10 Custom
    ''' Range, which are the cases of SetPeriod. The vm column has no type, so the values are stored
    ''' as strings.
    ''' </summary>
    Private Sub LoadDateRange()
        Dim rowIndex As Integer = 0
        Dim dt As New DataTable
        dt.Columns.Add("vm")
        dt.Columns.Add("dm")
        dt.Rows.Clear()
        dt.Rows.Add()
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
        ' DataSource is set before ValueMember and DisplayMember; SelectedValue then picks "All"
        ' once a matching value is found.
        comboBox7.DataSource = dt
        comboBox7.ValueMember = "vm"
        comboBox7.DisplayMember = "dm"
        comboBox7.SelectedValue = 1
        label33.Visible = True
        label34.Visible = True
        dateTimePicker1.Visible = True
        dateTimePicker2.Visible = True
    End Sub

    ''' <summary>
    ''' Fits the tab pages to the licence, multistore mode and the signed-in role. Pages are removed
    ''' by key, so a page already gone is simply not found.
    ''' </summary>
    Sub SetSettings()
        button22.Visible = False
        ' Store locations (tabPage10) exist only in multistore mode, and the button text tells
        ' which way Button23 will switch.
        If MultiStore Then
            button23.Text = "Deactivate Multistore"
        Else
            button23.Text = "Activate Multistore"
            dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage10")
        End If

        If Emprole = 1 Then
            button22.Visible = True
        End If

        ' Security values 19 to 26 guard tabPage1 to tabPage5 and tabPage7 to tabPage9. The
        ' licence page (tabPage6) is not removed by any security value.
        If Not SecurityVal(19) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage1")
        If Not SecurityVal(20) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage2")
        If Not SecurityVal(21) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage3")
        If Not SecurityVal(22) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage4")
        If Not SecurityVal(23) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage5")
        If Not SecurityVal(24) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage7")
        If Not SecurityVal(25) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage8")
        If Not SecurityVal(26) Then dotNetBarTabcontrol1.TabPages.RemoveByKey("tabPage9")

        If mForm.LicExpired Then
            ' Pages are removed from the last index down, so RemoveAt never shifts a page not yet
            ' visited. The For bound is read once. Example: with four pages and tabPage6 at index
            ' 2, the loop removes 3, skips 2, then removes 1 and 0, leaving only the licence page.
            Dim Ind As Integer = dotNetBarTabcontrol1.TabPages.Count - 1
            For i = 0 To dotNetBarTabcontrol1.TabPages.Count - 1
                If dotNetBarTabcontrol1.TabPages(Ind - i).Name.ToLower = "tabpage6" Then
                    Continue For
                End If
                dotNetBarTabcontrol1.TabPages.RemoveAt(Ind - i)
            Next
            button23.Visible = False
            button24.Visible = False
            ' The licence-record button (Button17Click) appears only on an expired licence in
            ' developer mode.
            If DeveloperMode Then button17.Visible = True
        End If

    End Sub

#Region "Settings pages"
    ' The account link row under the mouse (set by CellMouseEnter), the employee in the editor
    ' (0 = a new one) and the period of the activity log.
    Private hoverLink As DataGridViewCellMouseEventArgs
    ''' <summary>
    ''' 0 means the editor holds a new employee; any other value is the id that Button12Click will
    ''' update.
    ''' </summary>
    Private empEditID As Integer = 0
    ''' <summary>
    ''' MinValue to MaxValue stands for "All": LoadAudit adds a date filter only when dt1 is later
    ''' than MinValue.
    ''' </summary>
    Private dt1 As Date = Date.MinValue, dt2 As Date = Date.MaxValue

    ''' <summary>
    ''' Runs once. The pagination controls get their parent first, so page changes reach Reload.
    ''' Each page is then filled in order; an error stops the rest of the list, but _loading is
    ''' still cleared afterwards.
    ''' </summary>
    Private Sub SettingsLoad(sender As Object, e As EventArgs) Handles Me.Load
        pagination1.myParent = Me
        pagination2.myParent = Me
        ' "All" (LoadDateRange's SelectedValue = 1 finds no string "1" before the list is bound)
        If comboBox7.SelectedIndex < 0 AndAlso comboBox7.Items.Count > 0 Then comboBox7.SelectedIndex = 0
        Try
            ' Setting comboBox1's index inside LoadReportTypes raises SelectedIndexChanged, which
            ' loads the designs as well.
            LoadReportTypes()
            LoadCompany()
            LoadPreferences()
            LoadOptions()
            ' The employee filter of the activity log, with an "<All>" entry. LoadAudit filters by
            ' employee only when the selected value is above 0.
            LoadCombo(comboBox4, "employee", "empname", "id", -1, "", "", "<All>", "")
            LoadCombo(comboBox5, "account_company", "name", "id", AccCompanyID, "", "", "", "")
            LoadCombo(comboBox6, "account_link_profile", "profile", "id", AccProfileID, "", "", "", "")
            ' When the stored AccCompanyID or AccProfileID matches no row, the first entry is
            ' chosen, so Button21Click always has a value to save.
            If comboBox5.SelectedIndex < 0 AndAlso comboBox5.Items.Count > 0 Then comboBox5.SelectedIndex = 0
            If comboBox6.SelectedIndex < 0 AndAlso comboBox6.Items.Count > 0 Then comboBox6.SelectedIndex = 0
            ClearEmployee()
            ' Selected does not fire for the tab that is already showing, so that page is filled
            ' here directly.
            If dotNetBarTabcontrol1.SelectedTab IsNot Nothing Then LoadPage(dotNetBarTabcontrol1.SelectedTab.Name)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Loading Settings")
        End Try
        ' the receipt texts are written as typed from now on
        _loading = False
    End Sub

    Private Sub DotNetBarTabcontrol1Selected(sender As Object, e As TabControlEventArgs) Handles dotNetBarTabcontrol1.Selected
        If e.TabPage IsNot Nothing Then LoadPage(e.TabPage.Name)
    End Sub

    ''' <summary>Fills the lists of a page when it is shown.</summary>
    Private Sub LoadPage(ByVal name As String)
        ' Only these pages have lists that follow the data. The other pages are filled once by
        ' SettingsLoad.
        Select Case name
            Case "tabPage1"
                LoadDesigns()
            Case "tabPage5"
                LoadEmployees(textBox6.Text, 1)
            Case "tabPage6"
                LoadLicence()
            Case "tabPage9"
                LoadAudit(1)
            Case "tabPage10"
                LoadLocations()
            Case "tabPage11"
                LoadAccountLinks()
        End Select
    End Sub

    ''' <summary>Asks for a line of text in GetInput; Nothing when cancelled.</summary>
    Private Function Ask(ByVal title As String, ByVal prompt As String, ByVal value As String) As String
        ' Returns the trimmed text on OK, or Nothing on cancel. Callers tell the two apart:
        ' EditLocation accepts a blank address but stops on Nothing.
        Dim gi As New GetInput
        gi.Text = title
        gi.label1.Text = prompt
        gi.textBox1.Font = Font
        ' ChrW(0) turns off the mask character, so the text shows as typed.
        gi.textBox1.PasswordChar = ChrW(0)
        gi.textBox1.Text = value
        ShowPlexiglass(gi, mForm)
        If gi.OK Then Return gi.Input.Trim
        Return Nothing
    End Function

    Private Function Confirmed(ByVal message As String) As Boolean
        Dim cf As New confirm(message)
        ShowPlexiglass(cf, mForm)
        Return cf.Ok
    End Function

    ''' <summary>Writes settings row id, blank values included (DBSetting reads on a blank value).</summary>
    Public Shared Sub PutSetting(ByVal id As Integer, ByVal value As String)
        ' An upsert: a missing row is inserted, and an existing one gets the new value. Shared, so
        ' it needs no instance of the control.
        Using cn As New LNBase
            cn.SQL = "INSERT INTO settings (id, val) VALUES (@id, @v) ON DUPLICATE KEY UPDATE val = @v;"
            cn.InitializeCommand()
            cn.AddParameter("@id", MySqlDbType.Int32, 0, id)
            ' Row 8 (the logo) is stored as given; every other row is passed through crypt.Encrypt
            ' first.
            cn.AddParameter("@v", MySqlDbType.LongText, 0, If(id = 8, value, crypt.Encrypt(value, "settings")))
            cn.OpenConnection()
            cn.Command.ExecuteNonQuery()
            cn.CloseConnection()
        End Using
    End Sub

    ''' <summary>Called late-bound by pagination1 and pagination2 (through myParent) with the page to show.</summary>
    Public Sub Reload(page As Integer)
        ' Both pagination controls call this method. The activity log tab means pagination2; any
        ' other tab is taken to be the employee list.
        If dotNetBarTabcontrol1.SelectedTab Is tabPage9 Then
            LoadAudit(page)
        Else
            LoadEmployees(textBox6.Text, page)
        End If
    End Sub

#Region "Report designs"
    Private Sub LoadReportTypes()
        ' Lists each distinct non-blank report type for comboBox1.
        Dim dt As DataTable = getDatatable("SELECT DISTINCT report_type FROM report_designs WHERE report_type <> '' ORDER BY report_type;")
        comboBox1.Items.Clear()
        For Each r As DataRow In dt.Rows
            comboBox1.Items.Add(r(0).ToString)
        Next
        ' "Reports" is added when missing, so the list is never empty and index 0 is always valid
        ' below.
        If Not comboBox1.Items.Contains("Reports") Then comboBox1.Items.Add("Reports")
        comboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>The designs of the chosen report type into listBox1 (LDT holds id and name).</summary>
    Public Sub LoadDesigns()
        ' Reads the designs of the type named in comboBox1. A failed read is reported, and the
        ' list is then bound to the empty table.
        Dim dt As New DataTable
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT id, name FROM report_designs WHERE report_type = @t ORDER BY name;"
                cn.InitializeCommand()
                cn.AddParameter("@t", MySqlDbType.VarChar, 100, comboBox1.Text)
                cn.FillDataTable(dt)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Report Designs")
            End Try
        End Using
        LDT = dt
        ' Clearing DataSource first makes the new DisplayMember and ValueMember take effect on the
        ' fresh table.
        listBox1.DataSource = Nothing
        listBox1.DisplayMember = "name"
        listBox1.ValueMember = "id"
        listBox1.DataSource = LDT
        ' An empty table raises no SelectedIndexChanged, so the handler is called directly to
        ' reset designID and disable Edit and Delete.
        If LDT.Rows.Count = 0 Then ListBox1SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>Inserts a design (id 0; returns the new id) or replaces the design of row id.</summary>
    Public Shared Function SaveDesign(ByVal id As Integer, ByVal reportType As String, ByVal name As String, ByVal xml As String) As Integer
        ' Both statements end with a SELECT, so ExecuteScalar returns the row id. Example: id 0
        ' inserts and returns LAST_INSERT_ID(), say 12; id 12 updates and returns 12. An update
        ' changes only the design text and keeps the type and name.
        Using cn As New LNBase
            ' All four parameters are added whichever statement is chosen; the statement simply
            ' uses the ones it names.
            If id = 0 Then
                cn.SQL = "INSERT INTO report_designs (report_type, name, design) VALUES (@t, @n, @d); SELECT LAST_INSERT_ID();"
            Else
                cn.SQL = "UPDATE report_designs SET design = @d WHERE id = @id; SELECT @id;"
            End If
            cn.InitializeCommand()
            cn.AddParameter("@t", MySqlDbType.VarChar, 100, reportType)
            cn.AddParameter("@n", MySqlDbType.VarChar, 255, name)
            cn.AddParameter("@d", MySqlDbType.LongText, 0, xml)
            cn.AddParameter("@id", MySqlDbType.Int32, 0, id)
            cn.OpenConnection()
            Dim r As Integer = CInt(cn.Command.ExecuteScalar())
            cn.CloseConnection()
            Return r
        End Using
    End Function

    Private Sub ComboBox1SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboBox1.SelectedIndexChanged
        LoadDesigns()
    End Sub

    Private Sub ListBox1SelectedIndexChanged(sender As Object, e As EventArgs) Handles listBox1.SelectedIndexChanged
        designID = 0
        ' A selected value that is not numeric leaves designID at 0, which disables Edit and
        ' Delete.
        If listBox1.SelectedIndex >= 0 AndAlso IsNumeric(listBox1.SelectedValue) Then designID = CInt(listBox1.SelectedValue)
        button2.Enabled = designID > 0
        button3.Enabled = designID > 0
    End Sub

    ' New design
    Private Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        ' Clicking df.button11 (New) clears the designer and also raises NewReport, so the next
        ' save asks for a name.
        df.Show()
        df.button11.PerformClick()
        df.BringToFront()
    End Sub

    ' Edit the chosen design: its XML goes through a file into the designer (df.OpenFile).
    Private Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        If designID = 0 Then Exit Sub
        Try
            ' The id is kept here because the New click below raises NewReport, which sets
            ' designID to 0 and edit to False. Both are restored after the file is opened.
            Dim id As Integer = designID
            Dim xml As String = Dlookup("design", "report_designs", "id = " & id).ToString
            ' One temp file per design id; an earlier file for the same id is overwritten.
            file = Path.Combine(Path.GetTempPath(), "pos5_design_" & id & ".xml")
            IO.File.WriteAllText(file, xml)
            df.Show()
            df.button11.PerformClick()
            df.OpenFile(file)
            ' The designer keeps no file name, so its saves go through SaveReport to the database.
            df.FileName = ""
            df.ShowReportTree()
            designID = id
            edit = True
            df.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Opening Report Design")
        End Try
    End Sub

    ' Delete the chosen design
    Private Sub Button3Click(sender As Object, e As EventArgs) Handles button3.Click
        If designID = 0 Then Exit Sub
        If Not Confirmed("Delete the design """ & listBox1.Text & """?") Then Exit Sub
        ' The list is reloaded only when RunQuery reports success.
        If RunQuery("DELETE FROM report_designs WHERE id = " & designID & ";", True) Then LoadDesigns()
    End Sub

    ''' <summary>df's Save: replaces the design being edited; a new one is saved as.</summary>
    Private Sub SaveReport(sender As Object, e As EventArgs)
        ' A design that is not being edited, or has no id, is saved as a new one under a name that
        ' is asked for.
        If Not edit OrElse designID = 0 Then
            SaveReportAs(sender, e)
            Exit Sub
        End If
        Try
            ' Read df.Rpt now: Undo and New replace the object.
            SaveDesign(designID, "", "", df.Rpt.Save())
            ' Clears the designer's unsaved-changes flag after the row is written.
            df.savePending = False
            MessageBox.Show(df, "Design saved", "Report Designs")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Report Design")
        End Try
    End Sub

    ''' <summary>df's Save As: a new design of the chosen report type under a name asked for.</summary>
    Private Sub SaveReportAs(sender As Object, e As EventArgs)
        ' The current report name is offered as the default. Cancel or a blank name saves nothing.
        Dim nm As String = Ask("Save Design As", "Name", If(df.Rpt.Nm, ""))
        If String.IsNullOrEmpty(nm) Then Exit Sub
        Try
            ' Always inserts, under the type chosen in comboBox1. Save As on a design being edited
            ' leaves the old row as it is and makes a copy.
            Dim id As Integer = SaveDesign(0, comboBox1.Text, nm, df.Rpt.Save())
            df.savePending = False
            LoadDesigns()
            ' Setting SelectedValue raises SelectedIndexChanged, which also sets designID; the
            ' explicit assignments below keep the state right whatever the list does.
            listBox1.SelectedValue = id
            designID = id
            edit = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Report Design")
        End Try
    End Sub

    ''' <summary>df's New: what is designed next is a new design.</summary>
    Private Sub NewReport(sender As Object, e As EventArgs)
        ' Raised by the designer's New: the next save goes to Save As.
        designID = 0
        edit = False
    End Sub

    ''' <summary>
    ''' Only a close by the user is turned into a hide; other close reasons, such as the application
    ''' shutting down, go ahead.
    ''' </summary>
    Private Sub DesignerFormClosing(sender As Object, e As FormClosingEventArgs)
        ' df lives as long as this control: closing it by hand only hides it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            df.Hide()
        End If
    End Sub
#End Region

#Region "Company"
    ''' <summary>Settings 1-7 into CompIns (in its order), setting 8 (the logo) into pictureBox1.</summary>
    Public Sub LoadCompany()
        ' Row 8 is read as a base64 image only when it is longer than 50 characters; a shorter or
        ' blank value clears the picture. The decoded image is copied into a new Bitmap.
        For i As Integer = 0 To CompIns.Count - 1
            CompIns(i).Text = DBSetting(i + 1)
        Next
        Dim logo As String = DBSetting(8)
        If logo.Length > 50 Then
            pictureBox1.Image = New Bitmap(ReportDesigner5.Module1.Base64ToImage(logo))
        Else
            pictureBox1.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes rows 1 to 7 trimmed, in CompIns order, and the logo as PNG base64 (blank when
    ''' removed). It then updates StoreName, the audit log and the main form. A failing write stops
    ''' the rest, and the caller reports it.
    ''' </summary>
    Public Sub SaveCompany()
        For i As Integer = 0 To CompIns.Count - 1
            PutSetting(i + 1, CompIns(i).Text.Trim)
        Next
        If pictureBox1.Image Is Nothing Then
            PutSetting(8, "")
        Else
            PutSetting(8, ReportDesigner5.Module1.ImageToBase64(pictureBox1.Image, Imaging.ImageFormat.Png))
        End If
        StoreName = compName.Text.Trim
        AuditLog("Changed the company details")
        If mForm IsNot Nothing Then
            mForm.SetName(StoreName)
            mForm.LoadInfo()
        End If
    End Sub

    ' Save Changes
    Private Sub Button4Click(sender As Object, e As EventArgs) Handles button4.Click
        Try
            SaveCompany()
            MessageBox.Show("Company details saved", "Company")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Company Details")
        End Try
    End Sub

    ' Browse for the logo
    Private Sub Button5Click(sender As Object, e As EventArgs) Handles button5.Click
        ' Offers common image types, with a fallback to all files.
        Using d As New OpenFileDialog
            d.Filter = "Images|*.png;*.jpg;*.jpeg;*.bmp;*.gif|All files|*.*"
            If d.ShowDialog(Me) = DialogResult.OK Then
                Try
                    ' The picture is copied into a new Bitmap and the loaded image is disposed, so
                    ' the chosen file is not held open by Image.FromFile.
                    Using img As Image = Image.FromFile(d.FileName)
                        pictureBox1.Image = New Bitmap(img)
                    End Using
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error Opening Image")
                End Try
            End If
        End Using
    End Sub

    ' Remove the logo
    Private Sub Button6Click(sender As Object, e As EventArgs) Handles button6.Click
        pictureBox1.Image = Nothing
    End Sub

    ' Undo Changes
    Private Sub Button7Click(sender As Object, e As EventArgs) Handles button7.Click
        ' Reads the company rows back from the database, discarding unsaved edits, the logo
        ' included.
        LoadCompany()
    End Sub
#End Region

#Region "Receipt, preferences, sales and stock options"
    ' Settings rows: 9 currency symbol, 10/11 receipt header/footer, 12 items per page, 18 tax rate,
    ' 19-22 tax on sales, goods out, purchases, goods received (Salecb; MoveOut reads 20 and 22),
    ' 25/26 check quantity on hand before a sale / a move, 27-29 receipt printing, 30/31 returns in/out.
    Private ReadOnly StockIds() As Integer = {25, 26, 27, 28, 29, 30, 31}

    ''' <summary>
    ''' Paired by index with StockIds: checkBox8 is row 25, checkBox9 row 26, and so on to
    ''' checkBox14 at row 31. Both arrays must keep the same order and length.
    ''' </summary>
    Private Function StockBoxes() As CheckBox()
        Return New CheckBox() {checkBox8, checkBox9, checkBox10, checkBox11, checkBox12, checkBox13, checkBox14}
    End Function

    Private Sub LoadPreferences()
        comboBox2.Items.Clear()
        Try
            ' A failure while listing printers leaves the list as far as it got, instead of
            ' stopping the load.
            For Each pr As String In PrinterSettings.InstalledPrinters
                comboBox2.Items.Add(pr)
            Next
        Catch ex As Exception
        End Try
        ' The saved printer is added when it is not installed, so the stored choice still shows.
        If myPrinter <> "" AndAlso Not comboBox2.Items.Contains(myPrinter) Then comboBox2.Items.Add(myPrinter)
        comboBox2.SelectedItem = myPrinter
        LoadCombo(comboBox3, "app_lang", "lang", "aabr", -1, "", "id", "", "")
        comboBox3.SelectedValue = AppLanguage
        textBox3.Text = Currency
        ' Clamped because a NumericUpDown value outside Minimum..Maximum throws. An ItemsPerPage
        ' above Maximum shows as Maximum.
        numericUpDown1.Value = Math.Max(numericUpDown1.Minimum, Math.Min(numericUpDown1.Maximum, ItemsPerPage))
        UpdatePreview(Nothing, Nothing)
    End Sub

    Private Sub LoadOptions()
        ' Rows 10 and 11 fill the receipt boxes. _loading is still True here, so the TextChanged
        ' writes are skipped.
        textBox1.Text = DBSetting(10)
        textBox2.Text = DBSetting(11)
        textBox7.Text = DBSetting(18)
        For i As Integer = 0 To Salecb.Count - 1
            ' Val turns the stored text into a number. Only a value of 1 ticks the box; "0", a
            ' blank row or any other text leaves it clear.
            Salecb(i).Checked = Val(DBSetting(19 + i)) = 1
        Next
        Dim cbs() As CheckBox = StockBoxes()
        For i As Integer = 0 To cbs.Length - 1
            cbs(i).Checked = Val(DBSetting(StockIds(i))) = 1
        Next
    End Sub

    ' The receipt's header and footer are kept as they are typed.
    Private Sub ReceiptTextChanged(sender As Object, e As EventArgs) Handles textBox1.TextChanged, textBox2.TextChanged
        ' Each change writes the whole text to row 10 (textBox1) or row 11 (textBox2). A failed
        ' write is ignored, and the next keystroke writes again.
        If _loading Then Exit Sub
        Try
            PutSetting(If(sender Is textBox1, 10, 11), CType(sender, TextBox).Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdatePreview(sender As Object, e As EventArgs) Handles textBox3.TextChanged, numericUpDown1.ValueChanged, comboBox2.SelectionChangeCommitted
        ' Shows a sample amount in the current culture. With currency "$" and 20 rows this reads
        ' "$ 1,234.50, 20 rows a page" under an English culture. With a blank currency, Trim drops
        ' the leading space.
        label19.Text = (textBox3.Text & " " & (1234.5).ToString("N2")).Trim & ", " & numericUpDown1.Value & " rows a page"
    End Sub

    ' Save the preferences
    Private Sub Button8Click(sender As Object, e As EventArgs) Handles button8.Click
        Try
            ' The printer goes to the local settings file, not the settings table. A blank choice
            ' keeps the previous printer.
            If comboBox2.Text <> "" Then
                myPrinter = comboBox2.Text
                SaveSettings.SaveSettingz("printer", myPrinter)
            End If
            PutSetting(9, textBox3.Text.Trim)
            PutSetting(12, CInt(numericUpDown1.Value).ToString)
            ' Reloads the program-wide currency and basic settings, so rows 9 and 12 take effect
            ' without a restart.
            LoadCurrency()
            LoadBasicSettings()
            MessageBox.Show("Preferences saved", "Preferences")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Preferences")
        End Try
    End Sub

    Private Sub ComboBox3SelectionChangeCommitted(sender As Object, e As EventArgs) Handles comboBox3.SelectionChangeCommitted
        ' Nothing is selected while the list is still being bound; nothing is changed then.
        If comboBox3.SelectedValue Is Nothing Then Exit Sub
        SetLanguage(comboBox3.SelectedValue.ToString)
    End Sub

    ''' <summary>Switches the program to language aabr, keeps it in the settings file and lays the window out again.</summary>
    Public Sub SetLanguage(ByVal aabr As String)
        Try
            ' The order matters: the new language is stored first, then the main form reads the
            ' translations, applies them and calls RestartSettings.
            AppLanguage = aabr
            SaveSettings.SaveSettingz("lang", aabr)
            mForm.ReadLanguages()
            mForm.ChangeLanguage()
            mForm.RestartSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Changing Language")
        End Try
    End Sub

    ' Languages: edit the translations
    Private Sub Button24Click(sender As Object, e As EventArgs) Handles button24.Click
        ' Once the editor closes, the main form reads the translations again, so edits show at
        ' once.
        ShowPlexiglass(New Language_Editor, mForm)
        mForm.ReadLanguages()
        mForm.ChangeLanguage()
    End Sub

    ' Save the sales options
    Private Sub Button15Click(sender As Object, e As EventArgs) Handles button15.Click
        Try
            ' The tax rate is saved exactly as typed. Each Salecb box is saved to row 19 + i as
            ' "1" or "0".
            PutSetting(18, textBox7.Text)
            For i As Integer = 0 To Salecb.Count - 1
                PutSetting(19 + i, If(Salecb(i).Checked, "1", "0"))
            Next
            MessageBox.Show("Sales options saved", "Sales")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Sales Options")
        End Try
    End Sub

    ' Save the stock options
    Private Sub Button16Click(sender As Object, e As EventArgs) Handles button16.Click
        Try
            SaveStockOptions()
            MessageBox.Show("Stock options saved", "Stock")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Stock Options")
        End Try
    End Sub

    ''' <summary>
    ''' Writes each stock box to its StockIds row as "1" or "0", then reloads the basic settings so
    ''' the new checks apply at once.
    ''' </summary>
    Public Sub SaveStockOptions()
        Dim cbs() As CheckBox = StockBoxes()
        For i As Integer = 0 To cbs.Length - 1
            PutSetting(StockIds(i), If(cbs(i).Checked, "1", "0"))
        Next
        LoadBasicSettings()
    End Sub
#End Region

#Region "Employees"
    ''' <summary>A page of employees whose name contains search.</summary>
    Public Sub LoadEmployees(ByVal search As String, ByVal page As Integer)
        ' A page below 1 is treated as page 1. The search matches any part of the name, ignoring
        ' case, and a blank search lists every employee.
        If page < 1 Then page = 1
        Dim cond As String = If(search.Trim = "", "", " WHERE lcase(e.empname) LIKE @s")
        dataGridView1.Rows.Clear()
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT COUNT(*) FROM employee e" & cond & ";"
                cn.InitializeCommand()
                ' @s is added even when there is no condition; the statement only uses it when the
                ' WHERE clause is present.
                cn.AddParameter("@s", MySqlDbType.VarChar, 255, "%" & search.Trim.ToLower & "%")
                cn.OpenConnection()
                ' The total count sets up the page buttons, and the same connection then runs the
                ' page query with a new CommandText.
                pagination1.Paginate(CInt(cn.Command.ExecuteScalar()))
                ' The offset is (page - 1) * ItemsPerPage: page 3 with 20 per page gives LIMIT 40,
                ' 20.
                cn.Command.CommandText = "SELECT e.id, e.empname, e.role, r.description FROM employee e LEFT JOIN role r ON (r.roleid = e.role)" & cond & " ORDER BY lcase(e.empname) LIMIT " & CInt((page - 1) * ItemsPerPage) & ", " & ItemsPerPage & ";"
                cn.DataReader = cn.Command.ExecuteReader()
                Dim count As Integer = 0
                While cn.DataReader.Read()
                    Dim role As String = cn.DataReader("description").ToString
                    ' With no matching role row, the LEFT JOIN gives no description, so the role
                    ' number is shown instead.
                    If role = "" Then role = cn.DataReader("role").ToString
                    dataGridView1.Rows.Add(cn.DataReader("id"), cn.DataReader("empname").ToString, role, "", "", "")
                    count += 1
                End While
                cn.DataReader.Close()
                pagination1.ItemsCount(count, page)
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Employees")
            End Try
        End Using
        ' Called after the list is rebuilt, so Edit and Delete match whether a row is current.
        DataGridView1SelectionChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Adds (id 0; returns the new id) or changes an employee. The name is also the user name, as
    ''' install2 writes the administrator; a blank password keeps the old one. A role not yet in
    ''' the role table is added with roleName.
    ''' </summary>
    Public Shared Function SaveEmployee(ByVal id As Integer, ByVal name As String, ByVal password As String, ByVal role As Integer, Optional ByVal roleName As String = "") As Integer
        ' The checks run before any database work: a name is required, a new employee needs a
        ' password, and id 1 must keep role 1.
        name = name.Trim
        If name = "" Then Throw New Exception("Enter the employee's name")
        If id = 0 AndAlso password = "" Then Throw New Exception("Enter a password")
        If id = 1 AndAlso role <> 1 Then Throw New Exception("The administrator keeps role 1")
        Using cn As New LNBase
            ' The name must not be the user name or display name of another row. On update, the
            ' employee's own row is left out of the count.
            cn.SQL = "SELECT COUNT(*) FROM employee WHERE (username = @n OR empname = @n) AND id <> @id;"
            cn.InitializeCommand()
            cn.AddParameter("@n", MySqlDbType.VarChar, 255, name)
            cn.AddParameter("@id", MySqlDbType.Int32, 0, id)
            ' An empty password becomes an empty value. It is used only in the statements that set
            ' a password: the insert, and the update chosen when a new password is given.
            cn.AddParameter("@p", MySqlDbType.VarChar, 64, If(password = "", "", Encryption.GetMd5Hash(password)))
            cn.AddParameter("@r", MySqlDbType.Int32, 0, role)
            cn.AddParameter("@rn", MySqlDbType.VarChar, 255, If(roleName = "", "Role " & role, roleName))
            cn.OpenConnection()
            If CInt(cn.Command.ExecuteScalar()) > 0 Then Throw New Exception("Another employee is called " & name)
            ' Written before the employee, so a role number typed in the editor gets a row ("Role
            ' n" when no name is given). IGNORE skips the insert when it collides with an existing
            ' key.
            cn.Command.CommandText = "INSERT IGNORE INTO role (roleid, description) VALUES (@r, @rn);"
            cn.Command.ExecuteNonQuery()
            If id = 0 Then
                ' The new id is the largest id plus one: with ids up to 7 the new employee gets 8,
                ' and an empty table gives 1.
                cn.Command.CommandText = "SELECT COALESCE(MAX(id), 0) + 1 FROM employee;"
                id = CInt(cn.Command.ExecuteScalar())
                ' The existing @id parameter takes the new id, so the INSERT below uses it.
                cn.Command.Parameters("@id").Value = id
                cn.Command.CommandText = "INSERT INTO employee (id, empname, username, password, role) VALUES (@id, @n, @n, @p, @r);"
            ElseIf password = "" Then
                cn.Command.CommandText = "UPDATE employee SET empname = @n, username = @n, role = @r WHERE id = @id;"
            Else
                cn.Command.CommandText = "UPDATE employee SET empname = @n, username = @n, role = @r, password = @p WHERE id = @id;"
            End If
            cn.Command.ExecuteNonQuery()
            cn.CloseConnection()
        End Using
        AuditLog("Saved employee " & name)
        Return id
    End Function

    ''' <summary>The store locations of an employee (multistore).</summary>
    Public Shared Function EmployeeLocations(ByVal empid As Integer) As List(Of Integer)
        ' Reads the location ids linked to the employee in employee_locations.
        Dim l As New List(Of Integer)
        For Each r As DataRow In getDatatable("SELECT locid FROM employee_locations WHERE empid = " & empid & ";").Rows
            l.Add(CInt(r(0)))
        Next
        Return l
    End Function

    Public Shared Sub SaveEmployeeLocations(ByVal empid As Integer, ByVal locs As List(Of Integer))
        Dim sqls As New List(Of String)
        ' Replaces the whole set: the old links are deleted first, so an empty list leaves the
        ' employee with no locations.
        sqls.Add("DELETE FROM employee_locations WHERE empid = " & empid & ";")
        For Each l As Integer In locs
            sqls.Add("INSERT INTO employee_locations (empid, locid) VALUES (" & empid & ", " & l & ");")
        Next
        DBSQL(sqls)
    End Sub

    ''' <summary>Deletes an employee; False (nothing deleted) for the signed-in one and the administrator (id 1).</summary>
    Public Shared Function DeleteEmployee(ByVal id As Integer) As Boolean
        ' Nothing is deleted for the signed-in employee or id 1. Otherwise the location links go
        ' first, then the employee row.
        If id = EmpID OrElse id = 1 Then Return False
        DBSQL(New List(Of String) From {"DELETE FROM employee_locations WHERE empid = " & id & ";", "DELETE FROM employee WHERE id = " & id & ";"})
        AuditLog("Deleted employee " & id)
        Return True
    End Function

    Private Function SelectedEmployee() As Integer
        ' The id comes from the first cell. A blank or non-numeric cell gives 0, which callers
        ' treat as no selection.
        If dataGridView1.CurrentRow Is Nothing Then Return 0
        Return CInt(Val(dataGridView1.CurrentRow.Cells(0).Value))
    End Function

    ''' <summary>
    ''' Puts the editor in new-employee mode. Change Password is ticked and locked, because a new
    ''' employee must get a password.
    ''' </summary>
    Private Sub ClearEmployee()
        empEditID = 0
        textBox4.Text = ""
        textBox5.Text = ""
        numericUpDown2.Value = numericUpDown2.Minimum
        checkBox3.Checked = True
        checkBox3.Enabled = False
        textBox5.Enabled = True
    End Sub

    ' Add employee (button and menu)
    Private Sub AddEmployee(sender As Object, e As EventArgs) Handles button9.Click, addEmployeeToolStripMenuItem.Click
        ClearEmployee()
        textBox4.Focus()
    End Sub

    ' Edit employee (button, menu and double click)
    Private Sub EditEmployee(sender As Object, e As EventArgs) Handles button10.Click, editEmployeeToolStripMenuItem.Click
        ' Loads the chosen employee into the editor. The password box stays disabled until Change
        ' Password is ticked, so a save without it keeps the old password.
        Dim id As Integer = SelectedEmployee()
        If id = 0 Then Exit Sub
        Dim dt As DataTable = getDatatable("SELECT empname, role FROM employee WHERE id = " & id & ";")
        If dt.Rows.Count = 0 Then Exit Sub
        empEditID = id
        textBox4.Text = dt.Rows(0)("empname").ToString
        textBox5.Text = ""
        ' Clamped into the NumericUpDown range; a role number outside it shows as the nearest
        ' limit.
        numericUpDown2.Value = Math.Max(numericUpDown2.Minimum, Math.Min(numericUpDown2.Maximum, CInt(Val(dt.Rows(0)("role").ToString))))
        checkBox3.Enabled = True
        checkBox3.Checked = False
        textBox5.Enabled = False
        textBox4.Focus()
    End Sub

    Private Sub DataGridView1CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView1.CellDoubleClick
        ' RowIndex -1 is the header row, which is ignored.
        If e.RowIndex >= 0 Then EditEmployee(sender, e)
    End Sub

    ' Delete employee (button and menu)
    Private Sub DeleteEmployeeClick(sender As Object, e As EventArgs) Handles button11.Click, deleteEmployeeToolStripMenuItem.Click
        Dim id As Integer = SelectedEmployee()
        If id = 0 Then Exit Sub
        ' The same rule as DeleteEmployee, checked here so the user gets a message instead of a
        ' silent no-op.
        If id = EmpID OrElse id = 1 Then
            MessageBox.Show("The administrator and the signed-in employee cannot be deleted", "Employees")
            Exit Sub
        End If
        If Not Confirmed("Delete " & dataGridView1.CurrentRow.Cells(1).Value.ToString & "?") Then Exit Sub
        Try
            DeleteEmployee(id)
            ClearEmployee()
            LoadEmployees(textBox6.Text, 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Deleting Employee")
        End Try
    End Sub

    ' Save the employee in the editor
    Private Sub Button12Click(sender As Object, e As EventArgs) Handles button12.Click
        Try
            ' A role number with no role row asks for a name first; cancelling or a blank name
            ' stops the save.
            Dim role As Integer = CInt(numericUpDown2.Value)
            Dim roleName As String = ""
            If Dcount("role", "roleid = " & role) = 0 Then
                roleName = Ask("New Role", "Name of role " & role, "")
                If String.IsNullOrEmpty(roleName) Then Exit Sub
            End If
            Dim locs As List(Of Integer) = Nothing
            ' In multistore mode the locations are chosen before saving. A new employee starts
            ' with location 1, and an existing one starts with the locations stored now.
            If MultiStore Then
                Dim el As New AddEmployeeLocations
                el.Locs = If(empEditID = 0, New List(Of Integer) From {1}, EmployeeLocations(empEditID))
                ShowPlexiglass(el, mForm)
                If Not el.OK Then Exit Sub
                locs = el.Locs
            End If
            ' The password is sent only when its box is enabled; a blank value on update keeps the
            ' old one.
            Dim id As Integer = SaveEmployee(empEditID, textBox4.Text, If(textBox5.Enabled, textBox5.Text, ""), role, roleName)
            ' Written after the save, because a new employee's id is known only from
            ' SaveEmployee's result.
            If locs IsNot Nothing Then SaveEmployeeLocations(id, locs)
            ClearEmployee()
            LoadEmployees(textBox6.Text, 1)
            ' The activity log's employee filter is refilled, so a new or renamed employee appears
            ' there.
            LoadCombo(comboBox4, "employee", "empname", "id", -1, "", "", "<All>", "")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Employee")
        End Try
    End Sub

    ' Cancel the editor
    Private Sub Button13Click(sender As Object, e As EventArgs) Handles button13.Click
        ClearEmployee()
    End Sub

    ' Show Password / Change Password
    Private Sub PasswordBoxes(sender As Object, e As EventArgs) Handles checkBox2.CheckedChanged, checkBox3.CheckedChanged
        ' Show Password unmasks the text, and Change Password enables the box.
        textBox5.UseSystemPasswordChar = Not checkBox2.Checked
        textBox5.Enabled = checkBox3.Checked
    End Sub

    ' Search: the list follows the text after a short pause (timer1).
    Private Sub TextBox6TextChanged(sender As Object, e As EventArgs) Handles textBox6.TextChanged
        ' Each keystroke restarts the timer, so the list reloads once, after the pause that
        ' follows the last key.
        timer1.Stop()
        timer1.Start()
    End Sub

    Private Sub Timer1Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        timer1.Stop()
        LoadEmployees(textBox6.Text, 1)
    End Sub

    ' A right click selects the row under the mouse and shows the employee menu.
    Private Sub DataGridView1MouseClick(sender As Object, e As MouseEventArgs) Handles dataGridView1.MouseClick
        ' Only a right click is handled. A click over a row makes it current; a click on empty
        ' space keeps the current row and still opens the menu.
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim hit As DataGridView.HitTestInfo = dataGridView1.HitTest(e.X, e.Y)
        If hit.RowIndex >= 0 Then dataGridView1.CurrentCell = dataGridView1.Rows(hit.RowIndex).Cells(1)
        DataGridView1SelectionChanged(sender, e)
        contextMenuStrip1.Show(dataGridView1, e.Location)
    End Sub

    Private Sub DataGridView1Click(sender As Object, e As EventArgs) Handles dataGridView1.Click
        DataGridView1SelectionChanged(sender, e)
    End Sub

    Private Sub DataGridView1SelectionChanged(sender As Object, e As EventArgs) Handles dataGridView1.SelectionChanged
        Dim has As Boolean = dataGridView1.CurrentRow IsNot Nothing
        button10.Enabled = has
        button11.Enabled = has
        editEmployeeToolStripMenuItem.Enabled = has
        deleteEmployeeToolStripMenuItem.Enabled = has
    End Sub

    ' Role Permissions (role 1 only)
    Private Sub Button22Click(sender As Object, e As EventArgs) Handles button22.Click
        Dim st As New SecurityTemplate
        ' The permissions editor gets root access only for role 1.
        st.RootAccess = (Emprole = 1)
        ShowPlexiglass(st, mForm)
    End Sub
#End Region

#Region "Multistore and store locations"
    ' Activate / Deactivate Multistore
    Private Sub Button23Click(sender As Object, e As EventArgs) Handles button23.Click
        ' After a successful switch, the main form refreshes its name and locations and calls
        ' RestartSettings.
        Dim am As New Activate_Multistore
        ShowPlexiglass(am, mForm)
        If am.OK Then
            Try
                mForm.SetName(StoreName)
                mForm.GetLocations()
                mForm.RestartSettings()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error")
            End Try
        End If
    End Sub

    Public Sub LoadLocations()
        ' One row per location, in id order; the last column is always True.
        dataGridView3.Rows.Clear()
        For Each r As DataRow In getDatatable("SELECT id, storename, address FROM locations ORDER BY id;").Rows
            dataGridView3.Rows.Add(r("id"), r("storename").ToString, r("address").ToString, "", "", True)
        Next
    End Sub

    ''' <summary>Adds (id 0; returns the new id) or renames a store location.</summary>
    Public Shared Function SaveLocation(ByVal id As Integer, ByVal name As String, ByVal address As String) As Integer
        Using cn As New LNBase
            ' The next free id (largest plus one) is read first but only used when inserting; an
            ' update keeps the given id.
            cn.SQL = "SELECT COALESCE(MAX(id), 0) + 1 FROM locations;"
            cn.InitializeCommand()
            cn.OpenConnection()
            If id = 0 Then
                id = CInt(cn.Command.ExecuteScalar())
                cn.Command.CommandText = "INSERT INTO locations (id, storename, address) VALUES (@id, @n, @a);"
            Else
                cn.Command.CommandText = "UPDATE locations SET storename = @n, address = @a WHERE id = @id;"
            End If
            ' The parameters are added after the statement is chosen; they are bound when the
            ' command runs, so the order is fine.
            cn.AddParameter("@id", MySqlDbType.Int32, 0, id)
            cn.AddParameter("@n", MySqlDbType.VarChar, 255, name)
            cn.AddParameter("@a", MySqlDbType.VarChar, 255, address)
            cn.Command.ExecuteNonQuery()
            cn.CloseConnection()
        End Using
        Return id
    End Function

    Private Sub EditLocation(ByVal id As Integer, ByVal name As String, ByVal address As String)
        ' A name is required. The address may be left blank, and only a cancelled prompt stops the
        ' edit.
        name = Ask("Store Location", "Store name", name)
        If String.IsNullOrEmpty(name) Then Exit Sub
        address = Ask("Store Location", "Address", address)
        If address Is Nothing Then Exit Sub
        Try
            SaveLocation(id, name, address)
            ' The main form's location list is refreshed as well as this grid.
            mForm.GetLocations()
            LoadLocations()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Store Location")
        End Try
    End Sub

    ' Add Location
    Private Sub Button20Click(sender As Object, e As EventArgs) Handles button20.Click
        EditLocation(0, "", "")
    End Sub

    Private Sub EditToolStripMenuItemClick(sender As Object, e As EventArgs) Handles editToolStripMenuItem.Click
        If dataGridView3.CurrentRow Is Nothing Then Exit Sub
        With dataGridView3.CurrentRow
            EditLocation(CInt(.Cells(0).Value), .Cells(1).Value.ToString, .Cells(2).Value.ToString)
        End With
    End Sub

    ' Delete a location; the main store (1) stays.
    Private Sub DeleteToolStripMenuItemClick(sender As Object, e As EventArgs) Handles deleteToolStripMenuItem.Click
        If dataGridView3.CurrentRow Is Nothing Then Exit Sub
        Dim id As Integer = CInt(dataGridView3.CurrentRow.Cells(0).Value)
        ' Location 1 is the main store and is never deleted here.
        If id = 1 Then
            MessageBox.Show("The main store location cannot be deleted", "Store Locations")
            Exit Sub
        End If
        If Not Confirmed("Delete " & dataGridView3.CurrentRow.Cells(1).Value.ToString & "?") Then Exit Sub
        Try
            ' The employee links to the location are removed before the location itself.
            DBSQL(New List(Of String) From {"DELETE FROM employee_locations WHERE locid = " & id & ";", "DELETE FROM locations WHERE id = " & id & ";"})
            mForm.GetLocations()
            LoadLocations()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Deleting Store Location")
        End Try
    End Sub
#End Region

#Region "Accounting"
    Public Sub LoadAccountLinks()
        dataGridView4.Rows.Clear()
        ' The profile id is read from comboBox6; with nothing selected it is 0.
        Dim profile As Integer = CInt(Val(If(comboBox6.SelectedValue, 0).ToString))
        ' Every account link is listed. The code comes from the chosen profile's junction row, and
        ' a link with no such row shows a blank code.
        For Each r As DataRow In getDatatable("SELECT l.id, l.link, l.description, j.account_code FROM account_link l LEFT JOIN account_link_junction j ON (j.account_link_id = l.id AND j.account_link_profile_id = " & profile & ") ORDER BY l.id;").Rows
            dataGridView4.Rows.Add(r("id"), r("link").ToString, r("description").ToString, r("account_code").ToString, "")
        Next
    End Sub

    ''' <summary>Gives account link linkID of the profile its account code.</summary>
    Public Shared Sub SetAccountCode(ByVal profile As Integer, ByVal linkID As Integer, ByVal code As String)
        Using cn As New LNBase
            ' One code per profile and link pair. The update branch relies on a unique key over
            ' those two columns.
            cn.SQL = "INSERT INTO account_link_junction (account_link_profile_id, account_link_id, account_code) VALUES (@p, @l, @c) ON DUPLICATE KEY UPDATE account_code = @c;"
            cn.InitializeCommand()
            cn.AddParameter("@p", MySqlDbType.Int32, 0, profile)
            cn.AddParameter("@l", MySqlDbType.Int32, 0, linkID)
            cn.AddParameter("@c", MySqlDbType.VarChar, 50, code)
            cn.OpenConnection()
            cn.Command.ExecuteNonQuery()
            cn.CloseConnection()
        End Using
    End Sub

    Private Sub ComboBox6SelectionChangeCommitted(sender As Object, e As EventArgs) Handles comboBox6.SelectionChangeCommitted
        LoadAccountLinks()
    End Sub

    ' Save the company and profile (settings 23, 24)
    Private Sub Button21Click(sender As Object, e As EventArgs) Handles button21.Click
        Try
            ' Rows 23 and 24 take the selected company and profile ids, or blank when nothing is
            ' selected.
            PutSetting(23, If(comboBox5.SelectedValue, "").ToString)
            PutSetting(24, If(comboBox6.SelectedValue, "").ToString)
            ' The main form reloads the account codes, so the new link is used without a restart.
            mForm.LoadAccountCodes()
            MessageBox.Show("Accounting link saved", "Accounting")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Accounting Link")
        End Try
    End Sub

    Private Sub DataGridView4CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView4.CellMouseEnter
        ' Remembers the row under the mouse and makes it current, so the context menu edits the
        ' row it was opened over. A header cell stores RowIndex -1, which the edit ignores.
        hoverLink = New DataGridViewCellMouseEventArgs(e.ColumnIndex, e.RowIndex, 0, 0, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
        If e.RowIndex >= 0 Then dataGridView4.CurrentCell = dataGridView4.Rows(e.RowIndex).Cells(1)
    End Sub

    Private Sub EditAccountLinkToolStripMenuItemClick(sender As Object, e As EventArgs) Handles editAccountLinkToolStripMenuItem.Click
        ' Needs a remembered row and a chosen profile. The link name is the prompt and the current
        ' code the default.
        If hoverLink Is Nothing OrElse hoverLink.RowIndex < 0 OrElse comboBox6.SelectedValue Is Nothing Then Exit Sub
        Dim row As DataGridViewRow = dataGridView4.Rows(hoverLink.RowIndex)
        Dim code As String = Ask("Account Code", row.Cells(1).Value.ToString, row.Cells(3).Value.ToString)
        ' Cancel stops the edit, but a blank entry is saved and clears the code.
        If code Is Nothing Then Exit Sub
        Try
            SetAccountCode(CInt(comboBox6.SelectedValue), CInt(row.Cells(0).Value), code)
            LoadAccountLinks()
            mForm.LoadAccountCodes()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Account Code")
        End Try
    End Sub
#End Region

#Region "Activity log"
    ''' <summary>The period of preset v (LoadDateRange: 1 All ... 10 Custom) into dt1/dt2; the pickers follow it.</summary>
    Public Sub SetPeriod(ByVal v As Integer)
        Dim d As Date = myTime.Date
        Dim dow As Integer = CInt(d.DayOfWeek)
        ' Weeks start on Monday: Sunday's 0 becomes 7. For a Wednesday (3), This Week runs from 2
        ' days back to the Sunday after; for a Sunday it starts 6 days back.
        If dow = 0 Then dow = 7
        Select Case v
            Case 1
                dt1 = Date.MinValue : dt2 = Date.MaxValue
            Case 2
                dt1 = d : dt2 = d
            Case 3
                dt1 = d.AddDays(-1) : dt2 = dt1
            Case 4
                dt1 = d.AddDays(1 - dow) : dt2 = dt1.AddDays(6)
            Case 5
                ' Last Week is the same span moved back 7 days.
                dt1 = d.AddDays(1 - dow - 7) : dt2 = dt1.AddDays(6)
            Case 6
                ' The end of the month is the first of the next month minus a day, which gives the
                ' right length for any month.
                dt1 = New Date(d.Year, d.Month, 1) : dt2 = dt1.AddMonths(1).AddDays(-1)
            Case 7
                dt1 = New Date(d.Year, d.Month, 1).AddMonths(-1) : dt2 = dt1.AddMonths(1).AddDays(-1)
            Case 8
                dt1 = New Date(d.Year, 1, 1) : dt2 = New Date(d.Year, 12, 31)
            Case 9
                dt1 = New Date(d.Year - 1, 1, 1) : dt2 = New Date(d.Year - 1, 12, 31)
            Case Else
                ' Custom Range (10), or any other value, takes the dates from the two pickers.
                dt1 = dateTimePicker1.Value.Date : dt2 = dateTimePicker2.Value.Date
        End Select
        ' The pickers can be edited only for Custom Range.
        dateTimePicker1.Enabled = (v = 10)
        dateTimePicker2.Enabled = (v = 10)
        ' Presets 2 to 9 copy their dates into the pickers. This raises ValueChanged, but that
        ' handler acts only for Custom Range, so no reload loop follows. "All" leaves the pickers
        ' as they are.
        If v > 1 AndAlso v < 10 Then
            dateTimePicker1.Value = dt1
            dateTimePicker2.Value = dt2
        End If
    End Sub

    ''' <summary>A page of the audit entries of the period and the employee chosen (comboBox4, -1 = all).</summary>
    Public Sub LoadAudit(ByVal page As Integer)
        If page < 1 Then page = 1
        ' -1 when nothing is selected; only a value above 0 adds the employee filter.
        Dim emp As Integer = CInt(Val(If(comboBox4.SelectedValue, -1).ToString))
        Dim cond As String = " WHERE 1=1"
        ' The end is exclusive and one day after dt2, so the whole last day counts. For Today the
        ' range runs from midnight to the next midnight.
        If dt1 > Date.MinValue Then cond &= " AND a.`date` >= @d1 AND a.`date` < @d2"
        If emp > 0 Then cond &= " AND a.empid = @e"
        dataGridView2.Rows.Clear()
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT COUNT(*) FROM audit a" & cond & ";"
                cn.InitializeCommand()
                cn.AddParameter("@d1", MySqlDbType.DateTime, 0, dt1)
                ' MaxValue cannot take another day, so it is passed as it is.
                cn.AddParameter("@d2", MySqlDbType.DateTime, 0, If(dt2 = Date.MaxValue, dt2, dt2.AddDays(1)))
                cn.AddParameter("@e", MySqlDbType.Int32, 0, emp)
                cn.OpenConnection()
                Dim total As Integer = CInt(cn.Command.ExecuteScalar())
                pagination2.Paginate(total)
                label31.Text = total & " entries"
                ' Newest entries first; entries with the same time are ordered by id, newest
                ' first, so pages do not overlap.
                cn.Command.CommandText = "SELECT a.`date`, e.empname, a.activity, l.storename FROM audit a LEFT JOIN employee e ON (e.id = a.empid) LEFT JOIN locations l ON (l.id = a.locid)" & cond & " ORDER BY a.`date` DESC, a.id DESC LIMIT " & CInt((page - 1) * ItemsPerPage) & ", " & ItemsPerPage & ";"
                cn.DataReader = cn.Command.ExecuteReader()
                Dim count As Integer = 0
                While cn.DataReader.Read()
                    dataGridView2.Rows.Add(cn.DataReader("date").ToString, cn.DataReader("empname").ToString, cn.DataReader("activity").ToString, cn.DataReader("storename").ToString)
                    count += 1
                End While
                cn.DataReader.Close()
                pagination2.ItemsCount(count, page)
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Activity Log")
            End Try
        End Using
    End Sub

    Private Sub ComboBox7SelectionChangeCommitted(sender As Object, e As EventArgs) Handles comboBox7.SelectionChangeCommitted
        ' The period values are stored as strings, such as "4", and CInt turns them into the
        ' SetPeriod case.
        SetPeriod(CInt(comboBox7.SelectedValue))
        LoadAudit(1)
    End Sub

    Private Sub DateTimePickerValueChanged(sender As Object, e As EventArgs) Handles dateTimePicker1.ValueChanged, dateTimePicker2.ValueChanged
        ' Picker changes matter only for Custom Range; for the presets the pickers only show what
        ' SetPeriod set.
        If CInt(Val(If(comboBox7.SelectedValue, 1).ToString)) <> 10 Then Exit Sub
        SetPeriod(10)
        LoadAudit(1)
    End Sub

    ' Employee filter and Show
    Private Sub ComboBox4SelectionChangeCommitted(sender As Object, e As EventArgs) Handles comboBox4.SelectionChangeCommitted, button18.Click
        ' Also handles Show (button18). Both go back to the first page.
        LoadAudit(1)
    End Sub

    ' Print the activity log shown to the receipt printer (myPrinter).
    Private Sub Button19Click(sender As Object, e As EventArgs) Handles button19.Click
        ' Prints only the rows of the page now shown, below a title with the store, period and
        ' employee filter.
        Dim lines As New List(Of String)
        lines.Add("Activity Log - " & StoreName & "  (" & comboBox7.Text & ", " & comboBox4.Text & ")")
        For Each r As DataGridViewRow In dataGridView2.Rows
            lines.Add(r.Cells(0).Value & "  " & r.Cells(1).Value & "  " & r.Cells(2).Value & "  " & r.Cells(3).Value)
        Next
        ' Kept outside the page handler, so each PrintPage call carries on from the first line not
        ' yet printed.
        Dim n As Integer = 0
        Using pd As New PrintDocument
            If myPrinter <> "" Then pd.PrinterSettings.PrinterName = myPrinter
            AddHandler pd.PrintPage, Sub(s As Object, ev As PrintPageEventArgs)
                                         ' Drawing is scaled by the inverse of
                                         ' ReportDesigner5.TextUnit before the lines are measured
                                         ' and placed.
                                         Dim u As Single = ReportDesigner5.TextUnit(ev.Graphics)
                                         ev.Graphics.ScaleTransform(1 / u, 1 / u)
                                         Dim y As Single = ev.MarginBounds.Top
                                         Dim lh As Single = Font.GetHeight(ev.Graphics)
                                         ' A line is drawn only when it fits above the bottom
                                         ' margin. The rest waits for the next page, requested
                                         ' through HasMorePages.
                                         While n < lines.Count AndAlso y + lh <= ev.MarginBounds.Bottom
                                             ev.Graphics.DrawString(lines(n), Font, Brushes.Black, ev.MarginBounds.Left, y)
                                             y += lh
                                             n += 1
                                         End While
                                         ev.HasMorePages = n < lines.Count
                                     End Sub
            Try
                pd.Print()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Printing")
            End Try
        End Using
    End Sub
#End Region

#Region "Licence"
    ''' <summary>The trial or licence state, from setting 49 as LoadCache reads it (start:time:end:days for a trial).</summary>
    Public Sub LoadLicence()
        ' Shows the program icon, the version and the licence state. Setting 49 is split on ":",
        ' and the third part, when present, is read as a binary date.
        pictureBox2.Image = mForm?.Icon?.ToBitmap()
        label26.Text = "Version " & ClientVersion
        Dim key As String = DBSetting(49)
        Dim parts() As String = key.Split(":"c)
        Dim left As String = ""
        Dim bin As Long
        ' Days left are the days from today to that date, never below 0: an end date 10 days ahead
        ' gives "10 days left", and a past one gives "0 days left".
        If parts.Length >= 3 AndAlso Long.TryParse(parts(2), bin) Then left = Math.Max(0, (Date.FromBinary(bin).Date - myTime.Date).Days) & " days left"
        ' An expired licence comes first, then a trial (four or more parts), then any other
        ' non-blank key as a licence. A blank key clears both labels.
        If mForm IsNot Nothing AndAlso mForm.LicExpired Then
            label27.Text = "Expired"
            label28.Text = "Register to go on using the program."
        ElseIf parts.Length >= 4 Then
            label27.Text = "Trial"
            label28.Text = left
        ElseIf key <> "" Then
            label27.Text = "Licensed to " & StoreName
            label28.Text = left
        Else
            label27.Text = ""
            label28.Text = ""
        End If
    End Sub

    ' Register
    Private Sub Button14Click(sender As Object, e As EventArgs) Handles button14.Click
        ' On successful registration, an expired program gets its menus back; otherwise the
        ' licence page is refreshed.
        If RegisterApp() Then
            If mForm.LicExpired Then
                mForm.LicExpired = False
                mForm.Show_Menus()
            Else
                LoadLicence()
            End If
        End If
    End Sub

    ' Developer: the licence record as LoadCache read it.
    Private Sub Button17Click(sender As Object, e As EventArgs) Handles button17.Click
        ' Shows TrialStart, TrialEnd and remdays as they are held in memory.
        MessageBox.Show("Trial start: " & TrialStart & vbNewLine & "Trial end: " & TrialEnd & vbNewLine & "Days left: " & remdays, "Licence")
    End Sub
#End Region
#End Region

End Class

End Namespace
