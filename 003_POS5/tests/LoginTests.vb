Imports System.IO
Imports System.Windows.Forms
Imports POS5

''' <summary>
''' Answers the dialogs the program opens while a test drives it: every tick it hands each open
''' form other than MainForm to the answer function and records the texts it showed.
''' </summary>
Public Class DialogAnswerer
    Implements IDisposable
    ''' <summary>
    ''' One entry is added per form per tick, so a form that stays open for several ticks is
    ''' recorded several times.
    ''' </summary>
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answer As Action(Of Form)
    Private WithEvents tm As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal answer As Action(Of Form) = Nothing)
        ' Without an answer, Dismiss is used.
        Me.answer = If(answer, AddressOf Dismiss)
        tm.Start()
    End Sub

    ''' <summary>confirm: its button1 (OK/Yes); anything else is closed.</summary>
    Public Shared Sub Dismiss(ByVal f As Form)
        Dim c As confirm = TryCast(f, confirm)
        If c IsNot Nothing Then
            c.button1.PerformClick()
        Else
            f.Close()
        End If
    End Sub

    ''' <summary>
    ''' The text is collected depth-first: the control's own text, then each child's in collection
    ''' order, each after a "|". A form "Login" holding a label "Bad" and a button "OK" gives
    ''' "Login|Bad|OK".
    ''' </summary>
    Public Shared Function Texts(ByVal c As Control) As String
        Dim s As String = c.Text
        For Each x As Control In c.Controls
            s &= "|" & Texts(x)
        Next
        Return s
    End Function

    ''' <summary>
    ''' Unlike DialogAnswer, this never stops. It offers every visible form except MainForm on every
    ''' 50 ms tick, modal or not, until it is disposed.
    ''' </summary>
    Private Sub Tick(sender As Object, e As EventArgs) Handles tm.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is MainForm OrElse Not f.Visible Then Continue For
            Seen.Add(Texts(f))
            answer(f)
        Next
    End Sub

    Public Function SeenText() As String
        Return String.Join(vbLf, Seen)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tm.Stop()
        tm.Dispose()
    End Sub
End Class

