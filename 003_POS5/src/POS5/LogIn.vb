Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' The login panel that covers MainForm until an employee signs in (panel1), with the connection
''' settings (panel3, Ctrl+Alt+Shift+C → Button3Click) and the database restore / new database
''' panel (panel4, Ctrl+Alt+Shift+R → GetRestore). Captions are MainForm's phrases 9–26.
''' </summary>
Public Class LogIn
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Dim t As Integer = CInt(Val(SaveSettings.GetSetting("timeout")))
        If t > 0 Then ConnTimeout = t
        SetCaptions()
    End Sub

    ''' <summary>The panel's texts in AppLanguage (GetString falls back to English).</summary>
    Public Sub SetCaptions()
        label1.Text = GetString(9)
        label2.Text = GetString(10)
        label3.Text = GetString(11)
        button1.Text = GetString(17)
        label4.Text = GetString(26)
        label5.Text = GetString(12)
        label6.Text = GetString(13)
        label7.Text = GetString(11)
        label8.Text = GetString(14)
        label12.Text = GetString(21)
        button2.Text = GetString(15)
        button3.Text = GetString(16)
        label14.Text = GetString(18)
        radioButton1.Text = GetString(19)
        radioButton2.Text = GetString(20)
        label15.Text = GetString(14)
        label16.Text = GetString(22)
        label17.Text = GetString(23)
        button5.Text = If(radioButton2.Checked, GetString(25), GetString(24))
        button6.Text = GetString(16)
    End Sub

    Private Sub ShowPanel(ByVal p As Panel)
        For Each x As Panel In New Panel() {panel1, panel3, panel4}
            x.Visible = (x Is p)
        Next
        p.Location = New Point(Math.Max(0, (ClientSize.Width - p.Width) \ 2), Math.Max(0, (ClientSize.Height - panel2.Height - p.Height) \ 2))
        p.BringToFront()
    End Sub

    Private Sub LogInVisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            SetCaptions()
            ShowPanel(panel1)
            textBox2.Clear()
            textBox1.Focus()
        End If
    End Sub

