Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Globalization
Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' The program's globals: connection settings (filled from SaveSettings by MainForm), language,
''' the logged-in session, the cached lookup tables, and the helpers the screens use to read and
''' write the POS database through LNBase.
''' </summary>
Public Module DB_Module
    ' connection
    Public server As String = ""
    Public uid As String = ""
    Public pwd As String = ""
    Public db As String = ""
    ' seconds LNBase waits for the server (LogIn's connection settings, SaveSettings "timeout")
    Public ConnTimeout As Integer = 15
    Public AppLanguage As String = "en"
    Public myPrinter As String = ""

    ' language: English phrases by number, and the translations read by MainForm.ReadLanguages
    Public EngLang As New Dictionary(Of Integer, String)
    Public LangDT As New DataTable

    ' session
    Public mForm As MainForm
    Public OnlineObj As OnlineClass
    Public logged As Boolean = False
    Public loading As Boolean = False
    Public DeveloperMode As Boolean = False
    Public Online As Boolean = False
    Public ClientVersion As String = "5.0"
    Public StoreName As String = ""
    Public EmpID As Integer = 0
    Public EmpName As String = ""
    Public EmpPhoto As Image
    Public Emprole As Integer = 0
    Public Locations As String = "1"
    Public MultiStore As Boolean = False
    Public myTime As Date = Date.Now
    Public SysTime As Date = Date.Now
    Public LicenseKey As String = ""
    Public TrialStart As Date
    Public TrialTime As Date
    Public TrialEnd As Date
    Public remdays As Long = 0
    Public Currency As String = ""

    ' security (itemid -> allowed, for the role in SecurityRole) and accounting
    Public SecurityX As New Dictionary(Of Integer, Boolean)
    Public SecurityRole As Integer = -1
    Public AccountCodes As New Dictionary(Of Integer, String)
    Public AccCompanyID As Integer = 0
    Public AccProfileID As Integer = 0
    Public AccYearID As Integer = 0
    Public AccDateID As Integer = -1

    ' options
    Public AllowInReturn As Boolean = False
    Public AllowOutReturn As Boolean = False
    Public CheckMoveQoH As Boolean = False
    Public CheckQoH As Boolean = False
    Public ExpExtention As Integer = 0
    Public ItemsPerPage As Integer = 20

    ' cached lookups (units, categories, supplier, customers, contacts, items) and units vm/dm
    Public SDS As New DataSet
    Public UDT As New DataTable

    Public Enum btnStyle
        OK
        Cancel
        Other
    End Enum

#Region "Language"
    ''' <summary>Phrase number index in AppLanguage, else its English text.</summary>
    Public Function GetString(ByVal index As Integer) As String
        Try
            If LangDT.Columns.Contains("xid") AndAlso LangDT.Columns.Contains(AppLanguage) Then
                For Each r As DataRow In LangDT.Rows
                    If Val(r("xid").ToString) = index AndAlso r(AppLanguage).ToString <> "" Then
                        Return r(AppLanguage).ToString
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        If EngLang.ContainsKey(index) Then Return EngLang(index)
        Return ""
    End Function

    ''' <summary>Makes the language tables that MainForm.ReadLanguages fills from structure\lang.str.</summary>
    Public Sub CheckLanguageDB()
        Try
            If Not TableExists("app_lang") Then
                DBSQL("CREATE TABLE app_lang (id int(11) NOT NULL, aabr varchar(10) NOT NULL, lang varchar(50) DEFAULT NULL, PRIMARY KEY (id)) ENGINE=InnoDB DEFAULT CHARSET=utf8;")
            End If
            If Not TableExists("app_lang_detail") Then
                DBSQL("CREATE TABLE app_lang_detail (xid int(11) NOT NULL, langid int(11) NOT NULL, det varchar(255) DEFAULT NULL, PRIMARY KEY (xid, langid)) ENGINE=InnoDB DEFAULT CHARSET=utf8;")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Checking Language Tables")
        End Try
    End Sub
#End Region

#Region "Database helpers"
    Private Function SqlWhere(ByVal cond As String) As String
        If cond Is Nothing OrElse cond.Trim = "" Then Return ""
        Return " WHERE " & cond
    End Function

    Private Function SqlOrder(ByVal ord As String) As String
        If ord Is Nothing OrElse ord.Trim = "" Then Return ""
        Return " ORDER BY " & ord
    End Function

    ''' <summary>First value of a query with parameters @0, @1 ... taken from args; Nothing when no row.</summary>
    Private Function Scalar(ByVal sqlText As String, ByVal ParamArray args() As Object) As Object
        Using cn As New LNBase
            cn.SQL = sqlText
            cn.InitializeCommand()
            For i As Integer = 0 To args.Length - 1
                cn.Command.Parameters.AddWithValue("@" & i, args(i))
            Next
            cn.OpenConnection()
            Dim v As Object = cn.Command.ExecuteScalar()
            cn.CloseConnection()
            Return v
        End Using
    End Function

    ''' <summary>True when the table (or, given a column name, that column of it) is in the database.</summary>
    Public Function TableExists(ByVal table As String, Optional ByVal column As String = "") As Boolean
        Try
            If column = "" Then
                Return CInt(Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = DATABASE() AND table_name = @0", table)) > 0
            End If
            Return CInt(Scalar("SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = DATABASE() AND table_name = @0 AND column_name = @1", table, column)) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Dcount(ByVal table As String, Optional ByVal cond As String = "", Optional ByVal field As String = "*", Optional ByVal distinct As Boolean = False) As Integer
        Try
            Return CInt(Scalar("SELECT COUNT(" & If(distinct, "DISTINCT ", "") & field & ") FROM " & table & SqlWhere(cond)))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Counting " & table)
            Return 0
        End Try
    End Function

    ''' <summary>Sum of field over the rows; 0 when none.</summary>
    Public Function DSum(ByVal table As String, ByVal field As String, ByVal cond As String) As Decimal
        Try
            Dim v As Object = Scalar("SELECT SUM(" & field & ") FROM " & table & SqlWhere(cond))
            If v Is Nothing OrElse v Is DBNull.Value Then Return 0
            Return CDec(v)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Summing " & table)
            Return 0
        End Try
    End Function

    ''' <summary>Largest value of field; "" when there is none.</summary>
    Public Function DMax(ByVal table As String, ByVal field As String, ByVal cond As String) As Object
        Try
            Dim v As Object = Scalar("SELECT MAX(" & field & ") FROM " & table & SqlWhere(cond))
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Return v
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Reading " & table)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The field of the first row matching cond; "" when no row. With orderBy the rows are sorted on
    ''' it first, ascending, or descending when Ascending is False (the latest one).
    ''' </summary>
    Public Function Dlookup(ByVal field As String, ByVal table As String, ByVal cond As String, Optional ByVal Ascending As Boolean = True, Optional ByVal orderBy As String = "") As Object
        Try
            Dim ord As String = ""
            If orderBy <> "" Then ord = " ORDER BY " & orderBy & If(Ascending, " ASC", " DESC")
            Dim v As Object = Scalar("SELECT " & field & " FROM " & table & SqlWhere(cond) & ord & " LIMIT 1")
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Return v
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Reading " & table)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Row id of the settings table. Without a value it reads the row ("" when missing); with one it
    ''' writes it. Values are kept encrypted under the "settings" key, as LoadInfo reads them, except
    ''' id 8 (the logo, plain base64). Id 49 (licence or trial) is written by LoadCache and RegisterApp
    ''' already encrypted under the licence key "abcdefgh"; it is read back through that key too, so
    ''' LoadCache gets the "start:time:end:days" or licence text it splits.
    ''' </summary>
    Public Function DBSetting(ByVal id As Integer, Optional ByVal value As String = "") As String
        Try
            If value Is Nothing OrElse value = "" Then
                Dim v As Object = Scalar("SELECT val FROM settings WHERE id = @0", id)
                If v Is Nothing OrElse v Is DBNull.Value Then Return ""
                If id = 8 Then Return v.ToString
                If id = 49 Then Return crypt.Decrypt(crypt.Decrypt(v.ToString, "settings"), "abcdefgh")
                Return crypt.Decrypt(v.ToString, "settings")
            End If
            Dim stored As String = If(id = 8, value, crypt.Encrypt(value, "settings"))
            Scalar("INSERT INTO settings (id, val) VALUES (@0, @1) ON DUPLICATE KEY UPDATE val = @1", id, stored)
            Return value
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>A number for SQL text (invariant, dot decimal); dflt when the value is blank, or 0.</summary>
    Public Function DBVAL(ByVal value As Object, ByVal dflt As Object) As String
        If value Is Nothing OrElse value Is DBNull.Value OrElse value.ToString.Trim = "" Then
            If dflt Is Nothing OrElse dflt.ToString = "" Then Return "0"
            Return xVal(dflt).ToString(CultureInfo.InvariantCulture)
        End If
        Return xVal(value).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Runs the statement; errors go to the caller.</summary>
    Public Sub DBSQL(ByVal sqlText As String)
        Using cn As New LNBase
            cn.SQL = sqlText
            cn.InitializeCommand()
            cn.OpenConnection()
            cn.Command.ExecuteNonQuery()
            cn.CloseConnection()
        End Using
    End Sub

    ''' <summary>Runs the statements in one transaction: all or none.</summary>
    Public Sub DBSQL(ByVal sqls As List(Of String))
        Using cn As New LNBase
            Try
                cn.InitializeTransaction()
                For Each s As String In sqls
                    cn.ExecuteTransaction(s)
                Next
                cn.CommitTransaction()
            Catch ex As Exception
                cn.RollbackTransaction()
                Throw
            End Try
        End Using
    End Sub

    ''' <summary>The rows of the query; an empty table when it fails.</summary>
    Public Function getDatatable(ByVal sqlText As String) As DataTable
        Dim dt As New DataTable
        Using cn As New LNBase
            Try
                cn.SQL = sqlText
                cn.FillDataTable(dt)
            Catch ex As Exception
            End Try
        End Using
        Return dt
    End Function

    ''' <summary>Runs the statement; False when it fails (with a message box if showError).</summary>
    Public Function RunQuery(ByVal sqlText As String, ByVal showError As Boolean) As Boolean
        Try
            DBSQL(sqlText)
            Return True
        Catch ex As Exception
            If showError Then MessageBox.Show(ex.Message, "Error Running Query")
            Return False
        End Try
    End Function

    ''' <summary>Fills dt (rows cleared first) with fields of table.</summary>
    Public Sub LoadDatatable(ByVal dt As DataTable, ByVal table As String, ByVal cond As String, ByVal ord As String, ByVal fields As String)
        Using cn As New LNBase
            Try
                dt.Rows.Clear()
                cn.SQL = "SELECT " & If(fields = "", "*", fields) & " FROM " & table & SqlWhere(cond) & SqlOrder(ord) & ";"
                cn.FillDataTable(dt)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading " & table)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Binds the combo to valueField/displayField of table. firstItem (e.g. "&lt;All&gt;") is put on
    ''' top with the value -1; selected (not -1) is selected; extra names more fields to read.
    ''' </summary>
    Public Sub LoadCombo(ByVal cmb As ComboBox, ByVal table As String, ByVal displayField As String, ByVal valueField As String, ByVal selected As Integer, ByVal cond As String, ByVal ord As String, ByVal firstItem As String, ByVal extra As String)
        Dim dt As New DataTable
        Dim fields As String = valueField & ", " & displayField & If(extra <> "", ", " & extra, "")
        LoadDatatable(dt, table, cond, If(ord = "", displayField, ord), fields)
        If firstItem <> "" AndAlso dt.Columns.Count > 1 Then
            Dim r As DataRow = dt.NewRow()
            r(0) = -1
            r(1) = firstItem
            dt.Rows.InsertAt(r, 0)
        End If
        BindCombo(cmb, dt, displayField, valueField, selected)
    End Sub

    ''' <summary>Like LoadCombo, from the cached SDS table; addBlank puts an empty item (value -1) on top.</summary>
    Public Sub LoadCmb(ByVal cmb As ComboBox, ByVal dsTable As String, ByVal displayField As String, ByVal valueField As String, ByVal selected As Integer, ByVal addBlank As Boolean)
        Try
            Dim dt As DataTable = SDS.Tables(dsTable).Copy()
            If addBlank Then
                Dim r As DataRow = dt.NewRow()
                r(valueField) = -1
                r(displayField) = ""
                dt.Rows.InsertAt(r, 0)
            End If
            BindCombo(cmb, dt, displayField, valueField, selected)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Loading " & dsTable)
        End Try
    End Sub

    Private Sub BindCombo(ByVal cmb As ComboBox, ByVal dt As DataTable, ByVal displayField As String, ByVal valueField As String, ByVal selected As Integer)
        cmb.DataSource = Nothing
        cmb.DisplayMember = displayField
        cmb.ValueMember = valueField
        cmb.DataSource = dt
        If selected <> -1 Then
            cmb.SelectedValue = selected
        ElseIf dt.Rows.Count = 0 Then
            cmb.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>Reloads the cache SDS.Tables(table) from the table of that name.</summary>
    Public Sub LoadData(ByVal table As String, ByVal cond As String, ByVal ord As String)
        LoadData(table, table, cond, ord, "*")
    End Sub

    ''' <summary>Reloads the cache SDS.Tables(dsTable) with fields of table.</summary>
    Public Sub LoadData(ByVal table As String, ByVal dsTable As String, ByVal cond As String, ByVal ord As String, ByVal fields As String)
        If Not SDS.Tables.Contains(dsTable) Then SDS.Tables.Add(dsTable)
        Dim dt As DataTable = SDS.Tables(dsTable)
        dt.Clear()
        dt.Columns.Clear()
        LoadDatatable(dt, table, cond, ord, fields)
    End Sub

    ''' <summary>UDT = the cached units as vm (id) / dm (name).</summary>
    Public Sub LoadUDT()
        If UDT.Columns.Count = 0 Then
            UDT.Columns.Add("vm")
            UDT.Columns.Add("dm")
        End If
        UDT.Rows.Clear()
        If Not SDS.Tables.Contains("units") Then Return
        For Each r As DataRow In SDS.Tables("units").Rows
            UDT.Rows.Add(r("id"), r("unit"))
        Next
    End Sub

    ''' <summary>Blank, null and DBNull give 0; spaces are dropped and commas read as decimal points.</summary>
    Public Function xVal(ByVal xvalue As Object) As Decimal
        Dim v As String = "0"
        If xvalue IsNot Nothing AndAlso xvalue IsNot DBNull.Value AndAlso xvalue.ToString <> "" Then
            v = xvalue.ToString.Replace(" ", "").Replace(",", ".")
        End If
        Dim retVal As Decimal = 0
        If Decimal.TryParse(v, NumberStyles.Number, CultureInfo.InvariantCulture, retVal) Then Return retVal
        Return 0
    End Function

    ''' <summary>An amount as text that xVal reads back: two decimals, or up to two when fixedDecimals is False.</summary>
    Public Function Money(ByVal value As Object, Optional ByVal fixedDecimals As Boolean = True) As String
        Return xVal(value).ToString(If(fixedDecimals, "0.00", "0.##"), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Server clock into myTime (machine clock into SysTime).</summary>
    Public Sub SyncTime()
        SysTime = Date.Now
        Try
            Dim v As Object = Scalar("SELECT NOW()")
            If v IsNot Nothing AndAlso v IsNot DBNull.Value Then myTime = CDate(v)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The signed-in store: the first of the employee's locations (a new audit, expense or openbal row goes there).</summary>
    Public Function StoreID() As Integer
        Return CInt(Val(Locations.Split(","c)(0)))
    End Function

    ''' <summary>Writes what the logged-in employee did to the audit table, in multistore with the signed-in store.</summary>
    Public Sub AuditLog(ByVal activity As String)
        Try
            Scalar("INSERT INTO audit (`date`, empid, activity" & If(MultiStore, ", locid", "") & ") VALUES (NOW(), @0, @1" & If(MultiStore, ", @2", "") & ")", EmpID, activity, StoreID())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Accounting entries for a posted sale (1) or purchase (2). Only a store with an accounting
    ''' link profile has account codes to post to; this database has no journal tables, so nothing
    ''' is posted.
    ''' </summary>
    Public Function PostSales(ByVal transType As Integer, ByVal recID As Integer, ByVal given As String, ByVal tax As String, ByVal total As String) As List(Of String)
        Return New List(Of String)
    End Function
#End Region

#Region "Start-up checks"
    Private Sub AddColumnIfMissing(ByVal table As String, ByVal column As String, ByVal definition As String)
        If TableExists(table) AndAlso Not TableExists(table, column) Then
            DBSQL("ALTER TABLE `" & table & "` ADD `" & column & "` " & definition & ";")
        End If
    End Sub

    ''' <summary>Contacts hold customers and suppliers together, flagged by these columns.</summary>
    Public Sub MigrateContacts()
        Try
            AddColumnIfMissing("contacts", "customer", "tinyint(1) NOT NULL DEFAULT 0")
            AddColumnIfMissing("contacts", "supplier", "tinyint(1) NOT NULL DEFAULT 0")
            AddColumnIfMissing("contacts", "active", "tinyint(1) NOT NULL DEFAULT 1")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub CheckMinPriceColumn()
        Try
            For Each t As String In New String() {"prices", "profile_basic", "profile_prices", "product_variant"}
                AddColumnIfMissing(t, "min_price", "decimal(15,2) NOT NULL DEFAULT 0.00")
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Adding Minimum Price")
        End Try
    End Sub

    Public Sub MultipleMoMoPaymentCheck()
        Try
            AddColumnIfMissing("sales_orders", "momo", "decimal(15,2) NOT NULL DEFAULT 0.00")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Checking MoMo Payments")
        End Try
    End Sub

    ''' <summary>The currency symbol of this machine's region.</summary>
    Public Sub LoadCurrency()
        Try
            Currency = RegionInfo.CurrentRegion.CurrencySymbol
        Catch ex As Exception
            Currency = ""
        End Try
        ' the symbol set on settings' Preferences tab (setting 9) comes first
        Dim cs As String = DBSetting(9)
        If cs <> "" Then Currency = cs
    End Sub

    ''' <summary>
    ''' Multi-store is on when settings 55 holds CInt(True) (see Activate_Multistore). The options of
    ''' settings' Preferences and Stock tabs: 12 items per page, 25/26 check quantity on hand, 30/31 returns.
    ''' </summary>
    Public Sub LoadBasicSettings()
        MultiStore = Val(DBSetting(55)) <> 0
        Dim perPage As Double = Val(DBSetting(12))
        If perPage > 0 Then ItemsPerPage = CInt(perPage)
        CheckQoH = Val(DBSetting(25)) = 1
        CheckMoveQoH = Val(DBSetting(26)) = 1
        AllowInReturn = Val(DBSetting(30)) = 1
        AllowOutReturn = Val(DBSetting(31)) = 1
    End Sub
#End Region

#Region "Security and licence"
    ''' <summary>Whether the logged-in role may use item index; role 1 may use everything.</summary>
    Public Function SecurityVal(ByVal index As Integer) As Boolean
        If Emprole = 1 Then Return True
        If SecurityRole <> Emprole Then
            SecurityX.Clear()
            Dim dt As DataTable = getDatatable("SELECT itemid, itemval FROM security_template WHERE roleid = " & CInt(Emprole))
            For Each r As DataRow In dt.Rows
                SecurityX(CInt(r(0))) = CBool(r(1))
            Next
            SecurityRole = Emprole
        End If
        Return SecurityX.ContainsKey(index) AndAlso SecurityX(index)
    End Function

    ''' <summary>Transactions are refused while the licence is expired.</summary>
    Public Function ValidCode() As Boolean
        Return Not (mForm IsNot Nothing AndAlso mForm.LicExpired)
    End Function

    ''' <summary>American Soundex code (letter and three digits) of the first word-letters of s.</summary>
    Public Function SoundEx(ByVal s As String) As String
        Dim letters As String = ""
        For Each ch As Char In If(s, "").ToUpperInvariant()
            If ch >= "A"c AndAlso ch <= "Z"c Then letters &= ch
        Next
        If letters = "" Then Return ""
        Const codes As String = "01230120022455012623010202"
        Dim result As String = letters(0)
        Dim last As Char = codes(AscW(letters(0)) - 65)
        For i As Integer = 1 To letters.Length - 1
            Dim c As Char = letters(i)
            Dim code As Char = codes(AscW(c) - 65)
            If code <> "0"c AndAlso code <> last Then result &= code
            If c <> "H"c AndAlso c <> "W"c Then last = code
            If result.Length = 4 Then Exit For
        Next
        Return result.PadRight(4, "0"c)
    End Function

    ''' <summary>RFC 4648 base32 of data; omitPadding leaves out the trailing "=".</summary>
    Public Function ToBase32String(ByVal data As Byte(), ByVal omitPadding As Boolean) As String
        Const alphabet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ234567"
        Dim sb As New System.Text.StringBuilder
        Dim buffer As Integer = 0, bits As Integer = 0
        For Each b As Byte In data
            buffer = (buffer << 8) Or b
            bits += 8
            While bits >= 5
                sb.Append(alphabet((buffer >> (bits - 5)) And 31))
                bits -= 5
            End While
        Next
        If bits > 0 Then sb.Append(alphabet((buffer << (5 - bits)) And 31))
        If Not omitPadding Then
            While sb.Length Mod 8 <> 0
                sb.Append("="c)
            End While
        End If
        Return sb.ToString
    End Function

    ''' <summary>An id of this machine (processor and machine name), as 16 hex digits.</summary>
    Public Function cpuID() As String
        Dim src As String = Environment.GetEnvironmentVariable("PROCESSOR_IDENTIFIER") & "|" & Environment.ProcessorCount & "|" & Environment.MachineName
        Return Encryption.GetMd5Hash(src).Substring(0, 16).ToUpperInvariant()
    End Function
