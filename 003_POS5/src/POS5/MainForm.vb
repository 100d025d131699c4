Imports System.Threading
Imports MySql.Data.MySqlClient

Namespace POS5
Partial Public Class MainForm
    ''' <summary>
    ''' The page controls are created once with the form and reused each time their menu button is
    ''' chosen; _settings is the exception and is replaced by a fresh instance in several methods.
    ''' </summary>
    Private _dashboard As New dashboard
    Private _dashboardx As New DashboardX
    Private _sale As New SalesHolder()
    Private _customer As New CustomersHolder()
    Private _item As New ItemsHolder()
    Private _purchase As New PurchaseHolder()
    Private _supplier As New SuppliersHolder()
    Private _report As New reports()
    Private _settings As New settings
    Private _login As New LogIn
    Private _Expenditure As New Expenditure
    ''' <summary>
    ''' Indexes 1 to 9 match the buttons named button1 to button9, which ChangeLanguage labels from
    ''' this array; index 0 is never written.
    ''' </summary>
    Private MenuLabel(9) As String
    ''' <summary>
    ''' Show_Menus hides buttons by list position and MenusTimerTick stacks them in list order, so
    ''' the Add order in the constructor decides both. Index 0 is button8, 6 is button9, 7 is
    ''' button6 and 8 is button7.
    ''' </summary>
    Private btns As New List(Of Button)
    ''' <summary>
    ''' While True, MainFormFormClosing closes without asking. The licence checks in LoadCache set
    ''' it, and so does a confirmed close, so the Application.Exit that follows does not prompt a
    ''' second time.
    ''' </summary>
    Private Frmclosing As Boolean = False
    ''' <summary>
    ''' Set by LoadCache when the licence or trial has lapsed; Show_Menus then leaves only the
    ''' settings button visible.
    ''' </summary>
    Public LicExpired As Boolean = False
    ''' <summary>
    ''' Written by GetExpiredItemsNumber, which usually runs on the CheckExpiry background thread,
    ''' and read on the UI thread by ExpiryTimerTick.
    ''' </summary>
    Dim NumberOfExpiredItems As Integer = 0
    ''' <summary>
    ''' Order matters here: the English labels and the culture are set first, then the stored
    ''' connection settings are read, and only then are the buttons and the login panel arranged.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.

        InitializeComponent()

        ' Each label's key is its position after the split, from "Dashboard" at 0 through
        ' "Connection Settings" at 26. Inserting a label anywhere other than the end moves every
        ' key after it.
        Dim lnstr As String = "Dashboard,Sales,Customers,Items,Purchases,Suppliers,Cash Out,Reports,Settings,Login Panel,Username,Password,Server,User,Database,Connect,Cancel,Login,Database Restore,From Backup,New Database,Connection Timeout,Backup File,Encryption Key,Restore,Create,Connection Settings"
        Dim segt() As String = lnstr.Split(","c)
        Dim ind As Integer
        For ind = 0 To segt.Length - 1
            EngLang.Add(ind, segt(ind))
        Next
        ' The culture is forced to en-US for this thread and as the default for threads created
        ' later. Date and number text, such as the clock format in SychoTick and the numbers built
        ' into SQL strings, then read the same on every machine.
        Dim ndf As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("en-US")
        Threading.Thread.CurrentThread.CurrentCulture = ndf
        System.Globalization.CultureInfo.DefaultThreadCurrentCulture = ndf

        ' A failure shows a message and the constructor carries on with whatever values were read
        ' before it. AppLanguage falls back to "en" only when the stored value comes back empty,
        ' not when an earlier read throws.
        Try
            server = SaveSettings.GetSetting("server")

            uid = SaveSettings.GetSetting("uid")
            pwd = SaveSettings.GetSetting("pwd")
            db = SaveSettings.GetSetting("db")
            AppLanguage = SaveSettings.GetSetting("lang")
            If AppLanguage = "" Then AppLanguage = "en"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Reading App Settings")
        End Try


        btns.Add(button8)
        btns.Add(button1)
        btns.Add(button2)
        btns.Add(button3)
        btns.Add(button4)
        btns.Add(button5)
        btns.Add(button9)
        btns.Add(button6)
        btns.Add(button7)

        ' Every button starts above the visible area at y = -50. MenusTimerTick later moves the
        ' visible ones into place, and BtnPaint draws the marker on the selected one.
        For j As Integer = 0 To btns.Count - 1
            btns(j).Location = New Point(0, -50)
            AddHandler btns(j).Paint, AddressOf BtnPaint
        Next

        ' At startup the login panel fills the form and sits in front of everything else;
        ' Hide_Menues shows it again after logout.
        Controls.Add(_login)
        _login.Dock = DockStyle.Fill
        _login.BringToFront()

        ' Docking is removed so the Location takes effect and moves panel8 out of view. Show_Menus
        ' brings it back at (0,0) and docks it again.
        panel8.Dock = DockStyle.None
        panel8.Location = New Point(9999, 9999)
    End Sub
    ''' <summary>
    ''' When the app_lang table is missing or empty, the language data is first imported from
    ''' structure\lang.str in the startup folder. A failed import is ignored, which leaves LangDT
    ''' empty or holding only what the query could read.
    ''' </summary>
    Public Sub ReadLanguages()
        If Not TableExists("app_lang") OrElse Dcount("app_lang") = 0 Then
            If IO.File.Exists(Application.StartupPath & "\structure\lang.str") Then
                Using cn As New LNBase
                    Try
                        Dim mbk As New MySqlBackup(cn.ConnectionString)
                        mbk.Import(Application.StartupPath & "\structure\lang.str")
                    Catch ex As Exception
                    End Try
                End Using
            End If
        End If

        Using cn As New LNBase
            Try
                If AppLanguage <> "en" Then
                    ' For a language other than English the rows are pivoted to one per xid, with
                    ' an "en" column and a column named by the language code. GROUP_CONCAT over
                    ' the CASE keeps only the text for that language. For "fr" the columns come
                    ' out as xid, en and fr.
                    cn.SQL = "SELECT xid, GROUP_CONCAT((CASE aabr WHEN 'en' THEN det ELSE NULL END)) as en, GROUP_CONCAT((CASE aabr WHEN '" & AppLanguage & "' THEN det ELSE NULL END)) as " & AppLanguage & " FROM app_lang INNER JOIN app_lang_detail ON (id=langid) WHERE aabr = 'en' or aabr = '" & AppLanguage & "' GROUP BY xid;"
                Else
                    cn.SQL = "SELECT xid, det as en FROM app_lang INNER JOIN app_lang_detail ON (id=langid) WHERE aabr = 'en' GROUP BY xid;"
                End If
                ' Columns are cleared along with rows because the English and non-English queries
                ' return different column sets. FillDataTable then builds the columns for the
                ' current language.
                LangDT.Rows.Clear()
                LangDT.Columns.Clear()
                cn.FillDataTable(LangDT)
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The selected menu button is recognised by its white ForeColor, which only ChangeMenu sets. A
    ''' 2-pixel white bar is painted on its left edge, or on its right edge (Width - 3) when the
    ''' language is Arabic.
    ''' </summary>
    Private Sub BtnPaint(sender As Object, e As PaintEventArgs)
        Dim b As Button = CType(sender, Button)
        If (b.ForeColor = Color.White) Then
            Dim graph As Graphics = e.Graphics
            Dim p As New Rectangle(0, 0, 2, b.Height)
            If AppLanguage = "ar" Then
                p = New Rectangle(b.Width - 3, 0, 2, b.Height)
            End If
            graph.FillRectangle(Brushes.White, p)
        End If
    End Sub

    Dim _PB As New PictureBox
    ''' <summary>
    ''' True takes a snapshot of the whole window, darkens it with a black layer at alpha 170 and
    ''' shows it in _PB on top of every control. False does not remove _PB; it only moves it to
    ''' (999,999), so the next True adds the same picture box again.
    ''' </summary>
    Public WriteOnly Property DarknessX As Boolean
        Set(ByVal value As Boolean)
            If value Then
                Dim bmp As Bitmap = New Bitmap(Bounds.Size.Width, Bounds.Size.Height)
                Me.DrawToBitmap(bmp, New Rectangle(Point.Empty, Bounds.Size))
                Using g As Graphics = Graphics.FromImage(bmp)
                    Dim brsh As SolidBrush = New SolidBrush(Color.FromArgb(170, Color.Black))
                    g.FillRectangle(brsh, New Rectangle(Point.Empty, bmp.Size))
                End Using

                Me.Controls.Add(_PB)
                _PB.Size = Me.Bounds.Size
                ' The window's top-left is Bounds.Location and the client area's top-left is
                ' PointToScreen(Point.Empty), so their difference is a negative offset that lines
                ' the window snapshot up with the screen. With Bounds at (100,100) and the client
                ' origin at (108,131), the picture box goes to (-8,-31).
                _PB.Location = Me.Bounds.Location - CType(Me.PointToScreen(Point.Empty), System.Drawing.Size)
                _PB.Image = bmp
                _PB.BringToFront()
            Else
                Me.SuspendLayout()
                If _PB IsNot Nothing Then
                    _PB.Location = New Point(999, 999)
                End If
                Me.ResumeLayout()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The labels are filled from GetString keys in a fixed mapping: button8 gets key 0, buttons 1
    ''' to 5 get keys 1 to 5, button9 gets 6, button6 gets 7 and button7 gets 8. The header controls
    ''' are then laid out for right-to-left or left-to-right reading.
    ''' </summary>
    Public Sub ChangeLanguage()
        Me.SuspendLayout()

        MenuLabel(9) = GetString(6)
        MenuLabel(8) = GetString(0)
        MenuLabel(1) = GetString(1)
        MenuLabel(2) = GetString(2)
        MenuLabel(3) = GetString(3)
        MenuLabel(4) = GetString(4)
        MenuLabel(5) = GetString(5)
        MenuLabel(6) = GetString(7)
        MenuLabel(7) = GetString(8)
        Dim cbn As Button
        ' Buttons are found by name, so panel3 must hold controls named button1 to button9. The
        ' six leading spaces leave room for the 20x20 icon aligned on the left.
        For i As Integer = 1 To 9
            cbn = CType(panel3.Controls("button" & i), Button)

            If AppLanguage = "ar" Then
                cbn.RightToLeft = Windows.Forms.RightToLeft.Yes
                cbn.Text = Space(6) & MenuLabel(i)
                cbn.ImageAlign = ContentAlignment.MiddleLeft
                cbn.Padding = New Padding(0, 0, 7, 0)
            Else
                cbn.RightToLeft = Windows.Forms.RightToLeft.No
                cbn.Text = Space(6) & MenuLabel(i)
                cbn.ImageAlign = ContentAlignment.MiddleLeft
                cbn.Padding = New Padding(7, 0, 0, 0)
            End If
        Next
        ' For Arabic, both side panels dock on the right, and the header items are placed with
        ' explicit coordinates and anchors as a mirror of the left-to-right layout.
        If AppLanguage = "ar" Then
            RightToLeft = Windows.Forms.RightToLeft.Yes

            panel4.Dock = DockStyle.Right
            panel3.Dock = DockStyle.Right

            pictureBox1.Location = New Point(3, 6)
            pictureBox1.Anchor = AnchorStyles.Left Or AnchorStyles.Top

            label8.Location = New Point(66, label8.Top)
            label8.Anchor = AnchorStyles.Left Or AnchorStyles.Top

            label5.Location = New Point(66 + label8.Width, label5.Top)
            label5.Anchor = AnchorStyles.Left Or AnchorStyles.Top

            label5.TextAlign = ContentAlignment.BottomLeft


            ' The logo goes just left of the sidebar docked on the right. With panel2 at 1000,
            ' panel4 at 193 and the logo at 50 wide, x = 1000 - 193 + 3 - 50 - 10 = 750.
            pictureBox4.Location = New Point(panel2.Width - panel4.Width + 3 - pictureBox4.Width - 10, 3)
            pictureBox4.Anchor = AnchorStyles.Top Or AnchorStyles.Right

            ' The store name and Label11 end 6 pixels left of the logo, so each one's x depends on
            ' its own current width.
            label4.Location = New Point(pictureBox4.Left - 6 - label4.Width, label4.Top)
            label4.RightToLeft = Windows.Forms.RightToLeft.Yes
            label4.Anchor = AnchorStyles.Top Or AnchorStyles.Right

            Label11.Location = New Point(pictureBox4.Left - 6 - Label11.Width, Label11.Top)
            Label11.TextAlign = ContentAlignment.MiddleRight
            Label11.Anchor = AnchorStyles.Top Or AnchorStyles.Right

            pictureBox2.Location = New Point(10, pictureBox2.Top)
            pictureBox2.Anchor = AnchorStyles.Left Or AnchorStyles.Top

            label1.Location = New Point(10 + pictureBox2.Width + 5, label1.Top)

            linkLabel2.Location = New Point(pictureBox1.Right + 5, linkLabel2.Top)
            linkLabel2.Anchor = AnchorStyles.Left Or AnchorStyles.Top

            linkLabel1.Location = New Point(linkLabel2.Right + 25, linkLabel1.Top)
            linkLabel1.Anchor = AnchorStyles.Left Or AnchorStyles.Top

        Else
            RightToLeft = Windows.Forms.RightToLeft.No

            panel4.Dock = DockStyle.Left
            panel3.Dock = DockStyle.Left
            ' 193 is the expanded sidebar width; logout and PictureBox2Click restore the same
            ' value, and panel4 always follows panel3.
            panel3.Width = 193

            panel4.Width = panel3.Width
            label1.Visible = True

            label4.Location = New Point(259, 15)
            label4.Anchor = AnchorStyles.Left Or AnchorStyles.Top
            label4.RightToLeft = Windows.Forms.RightToLeft.No

            Label11.Location = New Point(262, 47)
            Label11.Anchor = AnchorStyles.Left Or AnchorStyles.Top

            ' The store label fills the header between the two sidebar widths less 143. With
            ' panel2 at 1000 and panel4 at 193, the width is 1000 - 386 - 143 = 471;
            ' PictureBox2Click adds or removes the same 143 when the sidebar collapses or expands.
            label4.Width = panel2.Width - panel4.Width * 2 - 143

            pictureBox4.Location = New Point(196, 3)
            pictureBox4.Anchor = AnchorStyles.Left Or AnchorStyles.Top

            ' The user photo is pinned 4 pixels from the right edge, and the name labels and links
            ' are placed leftward from it.
            pictureBox1.Location = New Point(panel2.Width - pictureBox1.Width - 4, pictureBox1.Top)
            pictureBox1.Anchor = AnchorStyles.Right Or AnchorStyles.Top

            label8.Location = New Point(pictureBox1.Left - label8.Width - 10, label8.Top)
            label8.Anchor = AnchorStyles.Right Or AnchorStyles.Top

            label5.Location = New Point(label8.Left - label5.Width, label5.Top)
            label5.Anchor = AnchorStyles.Right Or AnchorStyles.Top
            label5.TextAlign = ContentAlignment.MiddleRight

            linkLabel2.Location = New Point(pictureBox1.Left - linkLabel2.Width - 10, linkLabel2.Top)
            linkLabel2.Anchor = AnchorStyles.Left Or AnchorStyles.Top

            linkLabel1.Location = New Point(linkLabel2.Left - linkLabel1.Width - 25, linkLabel1.Top)
            linkLabel1.Anchor = AnchorStyles.Left Or AnchorStyles.Top


        End If
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Runs on a background thread started by MainFormLoad. It acts only when the server setting
    ''' names this machine, and starts the database service hidden from a fixed local path when the
    ''' file exists and no process named mysqld is running yet.
    ''' </summary>
    Public Sub CheckMysqlService()
        Select Case server.ToLower
            Case "127.0.0.1", "localhost"

            Case Else
                Exit Sub
        End Select
        Dim mysqlPath As String = "C:\xampp\mysql\bin\mysqld.exe"
        If IO.File.Exists(mysqlPath) Then
            Dim procs As Process() = Process.GetProcessesByName("mysqld")
            If procs.Length > 0 Then
                Exit Sub
            End If
            Try
                Dim mysqlStart As New ProcessStartInfo(mysqlPath)
                mysqlStart.WindowStyle = ProcessWindowStyle.Hidden
                Process.Start(mysqlStart)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error starting mysql")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' mForm is set first because other modules refer to this form through it, for example
    ''' ShowPlexiglass in ExpiredItemsToolStripMenuItemClick.
    ''' </summary>
    Sub MainFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        mForm = Me
        Try
            Dim ico As String
            Dim btn As Button
            For i As Integer = 1 To 9
                btn = CType(panel3.Controls("button" & i), Button)
                ' The icon path is relative to the current working directory; when the file is
                ' missing, calendar.png stands in.
                ico = "icons\main\" & i & ".png"
                If Not IO.File.Exists(ico) Then ico = "calendar.png"
                btn.Image = New Bitmap(System.Drawing.Image.FromFile(ico), 20, 20)
                Dim ca(1) As Image
                ca(0) = btn.Image
                ca(1) = InvertClipArt(btn.Image)
                ' The Tag holds the pair ChangeMenu needs: index 0 is the normal icon and index 1
                ' is the inverted one shown while the button is selected. Any button left without
                ' a Tag makes ChangeMenu stop.
                btn.Tag = ca
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbNewLine & ex.StackTrace)
        End Try
        ' The mere presence of this file turns on DeveloperMode.
        If IO.File.Exists("C:\algo\developer.txt") Then DeveloperMode = True
        Try
            ' myTime starts from the local clock. SychoTick then advances it one second at a time,
            ' and SyncTime is called from LoadCache and ExecutionTimerTick.
            myTime = Date.Now
            Dim bm As New Bitmap(300, 300)
            Dim graph As Graphics = Graphics.FromImage(bm)
            For i As Integer = 0 To 2
                Dim c As New Drawing.Rectangle(2, 40 + (i * 70), 285, 30)
                Dim p As New Pen(Brushes.LightPink, 5)
                graph.FillRectangle(Brushes.LightBlue, c)
                graph.DrawRectangle(p, c)
            Next
            graph.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' The "units" table stands in for all six. Checking that one keeps a second Load from
        ' adding the tables and the two UDT columns again, which would throw on the duplicate
        ' names.
        If Not SDS.Tables.Contains("units") Then
            SDS.Tables.Add("units")
            SDS.Tables.Add("categories")
            SDS.Tables.Add("supplier")
            SDS.Tables.Add("customers")
            SDS.Tables.Add("contacts")
            SDS.Tables.Add("items")
            UDT.Columns.Add("vm")
            UDT.Columns.Add("dm")
        End If

        _dashboard.Dock = DockStyle.Fill
        _dashboardx.Dock = DockStyle.Fill
        _sale.Dock = DockStyle.Fill
        _customer.Dock = DockStyle.Fill
        _item.Dock = DockStyle.Fill
        _purchase.Dock = DockStyle.Fill
        _supplier.Dock = DockStyle.Fill
        _report.Dock = DockStyle.Fill
        _settings.Dock = DockStyle.Fill
        _Expenditure.Dock = DockStyle.Fill
        myPrinter = SaveSettings.GetSetting("printer")
        ' The tick handler is called directly so the status labels and the first background
        ' connection check start now, without waiting for the timer's first interval.
        CheckOnlineTick(Nothing, Nothing)
        Migrate()
        Activate()
        englishToolStripMenuItem.Checked = False
        frenchToolStripMenuItem.Checked = False
        arabicToolStripMenuItem.Checked = False
        ' Exactly one language menu item is left checked, after all three are cleared; a code
        ' other than en, ar or fr leaves none checked.
        Select Case AppLanguage
            Case "en"
                englishToolStripMenuItem.Checked = True
            Case "ar"
                arabicToolStripMenuItem.Checked = True
            Case "fr"
                frenchToolStripMenuItem.Checked = True
            Case 3
        End Select

        ' When the backup program sits in the startup folder but is not running, the user is asked
        ' whether to start it; when the file is absent, only a notice is shown.
        Dim bkx As String = IO.Path.Combine(Application.StartupPath, "POS_Backup.exe")
        If IO.File.Exists(bkx) Then
            If Not BackupRunning() Then
                If MsgBox("POS Auto Backup is not running, do you want to start it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Process.Start(bkx)
                End If
            End If
        Else
            MessageBox.Show("POS auto backup is not installed, please download latest update and install", "MelreTra POS")
        End If

        ' The database service check runs on a background thread so the form does not wait on
        ' process enumeration or start-up.
        Dim tr As New Thread(AddressOf CheckMysqlService)
        tr.IsBackground = True
        tr.Start()

        OnlineObj.StartSync()
    End Sub

    ''' <summary>Whether POS_Backup runs; under Mono its process is a mono one whose command line holds POS_Backup.exe.</summary>
    Public Shared Function BackupRunning() As Boolean
        ' Under Mono the process name does not identify the program, so each mono or mono-sgen
        ' process's /proc/<pid>/cmdline file is read, and Any stops at the first match.
        Return Process.GetProcessesByName("POS_Backup").Length > 0 OrElse (Type.GetType("Mono.Runtime") IsNot Nothing AndAlso
            Process.GetProcessesByName("mono-sgen").Concat(Process.GetProcessesByName("mono")).Any(Function(p) IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("POS_Backup.exe")))
    End Function

    ''' <summary>
    ''' MigrateContacts runs on a background thread, so Migrate returns at once and the form load
    ''' does not wait for it.
    ''' </summary>
    Public Sub Migrate()
        Dim tr1 As New Thread(AddressOf MigrateContacts)
        tr1.IsBackground = True
        tr1.Start()

    End Sub
    ''' <summary>
    ''' Builds Locations as comma-separated ids, for example "1,3,4", which GetExpiredItemsNumber
    ''' puts inside an IN (...) clause. Role 1 gets every location; other roles get their assigned
    ''' ones, with locid aliased as id so the reading loop is shared.
    ''' </summary>
    Sub GetLocations()
        Using cn As New LNBase
            Try
                If Emprole = 1 Then
                    cn.SQL = "SELECT * FROM locations;"
                Else
                    cn.SQL = "SELECT *, locid as id FROM employee_locations WHERE empid=" & EmpID & ";"
                End If
                cn.InitializeCommand()
                cn.OpenConnection()
                cn.DataReader = cn.Command.ExecuteReader()
                If cn.DataReader.HasRows Then
                    Dim cnt As Integer = 0
                    Locations = ""
                    While cn.DataReader.Read()
                        If cnt > 0 Then
                            Locations &= ","
                        End If
                        Locations &= cn.DataReader("id").ToString()
                        cnt += 1
                    End While
                Else
                    ' With no rows the list falls back to location 1. If the query throws,
                    ' Locations keeps its earlier value.
                    Locations = "1"
                End If
                cn.DataReader.Close()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Store Locations")
            End Try

        End Using
    End Sub
    ''' <summary>
    ''' Steps run in this order: photo and version, the security and report template checks, then
    ''' LoadCache (which ends by calling Show_Menus), then the expiry thread. ChangeLanguage sits
    ''' outside the Try so the menu is labelled even when an earlier step fails.
    ''' </summary>
    Sub Signin()
        Try
            pictureBox1.Image = EmpPhoto
            label2.Text = "Version " & ClientVersion
            Dim SecCheck As New SecurityItemList
            SecCheck.CheckSecurityVals()

            Dim rtemp As New Report_Templates
            rtemp.CheckVals()
            LoadCache()

            ' Each sign-in starts its own CheckExpiry thread, and that thread loops only while
            ' logged stays True.
            Dim nt As New Thread(AddressOf CheckExpiry)
            nt.IsBackground = True
            nt.Start()
            ExpiryTimer.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ChangeLanguage()
    End Sub
    ''' <summary>
    ''' Refreshes the expired count once every 1,800,000 ms, which is 30 minutes. After logout, the
    ''' loop notices logged is False only when its current sleep ends.
    ''' </summary>
    Sub CheckExpiry()
        While logged
            GetExpiredItemsNumber()
            System.Threading.Thread.Sleep(1800000)
        End While
    End Sub
    Sub GetExpiredItemsNumber()
        Try
            Using cn As New LNBase
                Try
                    Dim locstring As String = ""
                    ' In multi-store mode the count is limited to the ids GetLocations stored in
                    ' Locations.
                    If MultiStore Then
                        locstring = " AND locid IN (" & Locations & ")"
                    End If
                    ' A batch counts once at least one whole day has passed since exp_date. A date
                    ' of yesterday at 10:00 checked today at 09:00 gives 0 days and is not counted
                    ' yet. SUM yields NULL when no rows match, which the DBNull check turns into
                    ' 0.
                    cn.SQL = "Select SUM(qty) as cnt FROM item_expiry WHERE qty > 0 AND TIMESTAMPDIFF(DAY, exp_date , NOW()) > 0" & locstring & ";"
                    cn.InitializeCommand()
                    cn.OpenConnection()
                    cn.DataReader = cn.Command.ExecuteReader()
                    If cn.DataReader.HasRows Then
                        cn.DataReader.Read()
                        If cn.DataReader("cnt") IsNot DBNull.Value Then
                            NumberOfExpiredItems = CInt(cn.DataReader("cnt"))
                        Else
                            NumberOfExpiredItems = 0
                        End If
                    Else
                        NumberOfExpiredItems = 0
                    End If
                    cn.DataReader.Close()
                    cn.CloseConnection()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error Checking Expired Items - " & db)
                End Try
            End Using
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Switches from the login panel to the main screen. The title, the dashboard and the
    ''' per-permission button visibility are set, the licence restriction is applied, and then
    ''' RepositionMenus animates the visible buttons into place.
    ''' </summary>
    Public Sub Show_Menus()
        If LicExpired And Not DeveloperMode Then
        End If
        Frmclosing = False


        Try

            LoadCurrency()
            Dim seclist As String = ""
            For i As Integer = 0 To SecurityX.Count - 1
            Next

            Text = "MelreTra Point Of Sale - " & StoreName
            label4.Text = StoreName
            If MultiStore Then
                Label11.Visible = True
            Else
                Label11.Visible = False
            End If

            button8.ForeColor = Color.Black ' so ChangeMenu shows this user's page, not the last session's
            ChangeMenu(button8)

            _login.Visible = False

            ' The placement from the constructor is undone here: panel8 moves back to the origin,
            ' takes the form size and is docked to fill again.
            panel8.Visible = True
            panel8.Location = New Point(0, 0)
            panel8.Size = Size
            panel8.Dock = DockStyle.Fill

            label5.Text = EmpName
            label4.Text = StoreName

            ' SecurityVal(11) decides between the two dashboards, the same test ChangeMenu uses
            ' for button8; the same flag also controls the Reports button below.
            If SecurityVal(11) Then
                panel1.Controls.Add(_dashboard)
            Else
                panel1.Controls.Add(_dashboardx)
            End If

            btns(1).Visible = SecurityVal(1) 'sales
            btns(2).Visible = SecurityVal(7) 'customers
            btns(3).Visible = SecurityVal(2) 'items
            btns(4).Visible = SecurityVal(8) 'purchases
            btns(5).Visible = SecurityVal(9) 'suppliers
            btns(6).Visible = SecurityVal(30) 'expenditure
            btns(8).Visible = SecurityVal(10) 'settings
            btns(7).Visible = SecurityVal(11) 'reports

            ' With a lapsed licence every button is hidden except btns(8), which is button7, and
            ' the settings page opens so that only settings stay reachable.
            If LicExpired Then
                For i As Integer = 0 To 8
                    btns(i).Visible = False
                Next
                btns(8).Visible = True
                ChangeMenu(button7)
            End If
            ' A fresh settings page is built so it reflects whatever LoadCache and the licence
            ' checks just set.
            _settings = New settings
            _settings.SetSettings()

            RepositionMenus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Loading menus")
        End Try
    End Sub
    ''' <summary>
    ''' Turns itself off on its first tick, so the timer fires only once each time it is enabled.
    ''' </summary>
    Sub Timer1Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer1.Tick
        timer1.Enabled = False
    End Sub

    Private Delegate Sub ShowMenuDelegate()

    Sub MainMenu()

    End Sub
    ''' <summary>
    ''' Buttons go to y = -100 so that the next MenusTimerTick run stacks them again from the top.
    ''' The sidebar and panel8 are hidden and the login panel is shown.
    ''' </summary>
    Private Sub Hide_Menues()
        For i As Integer = 0 To btns.Count - 1
            btns(i).Location = New Point(0, -100)
        Next
        For Each n As Control In panel1.Controls
        Next
        panel4.Visible = False
        panel8.Visible = False
        _login.Visible = True

    End Sub
    ''' <summary>
    ''' A collapsed sidebar (under 60 pixels) is first restored to 193, taking back the 143 pixels
    ''' PictureBox2Click added to the store label, so the next login starts expanded. Setting logged
    ''' to False also ends the CheckExpiry loop after its current sleep.
    ''' </summary>
    Public Sub logout()
        If panel3.Width < 60 Then
            panel3.Width = 193
            panel4.Width = panel3.Width
            label1.Visible = True
            label2.Text = "Version " & ClientVersion
            toolTip1.RemoveAll()

            label4.Location = New Point(259, 18)
            label4.Width = label4.Width - 143
            pictureBox4.Location = New Point(196, 3)
        End If

        Hide_Menues()
        Text = "MelreTra Point Of Sale 5"
        logged = False
        AuditLog("Logged out")
    End Sub
    Public Sub RestartSettings()
        _settings = New settings
        _settings.SetSettings()
        ' shown in place of the old settings page, as ChangeMenu shows it
        panel1.Controls.Clear()
        panel1.Controls.Add(_settings)
        _settings.Dock = DockStyle.Fill
        _settings.StartPage()
        ' After StartPage, the tab named tabPage9 is selected so the rebuilt page opens on that
        ' tab.
        _settings.dotNetBarTabcontrol1.TabPages("tabPage9").Select()
    End Sub
    ''' <summary>
    ''' True until LoadCache finishes a full run. Later sign-ins skip the licence checks and data
    ''' loading and go straight to Show_Menus. An exception before the flag is cleared leaves it
    ''' True, so the next sign-in tries again.
    ''' </summary>
    Dim _ldx As Boolean = True
    <STAThread()> _
    Private Sub LoadCache()
        Try
            If _ldx Then
                SyncTime()
                ' The licence string in DBSetting(49) is read only when LicenseKey is still empty.
                ' When nothing is stored, a trial starts that ends 31 days after now.
                If LicenseKey = "" Then
                    LicenseKey = DBSetting(49)
                    TrialTime = myTime
                    If LicenseKey = "" Then
                        TrialStart = myTime
                        TrialTime = TrialStart
                        TrialEnd = TrialStart.AddDays(31)
                        ' The stored trial string has four colon-separated fields: start, the last
                        ' time seen, end and "30". The dates are written with ToBinary so
                        ' Date.FromBinary can read them back.
                        Dim strng As String = TrialStart.ToBinary & ":" & TrialTime.ToBinary & ":" & TrialEnd.ToBinary & ":" & "30"
                        DBSetting(49, crypt.Encrypt(strng, "abcdefgh"))
                    Else
                        ' The number of fields picks the case. Fewer than four is a registered
                        ' key, whose first field, once decrypted, must equal the SoundEx of
                        ' DBSetting(1). Four or more is the trial string.
                        Dim arr As String() = LicenseKey.Split(New Char() {":"c})
                        If arr.Length < 4 Then
                            If crypt.Decrypt(arr(0), "abcdefgh") = SoundEx(DBSetting(1)) Then
                                If arr.Length = 3 Then
                                    TrialEnd = Date.FromBinary(arr(2))
                                    ' With an end date 10 days ahead, remdays is 10 and the
                                    ' reminder shows 10 days. At 0 or below the text changes to
                                    ' "expired", and LicExpired is set unless RegisterApp
                                    ' succeeds.
                                    remdays = DateDiff(DateInterval.Day, myTime, TrialEnd)
                                    If remdays < 30 Then
                                        Dim showReminder As Boolean = True
                                        Dim strr As String = "Your License Expires in " & remdays & " days." & vbNewLine & "Please Register to prevent interruption of shop activities."
                                        If remdays < 1 Then
                                            showReminder = False
                                            strr = "Your License has Expired"
                                        End If
                                        Dim cnf As New confirm(strr)
                                        cnf.StartPosition = FormStartPosition.CenterScreen
                                        cnf.button2.Text = "Register"
                                        cnf.ShowDialog(Me)
                                        ' Registration is tried only when the dialog closes
                                        ' without Ok. A successful RegisterApp keeps the app
                                        ' usable by setting showReminder to True.
                                        If Not cnf.Ok Then
                                            If RegisterApp() Then
                                                showReminder = True
                                            End If
                                        End If
                                        cnf.Dispose()

                                        If Not showReminder Then
                                            LicExpired = True
                                        End If
                                    End If

                                Else
                                    'unrecognised license
                                End If
                            Else

                                'invalid license detected
                                Dim cnf As New confirm("Invalid License Detected")

                                cnf.StartPosition = FormStartPosition.CenterScreen
                                cnf.button2.Text = "Register"
                                cnf.ShowDialog(Me)
                                ' reg stays True, meaning a licensing error, unless the user goes
                                ' on to register and RegisterApp returns True.
                                Dim reg As Boolean = True
                                If Not cnf.Ok Then
                                    If RegisterApp() Then
                                        reg = False
                                    End If
                                End If
                                cnf.Dispose()
                                If reg Then
                                    'licensing error
                                    Frmclosing = True
                                    LicExpired = True
                                End If

                            End If
                        Else

                            ' The first three fields are parsed only when there are at least
                            ' three, although the rest of this branch reads arr(3) and so relies
                            ' on four fields being present.
                            If arr.Length > 2 Then
                                TrialStart = Date.FromBinary(arr(0))
                                TrialTime = Date.FromBinary(arr(1))
                                TrialEnd = Date.FromBinary(arr(2))

                            End If
                            ' The last-seen time lying after the current time means the clock has
                            ' moved backwards. The string is saved with "--" as its fourth field,
                            ' and the app is locked unless RegisterApp succeeds.
                            If (DateDiff(DateInterval.Second, TrialTime, myTime)) < 0 Then
                                Dim str1 As String = TrialStart.ToBinary & ":" & TrialTime.ToBinary & ":" & TrialEnd.ToBinary & ":" & "--"
                                DBSetting(49, crypt.Encrypt(str1, "abcdefgh"))
                                Dim cnf2 As New confirm("Server time incorrect or tempered with.")
                                cnf2.StartPosition = FormStartPosition.CenterScreen
                                cnf2.button2.Text = "Register"
                                cnf2.ShowDialog(Me)
                                Dim reg As Boolean = False
                                If Not cnf2.Ok Then
                                    reg = RegisterApp()
                                End If
                                cnf2.Dispose()
                                If Not reg Then
                                    'licensing error
                                    Frmclosing = True
                                    LicExpired = True
                                End If
                            End If

                            ' The current time is stored as the new last-seen value so the next
                            ' start can catch the clock moving backwards.
                            TrialTime = myTime
                            Dim str As String = TrialStart.ToBinary & ":" & TrialTime.ToBinary & ":" & TrialEnd.ToBinary & ":" & arr(3)
                            DBSetting(49, crypt.Encrypt(str, "abcdefgh"))

                            remdays = DateDiff(DateInterval.Day, myTime, TrialEnd)

                            Dim msg As String = ""
                            Dim licexpiry As Boolean = False
                            ' A count above 30 or below 1 is treated as expired. A count of 12
                            ' gives the message "You have 12 days to try POS".
                            If remdays > 30 Or remdays < 1 Then
                                licexpiry = True
                                msg = "Trial Period has Expired. Please Register."
                            Else
                                msg = "You have " & remdays & " days to try POS. Please Register to avoid interrupting shop activities."
                            End If
                            If remdays > 0 And remdays <= 10 Then

                            End If

                            Dim cnf As New confirm(msg)
                            cnf.StartPosition = FormStartPosition.CenterScreen
                            cnf.button2.Text = "Register"
                            cnf.ShowDialog(Me)
                            If Not cnf.Ok Then
                                licexpiry = Not RegisterApp()
                            End If
                            cnf.Dispose()
                            ' A lapsed trial sets both flags. Frmclosing lets the window close
                            ' without the confirmation prompt, and Show_Menus reads LicExpired to
                            ' leave only settings open.
                            If licexpiry Then
                                'licensing error
                                Frmclosing = True
                                LicExpired = True
                            End If
                        End If
                    End If

                End If

                CheckMinPriceColumn()

                CheckLanguageDB()

                ' Units are loaded before LoadUDT. The contacts table is read twice, split by its
                ' customer and supplier flags into the "customers" and "supplier" tables.
                LoadData("units", "", "unit")
                LoadUDT()
                LoadData("categories", "", "category")
                LoadData("contacts", "customers", "customer = true and active = true", "cname", "id, cname")
                LoadData("contacts", "supplier", "supplier = true and active = true", "cname", "id, cname")
                LoadData("items", "", "i_name")
                LoadInfo()
                LoadCurrency()
                LoadBasicSettings()
                ' Location quantities are seeded only in multi-store mode.
                If MultiStore Then checkQOH()

                LoadAccountCodes()
                ' AccDateID comes from the highest openbal id; when there is none it is -1.
                Dim lastDayID As String = DMax("openbal", "id", "").ToString
                If lastDayID = "" Then
                    AccDateID = -1
                Else
                    AccDateID = Val(lastDayID)
                End If

                MultipleMoMoPaymentCheck()
                _settings = New settings()

                _ldx = False

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbNewLine & ex.StackTrace, "Error loading Cache data")
        End Try

        Show_Menus()
    End Sub
    ''' <summary>
    ''' Seeds items_qty from items.qoh, with every item placed at location 1, but only when items
    ''' exist and items_qty is still empty. All the inserts run in one transaction, so a failure
    ''' rolls back every row. With 3 items, 3 rows are inserted.
    ''' </summary>
    Private Sub checkQOH()
        Dim dtx As DataTable = getDatatable("SELECT id, qoh FROM items")
        Dim dtic As DataTable = getDatatable("SELECT COUNT(*) as c FROM items_qty")
        ' And does not short-circuit, so dtic.Rows(0) is read even when there are no items.
        ' COUNT(*) always returns one row, so that read is safe.
        If dtx.Rows.Count > 0 And dtic.Rows(0)(0) = 0 Then
            Using cn As New LNBase
                Try
                    cn.InitializeTransaction()
                    For i As Integer = 0 To dtx.Rows.Count - 1
                        Dim SQL As String = String.Format("INSERT INTO items_qty (locid, itemid,lqoh) VALUES ({0}, {1}, {2})", 1, dtx.Rows(i)(0), dtx.Rows(i)(1))
                        cn.ExecuteTransaction(SQL)
                    Next
                    cn.CommitTransaction()

                Catch ex As Exception
                    cn.RollbackTransaction()
                    MessageBox.Show(ex.Message, "Error Altering location QOH Tables")
                End Try
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds AccountCodes from scratch: the company and profile ids come from settings 23 and 24
    ''' (Val gives 0 for text that is not a number), the current finance year is looked up, and each
    ''' link id is mapped to its account code for that profile.
    ''' </summary>
    Public Sub LoadAccountCodes()
        AccountCodes.Clear()
        AccCompanyID = Val(DBSetting(23))
        AccProfileID = Val(DBSetting(24))

        Dim ys As String = Dlookup("id", "finance_year", "current = True").ToString
        ' AccYearID keeps its earlier value when no finance year is marked current.
        If ys <> "" Then AccYearID = Val(ys)

        Using cn As New LNBase
            Try
                cn.SQL = "Select * from account_link_junction WHERE account_link_profile_id=" & AccProfileID & ";"
                cn.InitializeCommand()
                cn.OpenConnection()

                cn.DataReader = cn.Command.ExecuteReader()
                If cn.DataReader.HasRows Then
                    While cn.DataReader.Read()
                        AccountCodes.Add(cn.DataReader("account_link_id"), cn.DataReader("account_code").ToString)
                    End While
                End If
                cn.DataReader.Close()

                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Accounting Info")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Applies the same title, label and Label11 visibility rules as Show_Menus, for a store name
    ''' supplied by the caller.
    ''' </summary>
    Public Sub SetName(ByVal nm As String)
        Try

            Text = "MelreTra Point Of Sale - " & nm
            label4.Text = nm
            If MultiStore Then
                Label11.Visible = True
            Else
                Label11.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Reads the settings rows with id under 50. Every value except id 8 is decrypted first; id 1
    ''' becomes StoreName and id 8 holds the logo as plain base64 text.
    ''' </summary>
    Sub LoadInfo()
        Using cn As New LNBase
            Try
                cn.SQL = "Select * from settings WHERE id < 50;"
                cn.InitializeCommand()
                cn.OpenConnection()

                cn.DataReader = cn.Command.ExecuteReader()
                If cn.DataReader.HasRows Then
                    While cn.DataReader.Read()
                        Dim val As String = cn.DataReader("val").ToString
                        Dim fld As Integer = CInt(cn.DataReader("id"))

                        If fld <> 8 Then
                            val = crypt.Decrypt(val, "settings")
                        End If

                        Select Case fld
                            Case 1
                                StoreName = val
                            Case 2
                            Case 3
                            Case 4
                            Case 5
                            Case 6
                            Case 7
                            Case 8
                                ' Values of 50 characters or fewer are treated as no logo, which
                                ' clears the picture.
                                If val.Length > 50 Then
                                    pictureBox4.Image = New Bitmap(ReportDesigner5.Module1.Base64ToImage(val))
                                Else
                                    pictureBox4.Image = Nothing
                                End If
                            Case 9

                        End Select
                    End While
                End If
                cn.DataReader.Close()

                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Company Info")
            End Try
        End Using

    End Sub
    ''' <summary>
    ''' Highlights the button that matches the sender and returns the rest to their normal colours
    ''' and icons. The page is reloaded only when the chosen button was not already white, so
    ''' clicking the current page again does nothing; Show_Menus resets button8 to Black for that
    ''' reason.
    ''' </summary>
    Public Sub ChangeMenu(ByVal sender As Object)
        Try


            For Each c As Control In panel3.Controls
                ' A sender that is not a Button changes nothing. An unknown name leaves chosenBtn
                ' as a new button with an empty name, so every button is deselected.
                If sender.GetType Is GetType(Button) And c.GetType Is GetType(Button) Then
                    Dim btn As Button = panel3.Controls(c.Name)
                    Dim chosenBtn As New Button

                    Select Case LCase(sender.name)
                        Case "button9"
                            chosenBtn = button9
                        Case "button8"
                            chosenBtn = button8
                        Case "button7"
                            chosenBtn = button7
                        Case "button6"
                            chosenBtn = button6
                        Case "button5"
                            chosenBtn = button5
                        Case "button4"
                            chosenBtn = button4
                        Case "button3"
                            chosenBtn = button3
                        Case "button2"
                            chosenBtn = button2
                        Case "button1"
                            chosenBtn = button1
                    End Select
                    Dim icons(1) As Image
                    ' The Tag set in MainFormLoad is required. Without it the whole method stops
                    ' part-way, leaving the earlier buttons already updated.
                    If c.Tag Is Nothing Then
                        MessageBox.Show("Error button tag")
                        Exit Sub
                    End If
                    icons = CType(c.Tag, Image())
                    If (c.Name = chosenBtn.Name) Then
                        If c.ForeColor <> Color.White Then
                            c.ForeColor = Color.White
                            c.BackColor = Color.Gray
                            chosenBtn.Image = icons(1)

                            ' Every page control is removed before the chosen one is added, so
                            ' panel1 only ever holds one page.
                            For Each nb As Control In panel1.Controls
                                panel1.Controls.Remove(nb)
                            Next
                            panel1.Controls.Clear()
                            Select Case c.Name
                                Case "button9"
                                    _Expenditure.LoadExpenses()
                                    panel1.Controls.Add(_Expenditure)
                                Case "button8"
                                    If SecurityVal(11) Then
                                        _dashboard.SetSettings()
                                        panel1.Controls.Add(_dashboard)
                                    Else
                                        _dashboardx.SetSettings()
                                        panel1.Controls.Add(_dashboardx)
                                    End If

                                Case "button1"
                                    ' The sales and purchase pages enable their button2 from
                                    ' SecurityVal(15) each time they open, so a permission change
                                    ' takes effect on the next visit.
                                    _sale._sale.button2.Enabled = SecurityVal(15)
                                    _sale._sale.HideCtrl()
                                    _sale.ShowMenu(False)
                                    panel1.Controls.Add(_sale)
                                    _sale._sale.LoadContact()
                                    _sale._sale.textBox1.Focus()
                                Case "button2"
                                    panel1.Controls.Add(_customer)
                                    _customer._customer.LoadCustomers("", -1, 0)
                                Case "button3"
                                    panel1.Controls.Add(_item)
                                    _item.Moveto("item")
                                Case "button4"

                                    _purchase._purchase.button2.Enabled = SecurityVal(15)
                                    _purchase._purchase.HideCtrl()
                                    _purchase.ShowMenu(False)

                                    panel1.Controls.Add(_purchase)
                                    _purchase._purchase.textBox1.Focus()
                                    LoadCmb(_purchase._purchase.comboBox1, "supplier", "cname", "id", -1, True)
                                    _purchase._purchase.LoadContact()
                                Case "button5"
                                    panel1.Controls.Add(_supplier)
                                    _supplier._Supplier.LoadSuppliers("", -1, 0)
                                Case "button6"
                                    panel1.Controls.Add(_report)
                                    _report.LoadOtherReports()
                                    _report.CheckStartDay()
                                ' The settings page is rebuilt on each visit rather than reused.
                                Case "button7"
                                    _settings = New settings
                                    _settings.SetSettings()
                                    panel1.Controls.Add(_settings)
                                    _settings.StartPage()
                            End Select

                            ' Every page added above is docked to fill panel1, whatever its
                            ' earlier Dock value was.
                            For Each mi As Control In panel1.Controls
                                mi.Dock = DockStyle.Fill
                            Next
                        End If
                    Else
                        c.ForeColor = Color.Black
                        c.BackColor = Color.FromArgb(160, 160, 255)
                        btn.Image = icons(0)
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbNewLine & ex.StackTrace, "Error Changing Menus")
        End Try

    End Sub
    Public Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        ChangeMenu(sender)
    End Sub
    ''' <summary>
    ''' One handler serves both button8 and button9, since ChangeMenu tells them apart by the
    ''' sender's name.
    ''' </summary>
    Public Sub Button8Click(ByVal sender As Object, ByVal e As EventArgs) Handles button8.Click, button9.Click
        ChangeMenu(sender)
    End Sub
    Public Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        ChangeMenu(sender)
    End Sub
    Public Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        ChangeMenu(sender)
    End Sub
    Public Sub Button4Click(ByVal sender As Object, ByVal e As EventArgs) Handles button4.Click
        ChangeMenu(sender)
    End Sub
    Public Sub Button5Click(ByVal sender As Object, ByVal e As EventArgs) Handles button5.Click
        ChangeMenu(sender)
    End Sub
    Public Sub Button6Click(ByVal sender As Object, ByVal e As EventArgs) Handles button6.Click
        ChangeMenu(sender)
    End Sub
    Public Sub Button7Click(ByVal sender As Object, ByVal e As EventArgs) Handles button7.Click
        ChangeMenu(sender)
    End Sub
    ''' <summary>
    ''' Sets the shared loading flag and then blocks, because ShowDialog returns only when the
    ''' display closes.
    ''' </summary>
    Public Sub LoadingFormDialog()
        loading = True
        Dim f As New LoadingDisplay
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' The first tick uses the interval set in the designer; after it the clock is resynchronised
    ''' once a minute (60000 ms).
    ''' </summary>
    Public Sub ExecutionTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles executionTimer.Tick
        SyncTime()
        executionTimer.Interval = 60000
    End Sub
    ''' <summary>
    ''' Toggles the sidebar between 193 and 50 pixels, using 60 as the threshold. While collapsed,
    ''' each button's tooltip shows its label. In left-to-right mode the store label gains 143
    ''' pixels on collapse and loses them on expand.
    ''' </summary>
    Public Sub PictureBox2Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBox2.Click
        Me.SuspendLayout()
        If AppLanguage = "ar" Then
            If panel3.Width > 60 Then
                panel3.Width = 50
                panel4.Width = panel3.Width
                label1.Visible = False
                label2.Text = ClientVersion
                toolTip1.SetToolTip(button1, "Save changes")
                For i As Integer = 1 To 9
                    ' The lookup works with "Button" because WinForms matches control names by key
                    ' without regard to case.
                    Dim cbn1 As Button = panel3.Controls("Button" & i)
                    toolTip1.SetToolTip(cbn1, cbn1.Text)
                Next

            Else
                panel3.Width = 193
                panel4.Width = panel3.Width
                label1.Visible = True
                label2.Text = "Version " & ClientVersion
                toolTip1.RemoveAll()
            End If

            ' In Arabic mode the logo and labels are placed again from the new panel4 width, using
            ' the same formula as ChangeLanguage.
            pictureBox4.Location = New Point(panel2.Width - panel4.Width + 3 - pictureBox4.Width - 10, 3)
            pictureBox4.Anchor = AnchorStyles.Top Or AnchorStyles.Right

            label4.Location = New Point(pictureBox4.Left - 6 - label4.Width, label4.Top)
            label4.Anchor = AnchorStyles.Top Or AnchorStyles.Right

            Label11.Location = New Point(pictureBox4.Left - 6 - Label11.Width, Label11.Top)
            Label11.TextAlign = ContentAlignment.MiddleRight
            Label11.Anchor = AnchorStyles.Top Or AnchorStyles.Right


        Else
            If panel3.Width > 60 Then
                panel3.Width = 50
                panel4.Width = panel3.Width
                label1.Visible = False
                label2.Text = ClientVersion
                toolTip1.SetToolTip(button1, "Save changes")
                For i As Integer = 1 To 9
                    Dim cbn1 As Button = panel3.Controls("Button" & i)
                    toolTip1.SetToolTip(cbn1, cbn1.Text)
                Next
                label4.Location = New Point(116, 15)
                Label11.Location = New Point(119, 47)

                label4.Width = label4.Width + 143
                pictureBox4.Location = New Point(53, 3)
            Else
                panel3.Width = 193
                panel4.Width = panel3.Width
                label1.Visible = True
                label2.Text = "Version " & ClientVersion
                toolTip1.RemoveAll()

                label4.Location = New Point(259, 15)
                Label11.Location = New Point(262, 47)
                label4.Width = label4.Width - 143
                pictureBox4.Location = New Point(196, 3)
            End If

        End If
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' With no employee photo, a light green outline is drawn around the empty picture box.
    ''' </summary>
    Public Sub PictureBox1Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictureBox1.Paint
        Try
            If pictureBox1.Image Is Nothing Then
                Dim graph As Graphics = e.Graphics
                Dim c As New Drawing.Rectangle(0, 0, pictureBox1.Width - 1, pictureBox1.Height - 1)
                graph.DrawRectangle(New Pen(Brushes.LightGreen), c)
                graph.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error painting")
        End Try
    End Sub
    Public Sub LinkLabel1LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkLabel1.LinkClicked
        logout()
    End Sub
    ''' <summary>
    ''' Logs the user out only after the password dialog reports a successful change.
    ''' </summary>
    Public Sub LinkLabel2LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkLabel2.LinkClicked
        Dim fm As New ChangePassword
        fm.ShowDialog()
        If fm.OK Then
            logout()
        End If
        fm.Dispose()
    End Sub
    ''' <summary>
    ''' True while a CheckConn thread is running, so CheckOnlineTick never starts a second check on
    ''' top of it. conner holds the last connection error text.
    ''' </summary>
    Dim checkingConn As Boolean = False
    Dim conner As String = ""
    ''' <summary>
    ''' Runs on a background thread. Online is set from whether a connection could be opened, and
    ''' the same result is passed on to OnlineObj.
    ''' </summary>
    Public Sub CheckConn()
        checkingConn = True
        Using cn As New LNBase
            Try
                cn.OpenConnection()
                If cn.Connection.State = ConnectionState.Open Then
                    Online = True
                    conner = ""
                    cn.CloseConnection()
                Else
                    Online = False
                End If
            Catch ex As Exception
                Online = False
                conner = ex.Message
            End Try
        End Using
        If OnlineObj IsNot Nothing Then OnlineObj.MysqlConnected = Online
        checkingConn = False
    End Sub
    ''' <summary>
    ''' Shows the result of the previous background check, so the display lags one tick behind. Once
    ''' online, the remote query server is started if it is not running, a new check begins if none
    ''' is in progress, and the status is copied to the login panel.
    ''' </summary>
    Public Sub CheckOnlineTick(ByVal sender As Object, ByVal e As EventArgs) Handles CheckOnline.Tick
        Try
            If Online Then
                label6.Text = "Online"
                pictureBox3.BackColor = Color.Green

                If RemoteQuery.QueryServer.POS_server_running = False Then
                    RemoteQuery.QueryServer.start(8052)
                End If
            Else
                label6.Text = "Offline"
                pictureBox3.BackColor = Color.Red
            End If

            label7.Text = conner

            If Not checkingConn Then
                Dim th As New Thread(AddressOf CheckConn)
                th.IsBackground = True
                th.Start()
            End If
            _login.label10.Text = label6.Text
            _login.label9.Text = label7.Text
            _login.pictureBox3.BackColor = pictureBox3.BackColor
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each tick adds one second to myTime and SysTime, so the displayed time stays right only
    ''' while the timer fires once per second. Under en-US the display reads like "Mon 3:07:09 PM".
    ''' </summary>
    Public Sub SychoTick(ByVal sender As Object, ByVal e As EventArgs) Handles syncho.Tick
        myTime = myTime.AddSeconds(1)
        SysTime = SysTime.AddSeconds(1)
        label3.Text = Format(myTime, "ddd h:mm:ss tt")
        _login.label11.Text = label3.Text


        ' The cloud indicator appears only when OnlineObj has an online code. Its glyph and
        ' tooltip follow the sync mode while connected and switch to a red "not connected" state
        ' otherwise; the login panel's copy is updated to match.
        If OnlineObj IsNot Nothing AndAlso OnlineObj.OnlineCode.Length > 0 Then
            OnlineLabel.Visible = True
            If OnlineObj.IsConnected Then
                OnlineLabel.BackColor = Color.Green
                Select Case OnlineObj.CurrentMode
                    Case OnlineClass.SyncMode.none
                        OnlineLabel.Text = ChrW(&HF045)
                        toolTip1.SetToolTip(OnlineLabel, "Database Synchronizing")
                        toolTip1.SetToolTip(_login.OnlineLabel, "Database Synchronizing")
                    Case OnlineClass.SyncMode.synched
                        OnlineLabel.Text = ChrW(&HF050)
                        toolTip1.SetToolTip(OnlineLabel, "Database up-to-date")
                        toolTip1.SetToolTip(_login.OnlineLabel, "Database up-to-date")

                    Case OnlineClass.SyncMode.ConfirmDownload, OnlineClass.SyncMode.Downloading
                        OnlineLabel.Text = ChrW(&HF03E)
                        toolTip1.SetToolTip(OnlineLabel, "Database Downloading")
                        toolTip1.SetToolTip(_login.OnlineLabel, "Database Downloading")

                    Case OnlineClass.SyncMode.Uploading, OnlineClass.SyncMode.ConfirmUpload
                        OnlineLabel.Text = ChrW(&HF03D)
                        toolTip1.SetToolTip(OnlineLabel, "Database Uploading")
                        toolTip1.SetToolTip(_login.OnlineLabel, "Database Uploading")
                End Select
            Else
                OnlineLabel.BackColor = Color.Red
                OnlineLabel.Text = ChrW(&HF045)
                toolTip1.SetToolTip(OnlineLabel, "Not connected to cloud")
                toolTip1.SetToolTip(_login.OnlineLabel, "Not connected to cloud")
            End If
        Else
            OnlineLabel.Visible = False
        End If
        _login.OnlineLabel.BackColor = OnlineLabel.BackColor
        _login.OnlineLabel.Text = OnlineLabel.Text

    End Sub
    ''' <summary>
    ''' Before login, Ctrl+Shift+Alt+C and Ctrl+Shift+Alt+R call the login panel's actions.
    ''' keyData.ToString lists the flags as "C, Shift, Control, Alt", and returning True consumes
    ''' the key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F11 Then
        End If
        If Not logged Then
            If keyData.ToString = "C, Shift, Control, Alt" Then
                _login.Button3Click(Nothing, Nothing)
                Return True
            ElseIf keyData.ToString = "R, Shift, Control, Alt" Then
                _login.GetRestore()
                Return True
            End If
        End If
        Return False
    End Function
    Public Sub MainFormSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' This text lasts only until the next CheckOnlineTick writes the connection error into
        ' label7.
        label7.Text = Me.Size.ToString
    End Sub
    ''' <summary>
    ''' Animation state for MenusTimerTick: menind is the next btns index and Meny is the next free
    ''' y position.
    ''' </summary>
    Dim menind As Integer = 0
    Dim Meny As Integer = 1
    ''' <summary>
    ''' Each tick places one button, stacking the visible ones from y = 1 at height 51 with a
    ''' 1-pixel gap: 1, 53, 105 and so on. Hidden buttons do not use up a slot. The first tick shows
    ''' the sidebar and speeds up to 50 ms; after the last, the timer stops and resets for the next
    ''' run.
    ''' </summary>
    Public Sub MenusTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles MenusTimer.Tick
        If menind < btns.Count Then
            If btns(menind).Visible Then
                If menind = 0 Then
                End If
                btns(menind).Location = New Point(0, Meny)
                btns(menind).Height = 51
                Meny += btns(menind).Height + 1
            End If
            If menind = 0 Then
                panel4.Visible = True
                MenusTimer.Interval = 50
            End If
            menind += 1
        Else
            MenusTimer.Enabled = False
            MenusTimer.Interval = 500
            menind = 0
            Meny = 1
        End If

    End Sub
    Private Sub RepositionMenus()
        MenusTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Clicking the name label or label8 opens the user menu just below label5, with its right edge
    ''' lined up with the label's.
    ''' </summary>
    Public Sub Label8Click(ByVal sender As Object, ByVal e As EventArgs) Handles label8.Click, label5.Click
        contextMenuStrip1.Show(label5, New Point(label5.Width - contextMenuStrip1.Width + 15, label5.Height + 2))

    End Sub
    Public Sub LogoutToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles logoutToolStripMenuItem.Click
        logout()
    End Sub
    Public Sub ChangePasswordToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles changePasswordToolStripMenuItem.Click
        LinkLabel2LinkClicked(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The prompt appears only while logged in and not already closing. Application.Exit raises
    ''' FormClosing again, and setting Frmclosing first lets that second pass through without a
    ''' prompt. Closing while logged out skips the prompt and the shutdown steps.
    ''' </summary>
    Public Sub MainFormFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If logged AndAlso Not Frmclosing Then
            Dim ms As New ReportDesigner5.CustMsg
            ms.msg.Text = "Do you want to close and lose any unsaved changes?"
            ms.button1.Text = "No"
            ms.button2.Text = "Yes"
            ms.button3.Visible = False
            ms.ShowDialog()
            Dim doClose As Boolean = True
            ' OK stands for the "Yes" answer; any other answer cancels the close.
            If ms.OK Then
            Else
                doClose = False
                e.Cancel = True

            End If
            ms.Dispose()
            If doClose Then
                OnlineObj.StopSync()
                OnlineObj = Nothing
                RemoteQuery.QueryServer.CloseServer()
                AuditLog("Logged Out")
                Frmclosing = True
                Application.Exit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread and shows the count the background expiry check stored most recently.
    ''' </summary>
    Public Sub ExpiryTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles ExpiryTimer.Tick
        If NumberOfExpiredItems > 0 Then
            ExpiredLabel.Text = NumberOfExpiredItems & " expired item(s)"
            ExpiredLabel.Visible = True
        Else
            ExpiredLabel.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Re-counts expired items at once when the dialog reports OK, rather than waiting up to 30
    ''' minutes for CheckExpiry.
    ''' </summary>
    Public Sub ExpiredItemsToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles expiredItemsToolStripMenuItem.Click
        Dim expitems As New expiredItems
        DB_Module.ShowPlexiglass(expitems, DB_Module.mForm)
        If expitems.OK Then
            GetExpiredItemsNumber()
        End If
        expitems.Dispose()
    End Sub
    Private Sub Label11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label11.Click

    End Sub
    Private Sub label4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles label4.Click

    End Sub
    Public Sub Label5Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the error viewer as a window owned by this form that does not block it.
    ''' </summary>
    Private Sub OnlineLabel_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles OnlineLabel.DoubleClick
        Dim frm As New OnlineErrorViewer
        frm.Show(Me)
    End Sub
End Class
End Namespace
