Imports System.Reflection
Imports System.Windows.Forms
Imports POS5

''' <summary>
''' The settings page's jobs, each through the page's own code against the test database. The page
''' is shown in a form of its own so that its Load runs; the dialogs it opens are answered by
''' DialogAnswerer (LoginTests.vb).
''' </summary>
<Collection("db")>
Public Class SettingsTests
    Implements IDisposable
    Private ReadOnly fx As PosDb
    ''' <summary>
    ''' Forms opened by ShownPage and by tests that call opened.Add. Dispose closes and disposes
    ''' each one, so no window outlives its test.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this reset runs before every test. The "db"
    ''' collection keeps these tests from running in parallel with other classes in that collection
    ''' on the same tables.
    ''' </summary>
    Public Sub New(ByVal fx As PosDb)
        Me.fx = fx
        fx.Use()
        ' Only employee 1 (role 1), role 1, location 1 and settings from id 49 up survive. Tests
        ' rely on this when they expect the next new employee or location to get id 2.
        PosDb.Run("DELETE FROM employee; DELETE FROM employee_locations; DELETE FROM audit; DELETE FROM role WHERE roleid > 1;" &
                  "DELETE FROM locations WHERE id > 1; DELETE FROM report_designs; DELETE FROM settings WHERE id < 49;" &
                  "INSERT INTO employee (id, empname, username, password, role) VALUES (1, 'admin', 'admin', 'x', 1);")
        fx.NewMainForm()
        ' The tests run as employee 1 with role 1. With MultiStore off, the store-locations page
        ' is dropped from the settings page.
        EmpID = 1
        Emprole = 1
        MultiStore = False
    End Sub

    ''' <summary>A control or field of o by name (WithEvents fields are properties).</summary>
    Friend Shared Function Ctl(ByVal o As Object, ByVal name As String) As Object
        ' NonPublic is included because designer controls are Friend. A VB WithEvents field
        ' compiles to a property over a hidden backing field, so the property is looked up first.
        Const bf As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p As PropertyInfo = o.GetType().GetProperty(name, bf)
        If p IsNot Nothing Then Return p.GetValue(o)
        ' If neither a property nor a field has this name, GetField returns Nothing and GetValue
        ' throws. A misspelled control name therefore fails the test instead of passing silently.
        Return o.GetType().GetField(name, bf).GetValue(o)
    End Function

    ''' <summary>Runs handler name of o as its control's event would.</summary>
    Private Shared Sub Fire(ByVal o As Object, ByVal name As String)
        ' The handler gets Nothing as sender and EventArgs.Empty, so only (Object, EventArgs)
        ' handlers that ignore the sender work here. An overloaded name makes GetMethod throw.
        o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>A settings page shown (so its Load has run) in a form of its own.</summary>
    Private Function ShownPage() As settings
        Dim s As New settings()
        ' SetSettings runs before the page is added to a form, so its tab pruning is already done
        ' when Load fires.
        s.SetSettings()
        Dim f As New Form With {.Width = 950, .Height = 650, .ShowInTaskbar = False}
        s.Dock = DockStyle.Fill
        f.Controls.Add(s)
        f.Show()
        ' Pending window messages are pumped here so that the page's Load has run before the
        ' caller touches its controls.
        Application.DoEvents()
        ' Recorded so Dispose closes the host form. The page itself is never disposed separately.
        opened.Add(f)
        Return s
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In opened
            f.Close()
            f.Dispose()
        Next
        ' what the page saved must not change other tests' runs
        PosDb.Run("DELETE FROM settings WHERE id < 49; DELETE FROM locations WHERE id > 1; DELETE FROM role WHERE roleid > 1;" &
                  "DELETE FROM report_designs; DELETE FROM account_link_junction; DELETE FROM security_template; DELETE FROM employee_locations;")
        ' These shared program flags are set by the options, company and sign-in code the tests
        ' call. They go back to the defaults other test classes start from, with Locations
        ' matching the single location 1 that is kept.
        CheckQoH = False : CheckMoveQoH = False : AllowInReturn = False : AllowOutReturn = False
        ItemsPerPage = 20 : StoreName = "" : EmpID = 0 : Emprole = 0 : MultiStore = False : Locations = "1"
    End Sub

    ''' <summary>
    ''' Tab names are joined in order, so a comparison checks both which pages remain and their
    ''' order.
    ''' </summary>
    Private Shared Function PageNames(s As settings) As String
        Dim names As New List(Of String)
        For Each p As TabPage In s.dotNetBarTabcontrol1.TabPages
            names.Add(p.Name)
        Next
        Return String.Join(",", names)
    End Function

    <Fact>
    Public Sub SetSettingsKeepsPagesByPermissionAndOnlyTheLicencePageWhenExpired()
        ' The page is never shown here: SetSettings alone decides which tab pages stay.
        Dim s As New settings()
        s.SetSettings()
        ' Role 1 keeps every page; the store-locations page goes without multistore.
        Assert.Equal("tabPage1,tabPage2,tabPage3,tabPage4,tabPage5,tabPage6,tabPage7,tabPage8,tabPage9,tabPage11", PageNames(s))

        ' A fresh page is built after the flag is set, because the first page's tabs were already
        ' pruned.
        mForm.LicExpired = True
        s = New settings()
        s.SetSettings()
        Assert.Equal("tabPage6", PageNames(s))
    End Sub

    <Fact>
    Public Sub DesignSavedFromTheDesignerAndReloaded()
        Dim rpt As New ReportDesigner5.Report With {.Nm = "Daily Sales"}
        ' Id 0 makes SaveDesign insert and return the new id. The count of 1 checked further down
        ' shows the designer's Save later updated this row instead of adding another.
        Dim id As Integer = settings.SaveDesign(0, "Reports", "Daily Sales", rpt.Save())
        Dim s As settings = ShownPage()
        ' Edit: the chosen design opens in the designer
        s.LoadDesigns()
        ' With one design in the table, LoadDesigns leaves it selected, and Button2Click (Edit)
        ' opens it in s.df.
        Assert.Equal(id, CType(Ctl(s, "listBox1"), ListBox).SelectedValue)
        Fire(s, "Button2Click")
        Assert.Equal("Daily Sales", s.df.Rpt.Nm)
        ' the designer's Save writes what the designer holds now (a new Rpt object after New/Undo)
        s.df.Rpt = New ReportDesigner5.Report With {.Nm = "Daily Sales v2"}
        ' (only the message box is answered: the page and the designer stay open)
        Dim boxes As New List(Of String)
        ' Every form the answerer sees comes here. Only modal ones are closed and their titles
        ' recorded, so exactly one "Report Designs" message box is expected.
        Using ans As New DialogAnswerer(Sub(f)
                                            If f.Modal Then boxes.Add(f.Text) : f.Close()
                                        End Sub)
            s.df.button13.PerformClick()
        End Using
        Assert.Equal({"Report Designs"}, boxes)
        Dim back As New ReportDesigner5.Report
        ' The stored design string is parsed into a new Report, so the check is on what reached
        ' the database, not on the designer's object.
        back.GetReportFromString(Dlookup("design", "report_designs", "id = " & id).ToString)
        Assert.Equal("Daily Sales v2", back.Nm)
        Assert.Equal(1, Dcount("report_designs"))
        ' The designer is not in opened, so it is closed and disposed here.
        s.df.Close()
        s.df.Dispose()
    End Sub

    <Fact>
    Public Sub TextStillBeingTypedIsSavedWithTheDesign()
        Dim rpt As New ReportDesigner5.Report
        rpt.sections.Add(ReportDesigner5.NewSection(3))
        rpt.sections(0).Drawings.Add(ReportDesigner5.NewShape(4, New Drawing.Point(10, 5)))
        ' One section with one drawing at (10,5) is saved under a new id and then opened for
        ' editing, as in the test above.
        Dim id As Integer = settings.SaveDesign(0, "Reports", "Shelf Label", rpt.Save())
        Dim s As settings = ShownPage()
        s.LoadDesigns()
        Fire(s, "Button2Click")
        ' the text box is clicked, double-clicked and typed in, then Save at once
        Dim board As Control = s.df.DrawBoard
        ' y is taken from the section's own y. The click therefore lands at the same spot inside
        ' the section wherever the designer places it.
        Dim at As New MouseEventArgs(MouseButtons.Left, 1, 15, s.df.Rpt.sections(0).y + 8, 0)
        For Each ev As String In {"OnMouseDown", "OnMouseUp", "OnDoubleClick"}
            ' Control's protected On* methods are invoked to raise the events the real mouse
            ' would. OnDoubleClick takes plain EventArgs, the others the MouseEventArgs.
            GetType(Control).GetMethod(ev, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(board, {If(ev = "OnDoubleClick", EventArgs.Empty, at)})
        Next
        ' Controls(0) is the editor the double-click put on the board. Its text is changed and
        ' Save is pressed without leaving it, so Save must take the unfinished text.
        CType(board.Controls(0), ReportDesigner5.TextEdit).rt.Text = "R8E TWO"
        Using ans As New DialogAnswerer()
            s.df.button13.PerformClick()
        End Using
        Dim back As New ReportDesigner5.Report
        back.GetReportFromString(Dlookup("design", "report_designs", "id = " & id).ToString)
        Assert.Equal("R8E TWO", back.sections(0).Drawings(0).Txt)
        s.df.Close()
        s.df.Dispose()
    End Sub

    <Fact>
    Public Sub CompanySavedEncryptedAndReadBack()
        Dim s As New settings()
        ' The page is not shown; CompIns(0) and CompIns(5) are the name and e-mail inputs that
        ' SaveCompany reads.
        s.CompIns(0).Text = "Acme Stores"
        s.CompIns(5).Text = "shop@acme.test"
        s.SaveCompany()
        Assert.Equal("Acme Stores", StoreName)
        Assert.Equal("Acme Stores", DBSetting(1))
        ' DBSetting returns the plain name while the raw val column differs, which shows the value
        ' is stored encrypted.
        Assert.NotEqual("Acme Stores", Dlookup("val", "settings", "id = 1").ToString)
        ' a field emptied is written empty too
        s.CompIns(5).Text = ""
        s.SaveCompany()
        Dim s2 As New settings()
        ' A second page reads the fields back, so the empty e-mail comes from the database and not
        ' from the first page's boxes.
        s2.LoadCompany()
        Assert.Equal("Acme Stores", s2.CompIns(0).Text)
        Assert.Equal("", s2.CompIns(5).Text)
    End Sub

    <Fact>
    Public Sub EmployeeAddedFoundEditedDeletedAndTheAdministratorKept()
        ' Id 0 adds an employee. The fifth argument creates role 2 with that description, and the
        ' password is stored as its MD5 hash.
        Dim id As Integer = settings.SaveEmployee(0, "Bea Baker", "bake", 2, "Cashier")
        Assert.Equal(2, id)
        Assert.Equal("Cashier", Dlookup("description", "role", "roleid = 2").ToString)
        Assert.Equal(Encryption.GetMd5Hash("bake"), Dlookup("password", "employee", "username = 'Bea Baker'").ToString)
        Dim s As settings = ShownPage()
        ' The employees tab (tabPage5) is made current before LoadEmployees fills dataGridView1.
        s.dotNetBarTabcontrol1.SelectedTab = s.dotNetBarTabcontrol1.TabPages("tabPage5")
        s.LoadEmployees("bak", 1)
        Dim g As DataGridView = CType(Ctl(s, "dataGridView1"), DataGridView)
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal("Cashier", g.Rows(0).Cells(2).Value)
        ' a blank password keeps the old one; another employee's name is refused
        settings.SaveEmployee(id, "Bea Brown", "", 2)
        Assert.Equal(Encryption.GetMd5Hash("bake"), Dlookup("password", "employee", "id = 2").ToString)
        ' xUnit's Throws needs the exact type, so SaveEmployee must raise a plain Exception for a
        ' username that is already taken.
        Assert.Throws(Of Exception)(Function() settings.SaveEmployee(0, "admin", "x", 2))
        ' Employee 1 is refused. With EmpID = 2, employee 2 is refused too, so the signed-in
        ' employee cannot delete their own record; back as employee 1 the delete succeeds.
        Assert.False(settings.DeleteEmployee(1))
        EmpID = 2
        Assert.False(settings.DeleteEmployee(2))
        EmpID = 1
        Assert.True(settings.DeleteEmployee(2))
        Assert.Equal(1, Dcount("employee"))
    End Sub

    <Fact>
    Public Sub RolePermissionsSavedAndAddedItemsListed()
        ' Role 2 starts with no template, and the items table holds only ids 1 and 7, both at
        ' parent 0.
        PosDb.Run("DELETE FROM security_items; DELETE FROM security_template; INSERT INTO role VALUES (2, 'Cashier');" &
                  "INSERT INTO security_items VALUES (1, 'Sales', 0), (7, 'Customers', 0);")
        ' a root user's Add Item (SecurityForm)
        Dim sf As New SecurityForm With {.parentID = 1}
        ' With parentID 1 set, Save adds "Give discounts" as a child of item 1.
        sf.Save("Give discounts")
        Assert.Equal("1", Dlookup("parent", "security_items", "description = 'Give discounts'").ToString)
        Dim st As New SecurityTemplate()
        st.Show()
        Dim cb As ComboBox = CType(Ctl(st, "comboBox1"), ComboBox)
        cb.SelectedValue = 2
        ' After choosing role 2, LoadItems fills the details panel with one securityItem control
        ' per entry.
        st.LoadItems()
        For Each it As securityItem In CType(Ctl(st, "details"), Control).Controls
            ' Every entry that is an item is ticked except id 7. Role 2 should then be allowed 1
            ' and the added item but not 7.
            If it.isItem Then it.checkBox1.Checked = (it.id <> 7)
        Next
        Using ans As New DialogAnswerer()
            st.Button1Click(Nothing, Nothing)
        End Using
        st.Close()
        Dim added As Integer = CInt(Dlookup("itemid", "security_items", "description = 'Give discounts'"))
        ' SecurityVal is first called under role 0 with its result unused; the asserts that follow
        ' run under role 2.
        Emprole = 0
        SecurityVal(1)
        Emprole = 2
        Assert.True(SecurityVal(1))
        Assert.True(SecurityVal(added))
        Assert.False(SecurityVal(7))
    End Sub

    <Fact>
    Public Sub MultistoreRefusedWithAWrongKey()
        StoreName = "Acme Stores"
        Dim am As New Activate_Multistore()
        ' The key is typed into the activation box. The message shown must mention MULTI-STORE,
        ' nothing is marked OK, and setting 55 stays empty.
        CType(Ctl(am, "textBox1"), TextBox).Text = "MULTI-STORE-AAAAA-BBBBB-CCCCC"
        Using ans As New DialogAnswerer()
            am.Button1Click(Nothing, Nothing)
            Assert.Contains("MULTI-STORE", ans.SeenText())
        End Using
        Assert.False(am.OK)
        Assert.False(MultiStore)
        Assert.Equal("", DBSetting(55))
    End Sub

    <Fact>
    Public Sub LocationAddedAndListed()
        ' Location 1 is the only one kept, so the first added location gets id 2. The second call
        ' with that id renames it in place.
        Dim id As Integer = settings.SaveLocation(0, "Branch", "High Street")
        Assert.Equal(2, id)
        settings.SaveLocation(id, "Town Branch", "High Street")
        Dim s As New settings()
        s.LoadLocations()
        Dim g As DataGridView = CType(Ctl(s, "dataGridView3"), DataGridView)
        Assert.Equal(2, g.Rows.Count)
        ' Row 1 is the added location, after location 1 in row 0.
        Assert.Equal("Town Branch", g.Rows(1).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub SelectLocationsStoresTheTicksShownAfterClicksOnTheTickBoxes()
        PosDb.Run("INSERT INTO locations (id, storename, address) VALUES (2, 'Branch', 'Quay'), (3, 'Depot', 'Dock')")
        ' The signed-in user has stores 1 and 2, and the employee being edited has 2 and 3. Store
        ' 3 is outside the user's access, so its row is greyed.
        Locations = "1,2"
        Dim el As New AddEmployeeLocations With {.Locs = New List(Of Integer) From {2, 3}}
        el.Show()
        opened.Add(el)
        Dim g As DataGridView = el.MetroDatagridview1
        ' a left click on row r's tick box, as the grid's own mouse events get it
        Dim click = Sub(r As Integer)
                        ' Each click lands in the middle of column 0's cell in row r, in grid
                        ' coordinates, so the grid's own hit test finds the tick box.
                        Dim b As Drawing.Rectangle = g.GetCellDisplayRectangle(0, r, False)
                        For Each m As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
                            GetType(DataGridView).GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g,
                                {New MouseEventArgs(MouseButtons.Left, 1, b.X + b.Width \ 2, b.Y + b.Height \ 2, 0)})
                        Next
                    End Sub
        ' the ticks painted: a check box shows its own turned value while it holds one, else Value
        Dim shown = Function() g.Rows.Cast(Of DataGridViewRow).Select(Function(x)
                                                                          Dim c = CType(x.Cells(0), IDataGridViewEditingCell)
                                                                          ' While a check-box cell is being edited, its
                                                                          ' toggled value sits in EditingCellFormattedValue
                                                                          ' until committed. Reading only Value would lag one
                                                                          ' click behind.
                                                                          Return CBool(If(c.EditingCellValueChanged, c.EditingCellFormattedValue, x.Cells(0).Value))
                                                                      End Function).ToArray()
        ' Starting ticks are F,T,T. click(0) ticks store 1, giving T,T,T. Row 1 then goes off and
        ' on again, row 2 (greyed) ignores its click, and a last click on row 1 leaves stores 1
        ' and 3 saved.
        click(0)
        Assert.Equal({True, True, True}, shown())
        ' two clicks on a tick turn it off and on; the greyed store (no access) keeps its tick
        click(1)
        Assert.Equal({True, False, True}, shown())
        click(1)
        click(2)
        Assert.Equal({True, True, True}, shown())
        click(1)
        el.Button1.PerformClick()
        Assert.True(el.OK)
        Assert.Equal({1, 3}, el.Locs.ToArray())
    End Sub

    <Fact>
    Public Sub AccountCodeEditedAndLoadedByTheProgram()
        ' Setting 24 is the value LoadAccountCodes takes as AccProfileID, checked as 1 below. The
        ' second SetAccountCode for the same profile and code replaces "4000" with "4010".
        settings.PutSetting(24, "1")
        settings.SetAccountCode(1, 2, "4000")
        settings.SetAccountCode(1, 2, "4010")
        mForm.LoadAccountCodes()
        Assert.Equal(1, AccProfileID)
        Assert.Equal("4010", AccountCodes(2))
    End Sub

    <Fact>
    Public Sub ActivityLogFilteredByPeriodAndEmployee()
        ' Employee 1 has audit rows from today and 400 days ago; employee 3 has one from
        ' yesterday.
        PosDb.Run("INSERT INTO employee (id, empname, username, password, role) VALUES (3, 'Cy', 'Cy', 'x', 1);" &
                  "INSERT INTO audit (`date`, empid, activity) VALUES (NOW(), 1, 'today'), (NOW() - INTERVAL 1 DAY, 3, 'yesterday'), (NOW() - INTERVAL 400 DAY, 1, 'old');")
        ' The periods are worked out from myTime, so it is set to now to match the rows inserted
        ' above.
        myTime = Date.Now
        Dim s As settings = ShownPage()
        Dim g As DataGridView = CType(Ctl(s, "dataGridView2"), DataGridView)
        ' Period 1 lists all three rows and period 2 only today's. Period 3 with employee 1 chosen
        ' leaves none of that employee's two rows.
        s.SetPeriod(1)
        s.LoadAudit(1)
        Assert.Equal(3, g.Rows.Count)
        s.SetPeriod(2)
        s.LoadAudit(1)
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal("today", g.Rows(0).Cells(2).Value)
        s.SetPeriod(3)
        CType(Ctl(s, "comboBox4"), ComboBox).SelectedValue = 1
        s.LoadAudit(1)
        Assert.Equal(0, g.Rows.Count)
    End Sub

    <Fact>
    Public Sub ActivityLogShowsTheStoreOfAMultistoreSignIn()
        PosDb.Run("INSERT INTO locations (id, storename) VALUES (3, 'South'); INSERT INTO employee_locations (empid, locid) VALUES (2, 3);" &
                  "INSERT INTO employee (id, empname, username, password, role) VALUES (2, 'Sue', 'sue', '" & Encryption.GetMd5Hash("pw") & "', 2);")
        ' CInt(True) is -1 in VB, so setting 55 is stored as "-1" to switch multistore on for the
        ' sign-in.
        DBSetting(55, CStr(CInt(True)))
        Try
            ' the first sign-in of a start, the employee's store being South
            Dim lg As New LogIn()
            lg.textBox1.Text = "sue"
            lg.textBox2.Text = "pw"
            Using ans As New DialogAnswerer()
                lg.Button1Click(Nothing, Nothing)
            End Using
        Finally
            PosDb.Run("DELETE FROM settings WHERE id = 55")
            MultiStore = False
            Locations = "1"
            logged = False
        End Try
        Dim s As settings = ShownPage()
        s.SetPeriod(1)
        s.LoadAudit(1)
        Dim g As DataGridView = CType(Ctl(s, "dataGridView2"), DataGridView)
        ' The audit table was emptied by the constructor, so row 0 is this sign-in, with the store
        ' resolved from employee 2's location.
        Assert.Equal("Logged in", g.Rows(0).Cells(2).Value)
        Assert.Equal("South", g.Rows(0).Cells(3).Value)
    End Sub

    <Fact>
    Public Sub OptionsSavedAreReadByTheProgram()
        Dim s As settings = ShownPage()
        ' checkBox8 and checkBox14 drive CheckQoH and AllowOutReturn; AllowInReturn stays off.
        CType(Ctl(s, "checkBox8"), CheckBox).Checked = True
        CType(Ctl(s, "checkBox14"), CheckBox).Checked = True
        s.SaveStockOptions()
        Assert.True(CheckQoH)
        Assert.True(AllowOutReturn)
        Assert.False(AllowInReturn)
        ' tax on goods out (MoveOut reads setting 20)
        s.Salecb(1).Checked = True
        Using ans As New DialogAnswerer()
            Fire(s, "Button15Click")
        End Using
        Assert.Equal(1, Val(DBSetting(20, "")))
    End Sub

    <Fact>
    Public Sub LanguageSwitchedSavedAndPageShownAgain()
        ' The "lang" value lives in the shared settings file, so the old value is kept and put
        ' back in Finally, with "en" when there was none.
        Dim was As String = SaveSettings.GetSetting("lang")
        Try
            Dim s As settings = ShownPage()
            s.SetLanguage("fr")
            ' The fixture's database is selected again after SetLanguage, before the asserts read
            ' shared state.
            fx.Use()
            Assert.Equal("fr", AppLanguage)
            Assert.Equal("fr", SaveSettings.GetSetting("lang"))
            Assert.Contains("fr", LangDT.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
            ' the page is made again and shown in place of the old one
            Dim shown As Control = CType(Ctl(mForm, "panel1"), Panel).Controls(0)
            Assert.IsType(Of settings)(shown)
            ' SetLanguage put a new settings page into mForm's panel1 in place of the one it was
            ' called on.
            Assert.NotSame(s, shown)
        Finally
            AppLanguage = "en"
            SaveSettings.SaveSettingz("lang", If(was = "", "en", was))
        End Try
    End Sub

End Class