#End Region

#Region "UI helpers"
    ''' <summary>Shows the dialog modally over its owner, dimming the owner when it is the main window.</summary>
    Public Sub ShowPlexiglass(ByVal dialog As Form, ByVal owner As Form)
        Dim mf As MainForm = TryCast(owner, MainForm)
        If mf IsNot Nothing Then mf.DarknessX = True
        Try
            dialog.StartPosition = FormStartPosition.CenterParent
            dialog.ShowDialog(owner)
        Finally
            If mf IsNot Nothing Then mf.DarknessX = False
        End Try
    End Sub

    ''' <summary>
    ''' Mono's grid opens only its own menu, never a row's: there a right click on a row lends the row's
    ''' menu to the grid until the button is released, so the grid opens it. Windows opens it itself.
    ''' </summary>
    Public Sub RowMenus(ByVal dg As DataGridView)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim own As ContextMenuStrip = Nothing, lent As ContextMenuStrip = Nothing
        AddHandler dg.CellMouseDown, Sub(s, e)
                                         If e.Button <> MouseButtons.Right OrElse e.RowIndex < 0 OrElse dg.Rows(e.RowIndex).ContextMenuStrip Is Nothing Then Exit Sub
                                         own = dg.ContextMenuStrip
                                         lent = dg.Rows(e.RowIndex).ContextMenuStrip
                                         dg.ContextMenuStrip = lent
                                     End Sub
        AddHandler dg.MouseUp, Sub(s, e)
                                   If lent IsNot Nothing AndAlso dg.ContextMenuStrip Is lent Then dg.ContextMenuStrip = own
                                   lent = Nothing
                               End Sub
    End Sub

    ''' <summary>Message box; style 1 information, 2 warning, 3 error.</summary>
    Public Sub XMessagebox(ByVal message As String, ByVal style As Integer)
        Dim icon As MessageBoxIcon = MessageBoxIcon.None
        Select Case style
            Case 1
                icon = MessageBoxIcon.Information
            Case 2
                icon = MessageBoxIcon.Warning
            Case 3
                icon = MessageBoxIcon.Error
        End Select
        MessageBox.Show(message, "MelreTra POS", MessageBoxButtons.OK, icon)
    End Sub

    Public Sub FlatBtn(ByVal b As Button, ByVal style As btnStyle)
        b.FlatStyle = FlatStyle.Flat
        b.FlatAppearance.BorderSize = 0
        b.ForeColor = Color.White
        Select Case style
            Case btnStyle.OK
                b.BackColor = Color.FromArgb(46, 139, 87)
            Case btnStyle.Cancel
                b.BackColor = Color.FromArgb(178, 34, 34)
            Case Else
                b.BackColor = Color.FromArgb(70, 100, 180)
        End Select
    End Sub

    Public Function GetRoundedPath(ByVal rect As Rectangle, ByVal radius As Integer) As GraphicsPath
        Dim gp As New GraphicsPath
        Dim d As Integer = Math.Max(1, Math.Min(radius * 2, Math.Min(rect.Width, rect.Height)))
        gp.AddArc(rect.X, rect.Y, d, d, 180, 90)
        gp.AddArc(rect.Right - d, rect.Y, d, d, 270, 90)
        gp.AddArc(rect.Right - d, rect.Bottom - d, d, d, 0, 90)
        gp.AddArc(rect.X, rect.Bottom - d, d, d, 90, 90)
        gp.CloseFigure()
        Return gp
    End Function

    ''' <summary>A copy of img with its colours inverted (alpha kept): dark clip art turns light.</summary>
    Public Function InvertClipArt(ByVal img As Image) As Image
        Dim bmp As New Bitmap(img.Width, img.Height)
        Dim cm As New ColorMatrix(New Single()() {
            New Single() {-1, 0, 0, 0, 0},
            New Single() {0, -1, 0, 0, 0},
            New Single() {0, 0, -1, 0, 0},
            New Single() {0, 0, 0, 1, 0},
            New Single() {1, 1, 1, 0, 1}})
        Using ia As New ImageAttributes, g As Graphics = Graphics.FromImage(bmp)
            ia.SetColorMatrix(cm)
            g.DrawImage(img, New Rectangle(0, 0, img.Width, img.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
        End Using
        Return bmp
    End Function

    ''' <summary>KeyPress filter: digits and one decimal point.</summary>
    Public Sub DecimalKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
        If e.KeyChar = "."c AndAlso Not CStr(sender.Text).Contains(".") Then Return
        e.Handled = True
    End Sub

    ''' <summary>KeyPress filter: digits only.</summary>
    Public Sub DigitKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar)) Then e.Handled = True
    End Sub
#End Region
End Module
End Namespace