#Region "Sign in"
    ''' <summary>
    ''' Checks the user name and password (kept as Encryption.GetMd5Hash gives it) against employee;
    ''' on a match sets EmpID, EmpName, Emprole, EmpPhoto and logged. Empty names or passwords never match.
    ''' </summary>
    Public Function Authenticate(ByVal user As String, ByVal pass As String) As Boolean
        If user Is Nothing OrElse user.Trim = "" OrElse pass Is Nothing OrElse pass = "" Then Return False
        Dim dt As New DataTable
        Using cn As New LNBase
            cn.SQL = "SELECT id, empname, role, photo FROM employee WHERE username = @1 AND password = @2;"
            cn.InitializeCommand()
            cn.AddParameter("@1", MySqlDbType.VarChar, 100, user.Trim)
            cn.AddParameter("@2", MySqlDbType.VarChar, 64, Encryption.GetMd5Hash(pass))
            cn.FillDataTable(dt)
        End Using
        If dt.Rows.Count = 0 Then Return False
        With dt.Rows(0)
            EmpID = CInt(.Item("id"))
            EmpName = .Item("empname").ToString
            Emprole = CInt(Val(.Item("role").ToString))
            ' each sign-in reads its role's permissions afresh (an administrator may have changed them)
            SecurityRole = -1
            EmpPhoto = Nothing
            Dim ph As String = .Item("photo").ToString
            If ph.Length > 50 Then
                Try
                    EmpPhoto = New Bitmap(ReportDesigner5.Module1.Base64ToImage(ph))
                Catch ex As Exception
                End Try
            End If
        End With
        logged = True
        Return True
    End Function

    ''' <summary>The Login button: refuses with a message, or signs the employee in through MainForm.</summary>
    Public Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        Dim ok As Boolean = False
        Try
            ok = Authenticate(textBox1.Text, textBox2.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Logging In")
            Exit Sub
        End Try
        If Not ok Then
            MessageBox.Show("Invalid username or password", "Login", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            textBox2.Clear()
            textBox2.Focus()
            Exit Sub
        End If
        textBox2.Clear()
        mForm.GetLocations()
        mForm.ReadLanguages()
        mForm.Signin()
        ' after Signin, which reads the multistore setting at the first sign-in
        AuditLog("Logged in")
    End Sub

    Private Sub TextBoxKeyDown(sender As Object, e As KeyEventArgs) Handles textBox1.KeyDown, textBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If sender Is textBox1 Then
                textBox2.Focus()
            Else
                Button1Click(sender, e)
            End If
        End If
    End Sub
#End Region

#Region "Connection settings"
    ''' <summary>Ctrl+Alt+Shift+C: the connection settings, filled from the current ones.</summary>
    Public Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs)
        textBox3.Text = server
        textBox4.Text = uid
        textBox5.Text = pwd
        textBox6.Text = db
        numericUpDown1.Value = Math.Max(numericUpDown1.Minimum, Math.Min(numericUpDown1.Maximum, ConnTimeout))
        label13.Text = ""
        ShowPanel(panel3)
        textBox3.Focus()
    End Sub

    ''' <summary>
    ''' Opens a connection with the given values; when it works they become the globals and are saved
    ''' through SaveSettings (pwd through crypt). Returns "" or the connection error.
    ''' </summary>
    Public Function SaveConnection(ByVal srv As String, ByVal user As String, ByVal pass As String, ByVal dbName As String, ByVal timeout As Integer) As String
        Dim csb As New MySqlConnectionStringBuilder()
        csb.Server = srv
        csb.UserID = user
        csb.Password = pass
        csb.Database = dbName
        csb.ConnectionTimeout = CUInt(Math.Max(1, timeout))
        Try
            Using cn As New MySqlConnection(csb.ConnectionString)
                cn.Open()
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
        server = srv
        uid = user
        pwd = pass
        db = dbName
        ConnTimeout = timeout
        SaveSettings.SetSetting("timeout", CStr(timeout))
        SaveSettings.SaveDBParameters()
        Return ""
    End Function

    Private Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Cursor = Cursors.WaitCursor
        label13.Text = SaveConnection(textBox3.Text.Trim, textBox4.Text.Trim, textBox5.Text, textBox6.Text.Trim, CInt(numericUpDown1.Value))
        Cursor = Cursors.Default
        If label13.Text = "" Then ShowPanel(panel1)
    End Sub

    Private Sub CancelClick(sender As Object, e As EventArgs) Handles button3.Click, button6.Click
        ShowPanel(panel1)
    End Sub
#End Region