<Collection("db")>
Public Class LoginTests
    Private ReadOnly fx As PosDb

    ''' <summary>
    ''' Runs before every test. It seeds an administrator (role 1) and a cashier (role 2) with
    ''' MD5-hashed passwords, clears settings 1 and 49 used by the licence tests, and signs everyone
    ''' out.
    ''' </summary>
    Public Sub New(ByVal fx As PosDb)
        Me.fx = fx
        fx.Use()
        PosDb.Run("DELETE FROM employee; DELETE FROM employee_locations; DELETE FROM security_template; DELETE FROM audit; DELETE FROM settings WHERE id IN (1, 49);" &
                  "INSERT INTO employee (id, empname, username, password, role) VALUES " &
                  "(1, 'Ann Admin', 'admin', '" & Encryption.GetMd5Hash("secret") & "', 1)," &
                  "(2, 'Carl Cashier', 'carl', '" & Encryption.GetMd5Hash("till") & "', 2);")
        logged = False
        EmpID = 0
        Emprole = 0
    End Sub

    ''' <summary>A MainForm shown as the program shows it (its Load starts the sync object's loop), run by test.</summary>
    Private Sub WithShownMainForm(ByVal test As Action(Of MainForm))
        ' The global OnlineObj is swapped for a fresh one and restored in Finally, so one test's
        ' sync loop does not leak into another. The answerer only covers Show, closing the dialogs
        ' that startup opens.
        Dim mf = fx.NewMainForm()
        Dim was = OnlineObj
        OnlineObj = New OnlineClass()
        Try
            Using ans As New DialogAnswerer()
                mf.Show()
            End Using
            test(mf)
        Finally
            If OnlineObj IsNot Nothing Then OnlineObj.StopSync()
            OnlineObj = was
            ' Signed in, MainForm asks a question on closing, as the next test shows, so the
            ' session is cleared before the final Close.
            logged = False
            mf.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NoAtTheClosingQuestionKeepsTheWindowAndItsSession()
        WithShownMainForm(
            Sub(mf)
                logged = True
                Dim asked As Integer = 0
                ' Only the closing question is counted and answered with button1. Every other form
                ' is closed.
                Using ans As New DialogAnswerer(Sub(f)
                                                    Dim ms = TryCast(f, ReportDesigner5.CustMsg)
                                                    If ms Is Nothing Then f.Close() : Return
                                                    asked += 1
                                                    ' asked again: end the session, so the test ends
                                                    If asked > 1 Then logged = False
                                                    ms.button1.PerformClick()
                                                End Sub)
                    mf.Close()
                End Using
                ' Exactly one question was asked, and the window and the session both survived it.
                Assert.Equal(1, asked)
                Assert.True(mf.Visible)
                Assert.True(logged)
                ' what Yes leaves: no sync object, while the 5 s connection check runs on
                OnlineObj = Nothing
                mf.CheckConn()
            End Sub)
    End Sub

    <Fact>
    Public Sub TheNextSignInAfterALogOutShowsThatEmployeesOwnPage()
        WithShownMainForm(
            Sub(mf)
                Dim lg As LogIn = mf.Controls.OfType(Of LogIn)().First()
                Dim panel1 As Panel = SettingsTests.Ctl(mf, "panel1")
                ' permission 11 (the dashboard) the administrator has, Carl's role has not
                For Each who In {({"admin", "secret", "Ann Admin"}), ({"carl", "till", "Carl Cashier"}), ({"admin", "secret", "Ann Admin"})}
                    lg.textBox1.Text = who(0)
                    lg.textBox2.Text = who(1)
                    Using ans As New DialogAnswerer()
                        lg.Button1Click(Nothing, Nothing)
                    End Using
                    Dim shown As Control = panel1.Controls(0)
                    ' The administrator gets dashboard and the cashier gets DashboardX.
                    ' Assert.IsType fails on any other page type.
                    Dim welcome As Label = If(who(0) = "admin", Assert.IsType(Of dashboard)(shown).label3, Assert.IsType(Of DashboardX)(shown).label3)
                    Assert.Equal("Welcome, " & who(2), welcome.Text)
                    mf.logout()
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub LoginAcceptsOnlyTheRightPasswordAndRefusesWithAMessage()
        Dim lg As New LogIn()
        ' A wrong password, and an empty user name, are refused with a message and nothing else.
        For Each attempt In {({"admin", "wrong"}), ({"", "secret"}), ({"admin", ""})}
            lg.textBox1.Text = attempt(0)
            lg.textBox2.Text = attempt(1)
            Using ans As New DialogAnswerer()
                lg.Button1Click(Nothing, Nothing)
                ' the refusal's message box (caption "Login")
                Assert.StartsWith("Login|", ans.SeenText())
            End Using
            Assert.False(logged)
            Assert.Equal(0, EmpID)
        Next
        ' No refused attempt writes a "Logged in" audit row.
        Assert.Equal(0, Dcount("audit", "activity = 'Logged in'"))

        ' Authenticate fills the session globals from the employee row.
        Assert.True(lg.Authenticate("carl", "till"))
        Assert.True(logged)
        Assert.Equal(2, EmpID)
        Assert.Equal("Carl Cashier", EmpName)
        Assert.Equal(2, Emprole)
    End Sub

    <Fact>
    Public Sub LocationsAreAllForTheAdministratorAndTheOwnForOthers()
        PosDb.Run("DELETE FROM locations WHERE id > 1; INSERT INTO locations (id, storename) VALUES (2, 'North'), (3, 'South');" &
                  "INSERT INTO employee_locations (empid, locid) VALUES (2, 3);")
        Dim mf = fx.NewMainForm()
        ' Role 1 gets every location.
        Emprole = 1 : EmpID = 1
        mf.GetLocations()
        Assert.Equal("1,2,3", Locations)
        ' Other roles get only the rows in employee_locations.
        Emprole = 2 : EmpID = 2
        mf.GetLocations()
        Assert.Equal("3", Locations)
        ' no row of their own: the main store
        EmpID = 7
        mf.GetLocations()
        Assert.Equal("1", Locations)
    End Sub

    <Fact>
    Public Sub PermissionsComeFromTheRoleTemplateAndRoleOneHasAll()
        Dim items As New SecurityItemList()
        ' It runs twice to show that a second run adds no duplicate rows.
        items.CheckSecurityVals()
        items.CheckSecurityVals()
        ' every item the program asks SecurityVal about, once
        Assert.Equal(items.items.Count, Dcount("security_items"))
        Assert.Equal(1, Dcount("security_items", "itemid = 30 AND parent = 0"))

        ' Role 2 allows item 1 and denies item 2. Item 10 has no row and is refused.
        PosDb.Run("INSERT INTO security_template (roleid, itemid, itemval) VALUES (2, 1, 1), (2, 2, 0);")
        Dim lg As New LogIn()
        Assert.True(lg.Authenticate("carl", "till"))
        Assert.True(SecurityVal(1))
        Assert.False(SecurityVal(2))
        Assert.False(SecurityVal(10))
        ' allowed by the administrator: the role's next sign-in has it
        PosDb.Run("UPDATE security_template SET itemval = 1 WHERE roleid = 2 AND itemid = 2;")
        Assert.True(lg.Authenticate("carl", "till"))
        Assert.True(SecurityVal(2))
        ' With role 1, every item is allowed without a template row.
        Emprole = 1
        Assert.True(SecurityVal(2))
        Assert.True(SecurityVal(10))
    End Sub

    <Fact>
    Public Sub TheTrialStartedAtTheFirstSignInIsReadBackAsTheTrialAtTheNext()
        ' The licence key is cleared for each start and restored in Finally.
        Dim lic = LicenseKey
        Try
            ' The first start creates the trial. The second must read it back, with the 30-day
            ' message and no expiry.
            For Each start In {1, 2}
                LicenseKey = ""
                Dim mf = fx.NewMainForm()
                EmpID = 1 : Emprole = 1 : logged = True
                Using ans As New DialogAnswerer()
                    mf.Signin()
                    Dim seen = ans.SeenText()
                    Assert.DoesNotContain("Invalid License", seen)
                    Assert.DoesNotContain("Expired", seen)
                    If start = 2 Then Assert.Contains("You have 30 days to try POS", seen)
                End Using
                Assert.False(mf.LicExpired)
                ' Setting 49 must hold four ":"-separated fields. The last is "30", and the first
                ' and third, read as Date.FromBinary values, lie 31 days apart.
                Dim parts = DBSetting(49).Split(":"c)
                Assert.Equal(4, parts.Length)
                Assert.Equal("30", parts(3))
                Assert.Equal(31, CInt((Date.FromBinary(CLng(parts(2))) - Date.FromBinary(CLng(parts(0)))).TotalDays))
                logged = False
                ' the next start is a later second on the server clock
                Threading.Thread.Sleep(1100)
            Next
        Finally
            LicenseKey = lic
            logged = False
        End Try
    End Sub

    <Fact>
    Public Sub RegisterAppRefusesAKeyThatFailsTheLicenceTest()
        DBSetting(1, "Corner Shop")
        Dim trial = crypt.Encrypt("1:2:3:30", "abcdefgh")
        DBSetting(49, trial)
        Dim tries As Integer = 0
        ' Only the first form, if it is a GetInput, receives the key and submits it. Every later
        ' form is closed, so no retry loops forever.
        Using ans As New DialogAnswerer(Sub(f)
                                            Dim gi = TryCast(f, GetInput)
                                            tries += 1
                                            If gi IsNot Nothing AndAlso tries = 1 Then
                                                gi.textBox1.Text = "ABCDE-12345-FGHIJ"
                                                gi.Button2Click(Nothing, Nothing)
                                            Else
                                                f.Close()
                                            End If
                                        End Sub)
            Assert.False(RegisterApp())
            Assert.Contains("Invalid Code Try again", ans.Seen.Last())
        End Using
        ' An empty value, a plain value and the encrypted shop name are each refused, and setting
        ' 49 must stay as stored.
        Assert.False(SaveLicense(""))
        Assert.False(SaveLicense("1:2:3:30"))
        Assert.False(SaveLicense(crypt.Encrypt("Corner Shop", "abcdefgh")))
        Assert.Equal("1:2:3:30", DBSetting(49))
    End Sub

    <Fact>
    Public Sub PhrasesComeInTheChosenLanguageElseInEnglishAndArabicIsRightToLeft()
        Dim lang = AppLanguage
        Try
            PosDb.Run("DELETE FROM app_lang_detail; DELETE FROM app_lang;")
            Dim mf = fx.NewMainForm()
            AppLanguage = "en"
            mf.ReadLanguages()
            Assert.Equal("Login Panel", GetString(9))
            Assert.Equal("Connection Settings", GetString(26))

            PosDb.Run("INSERT INTO app_lang (id, aabr, lang) VALUES (3, 'ar', 'Arabic');" &
                      "INSERT INTO app_lang_detail (xid, langid, det) VALUES (9, 3, 'لوحة الدخول');")
            AppLanguage = "ar"
            mf.ReadLanguages()
            Assert.Equal("لوحة الدخول", GetString(9))
            Assert.Equal("Username", GetString(10))
            mf.ChangeLanguage()
            Assert.Equal(RightToLeft.Yes, mf.RightToLeft)
            Assert.Equal(DockStyle.Right, mf.Controls.Find("button8", True)(0).Parent.Dock)
        Finally
            AppLanguage = lang
        End Try
    End Sub

    <Fact>
    Public Sub ANewDatabaseGetsItsAdministratorAndABackupRestoresIntoAnother()
        Dim lg As New LogIn()
        Dim made = fx.Name & "_new", restored = fx.Name & "_rst"
        Dim dump = Path.GetTempFileName(), sealedDump = Path.GetTempFileName()
        Try
            ' a database that exists is never touched
            Assert.Contains("already exists", lg.CreateDatabase(fx.Name))
            Assert.Equal("", lg.CreateDatabase(made))
            Assert.Equal(made, db)
            ' The first Button2Click takes the name and the second the password, after which the
            ' administrator can sign in.
            Dim ins As New install2()
            ins.TextBox1.Text = "Boss"
            ins.Button2Click(Nothing, Nothing)
            ins.TextBox1.Text = "pa55"
            ins.Button2Click(Nothing, Nothing)
            Assert.True(ins.OK)
            Assert.True(lg.Authenticate("Boss", "pa55"))
            Assert.Equal(1, Emprole)

            ' The new database is exported with MySqlBackup and its text is encrypted with crypt
            ' under "k3y".
            Dim mbk As New MySqlBackup(New LNBase().ConnectionString)
            mbk.Export(dump)
            File.WriteAllText(sealedDump, crypt.Encrypt(File.ReadAllText(dump), "k3y"))
            ' Switching back to the fixture database first lets the failed restore be checked as
            ' leaving db unchanged.
            fx.Use()
            Assert.Contains("encryption key", lg.RestoreDatabase(restored, sealedDump, "wrong"))
            Assert.Equal(fx.Name, db)
            Assert.Equal("", lg.RestoreDatabase(restored, sealedDump, "k3y"))
            Assert.Equal(restored, db)
            Assert.Equal("Boss", Dlookup("empname", "employee", "id = 1").ToString)
        Finally
            ' Both databases are dropped and the temporary files deleted, whatever failed.
            fx.Use()
            PosDb.Run("DROP DATABASE IF EXISTS `" & made & "`; DROP DATABASE IF EXISTS `" & restored & "`;")
            File.Delete(dump)
            File.Delete(sealedDump)
        End Try
    End Sub

    <Fact>
    Public Sub ChangePasswordNeedsTheCurrentOneAndTheNewOneTwice()
        EmpID = 1
        Dim fm As New ChangePassword()
        ' The current password is wrong, so the change is refused.
        fm.textBox1.Text = "wrong" : fm.textBox2.Text = "n3w" : fm.textBox3.Text = "n3w"
        fm.Button1Click(Nothing, Nothing)
        Assert.False(fm.OK)
        ' The confirmation does not match the new password, so the change is refused.
        fm.textBox1.Text = "secret" : fm.textBox3.Text = "other"
        fm.Button1Click(Nothing, Nothing)
        Assert.False(fm.OK)
        fm.textBox3.Text = "n3w"
        fm.Button1Click(Nothing, Nothing)
        Assert.True(fm.OK)
        Dim lg As New LogIn()
        ' After the change, only the new password signs in.
        Assert.False(lg.Authenticate("admin", "secret"))
        Assert.True(lg.Authenticate("admin", "n3w"))
    End Sub

    <Fact>
    Public Sub TheBackupCheckFindsARunningPOSBackup()
        ' started as MainForm starts it: under Mono the process is mono's
        Dim bk As Process = Process.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "POS_Backup.exe"))
        Try
            Assert.True(MainForm.BackupRunning())
        Finally
            ' The process is killed so it does not outlive the test.
            bk.Kill()
        End Try
    End Sub
End Class