#Region "Restore and new database"
    ''' <summary>Ctrl+Alt+Shift+R: restore a backup into a database, or create a new one.</summary>
    Public Sub GetRestore()
        textBox7.Text = db
        textBox8.Text = ""
        textBox9.Text = ""
        label18.Text = ""
        ShowPanel(panel4)
    End Sub

    Private Sub RadioButtonCheckedChanged(sender As Object, e As EventArgs) Handles radioButton1.CheckedChanged, radioButton2.CheckedChanged
        textBox8.Enabled = radioButton1.Checked
        button4.Enabled = radioButton1.Checked
        textBox9.Enabled = radioButton1.Checked
        button5.Text = If(radioButton2.Checked, GetString(25), GetString(24))
    End Sub

    Private Sub Button4Click(sender As Object, e As EventArgs) Handles button4.Click
        Using ofd As New OpenFileDialog
            ofd.Filter = "Backup files (*.bkp;*.sql)|*.bkp;*.sql|All files (*.*)|*.*"
            If ofd.ShowDialog() = DialogResult.OK Then textBox8.Text = ofd.FileName
        End Using
    End Sub

    Private Shared Function ValidName(ByVal name As String) As Boolean
        Return name <> "" AndAlso System.Text.RegularExpressions.Regex.IsMatch(name, "^[A-Za-z0-9_]+$")
    End Function

    Private Shared Function DatabaseExists(ByVal name As String) As Boolean
        Dim keep As String = db
        Try
            db = ""
            Using cn As New LNBase
                cn.SQL = "SELECT COUNT(*) FROM information_schema.schemata WHERE schema_name = @1;"
                cn.InitializeCommand()
                cn.AddParameter("@1", MySqlDbType.VarChar, 64, name)
                cn.OpenConnection()
                Return CInt(cn.Command.ExecuteScalar()) > 0
            End Using
        Finally
            db = keep
        End Try
    End Function

    Private Shared Sub RunOnServer(ByVal sqlText As String)
        Dim keep As String = db
        Try
            db = ""
            DBSQL(sqlText)
        Finally
            db = keep
        End Try
    End Sub

    ''' <summary>
    ''' Imports the dump (decrypted with crypt when an encryption key is given) into the database,
    ''' creating it when missing; then it is the database the program uses (saved by the Restore
    ''' button). Returns "" or the error.
    ''' </summary>
    Public Function RestoreDatabase(ByVal dbName As String, ByVal file As String, ByVal key As String) As String
        If Not ValidName(dbName) Then Return "Enter a database name (letters, digits and _ only)."
        If Not IO.File.Exists(file) Then Return "Backup file not found."
        Dim keep As String = db
        Dim tmp As String = ""
        Try
            Dim src As String = file
            If key <> "" Then
                Dim plain As String = crypt.Decrypt(IO.File.ReadAllText(file), key)
                If plain = "" Then Return "The encryption key does not open this backup."
                tmp = IO.Path.GetTempFileName()
                IO.File.WriteAllText(tmp, plain)
                src = tmp
            End If
            RunOnServer("CREATE DATABASE IF NOT EXISTS `" & dbName & "`;")
            db = dbName
            Using cn As New LNBase
                Dim mbk As New MySqlBackup(cn.ConnectionString)
                mbk.Import(src)
            End Using
            Return ""
        Catch ex As Exception
            db = keep
            Return ex.Message
        Finally
            If tmp <> "" Then IO.File.Delete(tmp)
        End Try
    End Function

    ''' <summary>
    ''' Creates a new database from the shipped structure\schema.sql and makes it the one the program
    ''' uses (saved by the Create button once its administrator is named). Returns "" or the error;
    ''' an existing database is never touched.
    ''' </summary>
    Public Function CreateDatabase(ByVal dbName As String) As String
        If Not ValidName(dbName) Then Return "Enter a database name (letters, digits and _ only)."
        Dim schema As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "structure", "schema.sql")
        If Not IO.File.Exists(schema) Then Return "structure\schema.sql is missing."
        Dim keep As String = db
        Try
            If DatabaseExists(dbName) Then Return "Database " & dbName & " already exists."
            RunOnServer("CREATE DATABASE `" & dbName & "`;")
            db = dbName
            Using cn As New LNBase
                Dim mbk As New MySqlBackup(cn.ConnectionString)
                mbk.Import(schema)
            End Using
            Return ""
        Catch ex As Exception
            db = keep
            Return ex.Message
        End Try
    End Function

    Private Sub Button5Click(sender As Object, e As EventArgs) Handles button5.Click
        Dim dbName As String = textBox7.Text.Trim
        Cursor = Cursors.WaitCursor
        Dim keep As String = db
        If radioButton1.Checked Then
            label18.Text = RestoreDatabase(dbName, textBox8.Text, textBox9.Text)
            Cursor = Cursors.Default
            If label18.Text <> "" Then Exit Sub
            SaveSettings.SaveDBParameters()
            MessageBox.Show("Database " & dbName & " restored.", "Database Restore")
        Else
            label18.Text = CreateDatabase(dbName)
            Cursor = Cursors.Default
            If label18.Text <> "" Then Exit Sub
            ' The new database's first employee: its administrator (role 1).
            Dim ins As New install2
            ins.StartPosition = FormStartPosition.CenterScreen
            ins.ShowDialog()
            If Not ins.OK Then
                ins.Dispose()
                Try
                    RunOnServer("DROP DATABASE `" & dbName & "`;")
                Catch ex As Exception
                End Try
                db = keep
                label18.Text = "Cancelled: database " & dbName & " was not created."
                Exit Sub
            End If
            textBox1.Text = ins.AdminName
            ins.Dispose()
            SaveSettings.SaveDBParameters()
        End If
        ShowPanel(panel1)
        textBox2.Focus()
    End Sub
#End Region
End Class
End Namespace
