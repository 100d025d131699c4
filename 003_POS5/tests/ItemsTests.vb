Imports System.Windows.Forms
Imports POS5

''' <summary>Answers the first dialog of type T that shows (within ShowDialog's message loop).</summary>
Public Class DialogAnswer(Of T As Form)
    Implements IDisposable
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread's message loop, so it keeps firing while
    ''' ShowDialog's modal loop runs. Every 100 ms it polls the open forms for a dialog to answer.
    ''' </summary>
    Private ReadOnly tm As New Timer With {.Interval = 100}
    ''' <summary>
    ''' act receives the dialog that is found. pick narrows the match, and when it is Nothing any
    ''' visible T qualifies. The timer starts in this constructor, so the Using block must open
    ''' before the call that shows the dialog.
    ''' </summary>
    Public Sub New(ByVal act As Action(Of T), Optional ByVal pick As Func(Of T, Boolean) = Nothing)
        AddHandler tm.Tick, Sub()
                                ' The forms are copied into a list first because act may close or
                                ' open forms, which would change OpenForms while it is being
                                ' enumerated.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    Dim x As T = TryCast(f, T)
                                    If x IsNot Nothing AndAlso x.Visible AndAlso (pick Is Nothing OrElse pick(x)) Then
                                        ' The timer is stopped before act runs and is never
                                        ' restarted, so only the first matching dialog is
                                        ' answered. It also cannot tick again while act pumps its
                                        ' own dialogs.
                                        tm.Stop()
                                        act(x)
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub
    ''' <summary>
    ''' Disposing the timer ends the polling when no matching dialog ever appeared.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        tm.Dispose()
    End Sub
End Class

''' <summary>A right click as Mono's grid gets it: its own mouse events move onto row r of g and press the
''' right button (g's page is shown for it); then the menu the grid holds clicks its item named item.</summary>
Public Module GridMouse
    ''' <summary>
    ''' Raises the grid's own protected mouse handlers rather than sending real input, so the code
    ''' the grid runs on a mouse press decides which row the menu acts on. If no item's text equals
    ''' item exactly, First throws InvalidOperationException.
    ''' </summary>
    Public Sub RightClick(ByVal g As DataGridView, ByVal r As Integer, ByVal item As String)
        Dim f As Form = Nothing
        ' A grid that is not on any form has no laid-out rows, and GetRowDisplayRectangle returns
        ' an empty rectangle for rows that are not displayed. The topmost ancestor is therefore
        ' hosted in a temporary shown 1000×700 form, docked to fill it.
        If g.FindForm() Is Nothing Then
            Dim top As Control = g
            While top.Parent IsNot Nothing : top = top.Parent : End While
            top.Dock = DockStyle.Fill
            f = New Form With {.Size = New Drawing.Size(1000, 700)}
            f.Controls.Add(top)
            f.Show()
        End If
        ' The press lands at the row's centre. For example, a rectangle at X 0, Y 23, width 400
        ' and height 22 gives the point (200, 34).
        Dim b As Drawing.Rectangle = g.GetRowDisplayRectangle(r, False)
        ' The move comes before the press, as with a real mouse. The move carries no button and
        ' the press carries the right button.
        For Each m As String In {"OnMouseMove", "OnMouseDown"}
            GetType(Control).GetMethod(m, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g,
                {New MouseEventArgs(If(m = "OnMouseDown", MouseButtons.Right, MouseButtons.None), 0, b.X + b.Width \ 2, b.Y + b.Height \ 2, 0)})
        Next
        g.ContextMenuStrip.Items.Cast(Of ToolStripItem).First(Function(x) x.Text = item).PerformClick()
        ' The borrowed controls are removed before the temporary form is disposed, because
        ' disposing a form also disposes the controls it still holds.
        If f IsNot Nothing Then f.Controls.Clear() : f.Dispose()
    End Sub

    ''' <summary>Picks unit in the list of the first row's unit cell of p, as a user picks it.</summary>
    Public Sub PickUnit(ByVal p As Item_pricing, ByVal unit As String)
        Dim g = p.metroDatagridview1
        ' The unit cell in column 1 must be current and in edit mode before the cast below.
        ' Outside edit mode EditingControl is Nothing and the cast fails.
        g.CurrentCell = g.Rows(0).Cells(1)
        g.BeginEdit(True)
        Dim cb = CType(g.EditingControl, ComboBox)
        ' FindStringExact returns -1 for a unit that is not listed, and setting SelectedIndex to
        ' -1 clears the selection.
        cb.SelectedIndex = cb.FindStringExact(unit)
        ' SelectionChangeCommitted is raised only by user changes, not by setting SelectedIndex in
        ' code, so the form's handler is called directly.
        p.EC_SelectedValueChangeCommitted(cb, Nothing)
    End Sub

    ''' <summary>Types text and then Enter into the control of f that has the keys, as the keyboard's
    ''' messages reach it (a character each, then the key that the form's dialog keys see first).</summary>
    Public Sub TypeAndEnter(ByVal f As Form, ByVal text As String)
        ' ActiveControl is the control inside f that holds the focus. It must not be Nothing, or
        ' the calls below fail.
        Dim c As Control = f.ActiveControl
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        For Each ch As Char In text
            ' &H102 is the Win32 WM_CHAR message, with the character's code in wParam. Reading
            ' c.Handle creates the window handle if the control has none yet.
            wndProc.Invoke(c, {Message.Create(c.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero)})
        Next
        ' Enter goes through PreProcessMessage as a WM_KEYDOWN (&H100). On that path
        ' ProcessDialogKey and the form's accept handling see the key before the control does.
        c.PreProcessMessage(Message.Create(c.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))
    End Sub

    ''' <summary>Answers a message box (a modal form) with its Yes or OK button.</summary>
    Public Sub Yes(ByVal f As Form)
        ' Non-modal forms are left alone, so this can be passed to DialogAnswerer, which offers it
        ' every visible form on each tick. First throws when a modal form has neither a "Yes" nor
        ' an "OK" button.
        If f.Modal Then f.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes" OrElse b.Text = "OK").PerformClick()
    End Sub
End Module

''' <summary>
''' xUnit runs the tests of one collection one at a time and hands each new test class instance the
''' shared PosDb fixture through the constructor.
''' </summary>
<Collection("db")>
Public Class ItemsTests
    Private ReadOnly fx As PosDb

    ''' <summary>
    ''' xUnit creates a fresh instance for every test, so this reset runs before each one. It clears
    ''' the item, pricing, count and order tables, keeps category 1, and seeds unit 1 "pc" and unit
    ''' 2 "box", which the tests below select by id.
    ''' </summary>
    Public Sub New(ByVal fx As PosDb)
        Me.fx = fx
        fx.Use()
        ' INSERT IGNORE adds category 1 only when it is missing, because the DELETE before it
        ' spares id 1.
        PosDb.Run("DELETE FROM items; DELETE FROM prices; DELETE FROM profile_basic; DELETE FROM profile_prices; DELETE FROM units; DELETE FROM price_profile;" &
                  "DELETE FROM categories WHERE id <> 1; DELETE FROM itemcount; DELETE FROM itemcounting; DELETE FROM item_expiry;" &
                  "DELETE FROM sales_orders; DELETE FROM sales; DELETE FROM purchase_orders; DELETE FROM purchases;" &
                  "INSERT IGNORE INTO categories (id, category) VALUES (1, 'General');" &
                  "INSERT INTO units (id, unit) VALUES (1, 'pc'), (2, 'box');")
        ' The session is made to look like an employee with role 1, which LoginTests shows holds
        ' every permission, so no permission check stops the forms below.
        DB_Module.Emprole = 1
        DB_Module.EmpID = 1
        DB_Module.MultiStore = False
        DB_Module.mForm = Nothing
    End Sub

    ''' <summary>
    ''' Controls.Find searches all nested children. Indexing with (0) throws when no control has
    ''' that name.
    ''' </summary>
    Private Shared Function Grid(ByVal c As Control, Optional ByVal name As String = "dataGridView1") As DataGridView
        Return CType(c.Controls.Find(name, True)(0), DataGridView)
    End Function

    <Fact>
    Public Sub ItemIsAddedListedAndEdited()
        Using f As New Inventory
            f.Show()
            f.textBox1.Text = "W1"
            f.textBox2.Text = "5012345"
            f.textBox3.Text = "Widget"
            f.textBox4.Text = "Blue widget"
            f.textBox5.Text = "2"
            f.textBox6.Text = "7"
            f.pricing.textBox6.Text = "3"
            f.pricing.textBox7.Text = "5.50"
            f.pricing.textBox1.Text = "5"
            ' Button1Click is the save. The test reads the result back from OK and ID.
            f.Button1Click(Nothing, Nothing)
            Assert.True(f.OK)
            Assert.True(f.ID > 0)
        End Using
        ' The stored fields map back to the boxes. textBox5 gives taxcode 2 and textBox6 gives qoh
        ' 7. On the pricing page, textBox6, textBox7 and textBox1 give cp 3, up 5.50 and min_price
        ' 5. The category defaults to 1 and item_type to 0.
        Dim r As DataRow = getDatatable("SELECT * FROM items WHERE i_name='Widget'").Rows(0)
        Assert.Equal("W1", r("code"))
        Assert.Equal("5012345", r("barcode"))
        Assert.Equal(1, CInt(r("category_id")))
        Assert.Equal(0, CInt(r("item_type")))
        Assert.Equal(2, CInt(r("taxcode")))
        Assert.Equal(7D, CDec(r("qoh")))
        Assert.Equal(3D, CDec(r("cp")))
        Assert.Equal(5.5D, CDec(r("up")))
        Assert.Equal(5D, CDec(r("min_price")))

        ' the list finds it by its barcode, and pages hold ItemsPerPage rows
        PosDb.Run("INSERT INTO items (i_name) SELECT CONCAT('Filler ', seq) FROM seq_1_to_25;")
        Dim l As New ItemList
        ' The barcode prefix "50123" matches only the widget's barcode "5012345".
        l.ItemLoad("50123", 1)
        Assert.Equal(1, l.dataGridView1.Rows.Count)
        Assert.Equal("Widget", l.dataGridView1.Rows(0).Cells(2).Value)
        l.textBox1.Text = "filler"
        ' Twenty-five fillers match "filler", and page 2 holds the last 5 of them (25 − 20 = 5).
        ' This only holds with 20 rows per page.
        l.Reload(2)
        Assert.Equal(5, l.dataGridView1.Rows.Count)

        Using f As New Inventory
            f.ID = CInt(r("id"))
            f.Edit = True
            f.Show()
            Assert.Equal("Widget", f.textBox3.Text)
            ' When editing, the quantity box is read-only. That is why the edit below keeps qoh 7
            ' while the name and price change.
            Assert.True(f.textBox6.ReadOnly)
            Assert.Equal(5.5D, xVal(f.pricing.textBox7.Text))
            f.textBox3.Text = "Widget XL"
            f.pricing.textBox7.Text = "6"
            f.Button1Click(Nothing, Nothing)
            Assert.True(f.OK)
        End Using
        Assert.Equal(6D, Num("SELECT up FROM items WHERE id=" & r("id")))
        Assert.Equal(1D, Num("SELECT COUNT(*) FROM items WHERE i_name='Widget XL' AND qoh=7"))
    End Sub

    <Fact>
    Public Sub SecondUnitIsPricedAndChosenAsDefault()
        Dim id As Integer
        Using f As New Inventory
            f.Show()
            f.textBox3.Text = "Nails"
            ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the
            ' handler is called to apply "pc" as the base unit.
            f.pricing.comboBox1.SelectedValue = "1"
            f.pricing.ComboBox1SelectionChangeCommitted(Nothing, Nothing)
            f.pricing.textBox6.Text = "0.50"
            f.pricing.textBox7.Text = "1"
            ' units are picked in the grid's list as a user picks them; moving on ends the edit
            Dim g = f.pricing.metroDatagridview1
            ' Moving the current cell to column 2 after the pick ends the combo edit, which
            ' commits the chosen unit to the cell.
            Dim pick = Sub(unit As String)
                           PickUnit(f.pricing, unit)
                           g.CurrentCell = g.Rows(0).Cells(2)
                       End Sub
            ' a unit made with <Add New Unit> is offered at once
            Using da As New DialogAnswer(Of New_Unit)(Sub(n)
                                                         n.textBox1.Text = "crate"
                                                         n.Button1Click(Nothing, Nothing)
                                                     End Sub)
                pick("<Add New Unit>")
            End Using
            pick("crate")
            Assert.Equal("crate", g.Rows(0).Cells(1).FormattedValue)
            pick("box")
            Assert.Equal("box", g.Rows(0).Cells(1).FormattedValue)
            ' The box row holds qty 12, price 10 and min price 9.
            g.Rows(0).Cells(2).Value = "12"
            g.Rows(0).Cells(3).Value = "10"
            g.Rows(0).Cells(4).Value = "9"
            ' The default-unit lists are reloaded first, so "box" (id 2) is among their choices
            ' before comboBox2 and comboBox3 are set to it.
            f.pricing.LoadDefaultUnits()
            f.pricing.comboBox2.SelectedValue = "2"
            f.pricing.comboBox3.SelectedValue = "2"
            f.Button1Click(Nothing, Nothing)
            Assert.True(f.OK)
            id = f.ID
        End Using
        ' p_price 6 equals 12 pieces × the 0.50 unit cost. dup is the chosen default unit 2, and
        ' base_unit stays 1.
        Dim p As DataRow = getDatatable("SELECT * FROM prices WHERE items_id=" & id).Rows(0)
        Assert.Equal(2, CInt(p("units_id")))
        Assert.Equal(12D, CDec(p("qty")))
        Assert.Equal(10D, CDec(p("price")))
        Assert.Equal(9D, CDec(p("min_price")))
        Assert.Equal(6D, CDec(p("p_price")))
        Assert.Equal(2D, Num("SELECT dup FROM items WHERE id=" & id))
        Assert.Equal(1D, Num("SELECT base_unit FROM items WHERE id=" & id))

        ' the editor shows them again, and the sale line offers the box at its price
        Using f As New Inventory
            f.ID = id
            f.Edit = True
            f.Show()
            Assert.Equal(2, CInt(f.pricing.metroDatagridview1.Rows(0).Cells(1).Value))
            Assert.Equal("box", f.pricing.metroDatagridview1.Rows(0).Cells(1).FormattedValue)
            Assert.Equal("2", f.pricing.comboBox2.SelectedValue.ToString)
        End Using
        ' Sale lines offer the base unit and the box, in that order. Row 1 is the box at price 10,
        ' and the Replace strips a ".00" formatting.
        Dim s As New sitem(Nothing)
        s.populateUnits(id, "1", 1D)
        Dim units = CType(s.unit.DataSource, DataTable)
        Assert.Equal(2, units.Rows.Count)
        Assert.Equal("10", units.Rows(1)("price").ToString.Replace(".00", ""))
    End Sub

    <Fact>
    Public Sub UnitChosenInTheCellIsCommittedAndTheGridMovesOn()
        Using f As New Inventory
            f.Show()
            f.pricing.comboBox1.SelectedValue = "1"
            f.pricing.ComboBox1SelectionChangeCommitted(Nothing, Nothing)
            Dim g = f.pricing.metroDatagridview1
            ' New Unit opens with its box taking the keys: a name typed and Enter saves it; then the grid
            ' has the keys back, and Tab moves on
            Using da As New DialogAnswer(Of New_Unit)(Sub(n) TypeAndEnter(n, "crate"))
                PickUnit(f.pricing, "<Add New Unit>")
            End Using
            Assert.Equal(1, Dcount("units", "unit = 'crate'"))
            Assert.True(g.ContainsFocus)
            ' ProcessDialogKey is protected, so Tab is fed to the grid through reflection, as a
            ' form would pass it on.
            GetType(DataGridView).GetMethod("ProcessDialogKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {Keys.Tab})
            Assert.Equal(2, g.CurrentCell.ColumnIndex)
            PickUnit(f.pricing, "box")
            g.CurrentCell = g.Rows(0).Cells(2)
            Assert.False(g.Rows(0).Cells(1).IsInEditMode)
            Assert.Equal(2, g.CurrentCell.ColumnIndex)
            Assert.Equal(2, CInt(g.Rows(0).Cells(1).Value))
            ' no base unit, then one again: the grid starts empty, and so does what Save stores
            f.pricing.comboBox1.SelectedIndex = 0
            f.pricing.ComboBox1SelectionChangeCommitted(Nothing, Nothing)
            f.pricing.comboBox1.SelectedValue = "1"
            f.pricing.ComboBox1SelectionChangeCommitted(Nothing, Nothing)
            f.textBox3.Text = "Nails"
            f.Button1Click(Nothing, Nothing)
            Assert.True(f.OK)
            ' Clearing and re-choosing the base unit must leave the grid empty, so no prices rows
            ' are stored.
            Assert.Equal(0D, Num("SELECT COUNT(*) FROM prices WHERE items_id=" & f.ID))
        End Using
    End Sub

    <Fact>
    Public Sub CategoriesAreEditedByNameAndDeletedOnlyWhenAllowed()
        PosDb.Run("INSERT INTO categories (id, deptcode, category) VALUES (7001, 'D1', 'Tools'), (7002, 'D2', 'Toys'), (7003, 'D3', 'Towels');" &
                  "INSERT INTO items (i_name, category_id) VALUES ('Hammer', 7001);")
        Dim c As New categories
        c.Reload(1)
        Dim g As DataGridView = Grid(c)
        ' The lambda captures the variable g, not its value, so it searches whichever grid g
        ' refers to after the reassignments below. First throws if the id is not listed.
        Dim rowOf = Function(id As Integer) g.Rows.Cast(Of DataGridViewRow).First(Function(x) CInt(x.Cells(0).Value) = id)

        ' edit shows the category's name (not its department code) and renames it
        g.ClearSelection()
        rowOf(7002).Selected = True
        Dim shown As String = ""
        ' The dialog's name box is read before it is overwritten. This checks that it opened with
        ' the category name and not the department code.
        Using da1 As New DialogAnswer(Of category)(Sub(d)
                                                 shown = d.textBox1.Text
                                                 d.textBox1.Text = "Games"
                                                 CType(d.Controls.Find("button1", True)(0), Button).PerformClick()
                                             End Sub)
            c.EditCategoryToolStripMenuItemClick(Nothing, Nothing)
        End Using
        Assert.Equal("Toys", shown)
        Assert.Equal("Games", Dlookup("category", "categories", "id=7002").ToString)
        ' while a search is shown, a category renamed out of it leaves the list shorter, and is edited once
        Dim search As TextBox = CType(c.Controls.Find("textBox1", True)(0), TextBox)
        ' After the rename, "to" matches only 7001 and 7003. The grid is fetched again because the
        ' search rebuilds the list.
        search.Text = "to"
        g = Grid(c)
        g.ClearSelection()
        rowOf(7001).Selected = True
        Using da3 As New DialogAnswer(Of category)(Sub(d)
                                                 d.textBox1.Text = "Hardware"
                                                 CType(d.Controls.Find("button1", True)(0), Button).PerformClick()
                                             End Sub)
            c.EditCategoryToolStripMenuItemClick(Nothing, Nothing)
        End Using
        Assert.Equal("Hardware", Dlookup("category", "categories", "id=7001").ToString)
        search.Text = ""

        ' from a right click on its row: the system category and a category holding items stay; an empty one goes
        For Each id As Integer In New Integer() {1, 7001, 7002}
            g = Grid(c)
            g.ClearSelection()
            ' confirm is answered with Ok. Any other modal form, such as a refusal message, is
            ' closed. The pick function excludes confirm so the two answers never take the same
            ' form.
            Using da2 As New DialogAnswer(Of confirm)(Sub(d)
                                                   d.Ok = True
                                                   d.Close()
                                               End Sub),
                  dz As New DialogAnswer(Of Form)(Sub(d) d.Close(), Function(d) d.Modal AndAlso Not TypeOf d Is confirm)
                RightClick(g, rowOf(id).Index, "Delete Category")
            End Using
        Next
        Assert.Equal(1, Dcount("categories", "id=1"))
        Assert.Equal(1, Dcount("categories", "id=7001"))
        Assert.Equal(0, Dcount("categories", "id=7002"))
    End Sub

    <Fact>
    Public Sub HistoryShowsTheItemsSalesAndPurchasesFromItsOwnOpeningBalance()
        ' m is the first of the current month. Purchases dated before m form the opening balance,
        ' and the later ones fall inside the history.
        Dim m As Date = New Date(Date.Today.Year, Date.Today.Month, 1)
        ' d turns a date into a quoted SQL datetime literal.
        Dim d = Function(x As Date) "'" & Format(x, "yyyy-MM-dd HH:mm:ss") & "'"
        PosDb.Run("INSERT INTO items (id, i_name, qoh) VALUES (7001, 'Soap', 12), (7002, 'Rice', 100);" &
                  "INSERT INTO purchase_orders (id, date, held) VALUES (7001, " & d(m.AddDays(-3)) & ", 0), (7002, " & d(m.AddHours(9)) & ", 0), (7003, " & d(m.AddDays(-2)) & ", 0);" &
                  "INSERT INTO purchases (rec_id, items_id, qty, ext_qty, cp, amount) VALUES (7001, 7001, 10, 10, 1, 10), (7002, 7001, 5, 5, 1, 5), (7003, 7002, 100, 100, 1, 100);" &
                  "INSERT INTO sales_orders (id, date, held, trans_type) VALUES (7001, " & d(m.AddHours(8)) & ", 0, 'sale');" &
                  "INSERT INTO sales (rec_id, items_id, qty, ext_qty, up, amount) VALUES (7001, 7001, 3, 3, 2, 6);")
        Using f As New Inventory
            f.ID = 7001
            f.Edit = True
            f.Show()
            Dim g As DataGridView = Grid(f.history, "metroDatagridview1")
            ' Traced for Soap: 10 bought before the month gives the opening row 10. The sale of 3
            ' at 08:00 gives 7. The purchase of 5 at 09:00 gives 12, which equals its qoh. The
            ' rice purchase dated before the month belongs to another item and adds no row.
            Assert.Equal(3, g.Rows.Count)
            Assert.Equal(10, CInt(g.Rows(0).Cells(4).Value))
            Assert.Equal("sale", g.Rows(1).Cells(1).Value)
            Assert.Equal(7, CInt(g.Rows(1).Cells(4).Value))
            Assert.Equal(12, CInt(g.Rows(2).Cells(4).Value))
        End Using
    End Sub

    <Fact>
    Public Sub HistoryOfAnItemAddedWithStockEndsAtItsQuantityOnHand()
        Dim id As Integer
        Using f As New Inventory
            f.Show()
            f.textBox3.Text = "Glue"
            f.textBox6.Text = "42"
            f.Button1Click(Nothing, Nothing)
            id = f.ID
        End Using
        Using f As New Inventory
            f.ID = id
            f.Edit = True
            f.Show()
            Dim g As DataGridView = Grid(f.history, "metroDatagridview1")
            ' The item is saved with 42 in stock and no purchases. The last history row's balance,
            ' in cell 4, must still read 42.
            Assert.Equal(42, CInt(g.Rows(g.Rows.Count - 1).Cells(4).Value))
            Assert.Equal(42D, xVal(f.textBox6.Text))
        End Using
    End Sub

    <Fact>
    Public Sub SecondProfilesBasePriceIsShownAndKeptBySave()
        ' Soap has a base unit, Rope none
        PosDb.Run("INSERT INTO price_profile (id, profile) VALUES (1, 'Retail'), (2, 'Wholesale');" &
                  "INSERT INTO items (id, i_name, base_unit, up) VALUES (7001, 'Soap', 1, 5), (7002, 'Rope', NULL, 5);" &
                  "INSERT INTO profile_basic (items_id, price_profile_id, min_price, up) VALUES (7001, 1, 0, 5), (7001, 2, 3, 4), (7002, 1, 0, 5), (7002, 2, 3, 4);")
        ' Both items must behave alike, with and without a base unit.
        For Each id As Integer In {7001, 7002}
            Using f As New Inventory
                f.ID = id
                f.Edit = True
                f.Show()
                ' Row 1 of the profile list is the second profile, whose stored up is 4 and
                ' min_price is 3.
                f.pricing.Profile_List.CurrentCell = f.pricing.Profile_List.Rows(1).Cells(1)
                Assert.Equal(4D, xVal(f.pricing.textBox7.Text))
                f.Button1Click(Nothing, Nothing)
                Assert.True(f.OK)
            End Using
            Assert.Equal(4D, Num("SELECT up FROM profile_basic WHERE price_profile_id=2 AND items_id=" & id))
            Assert.Equal(3D, Num("SELECT min_price FROM profile_basic WHERE price_profile_id=2 AND items_id=" & id))
        Next
    End Sub

    <Fact>
    Public Sub ClosedCountSetsStockAndExpiryBatchesAndListsClosedUnderItsEmployee()
        PosDb.Run("DELETE FROM employee; DELETE FROM contacts; INSERT INTO employee (id, empname) VALUES (1, 'Ann Clerk'); INSERT INTO contacts (id, cname, supplier) VALUES (1, 'Acme Wholesale', 1);" &
                  "INSERT INTO items (id, code, i_name, qoh, has_exp_date) VALUES (7001, 'S1', 'Soap', 12, 0), (7002, 'M1', 'Milk', 9, 1);" &
                  "INSERT INTO item_expiry (item_id, exp_date, qty) VALUES (7002, '2030-01-01', 5), (7002, '2031-01-01', 4);")
        ' AddCountList creates the count header, and its ID opens the count in Counting.
        Dim a As New AddCountList
        a.Show()
        a.textBox1.Text = "Year end"
        CType(a.Controls.Find("button1", True)(0), Button).PerformClick()
        Assert.True(a.OK)
        Dim id As Integer = a.ID
        a.Dispose()

        Using f As New Counting
            f.ID = id
            f.Edit = True
            f.Show()
            Dim rowOf = Function(n As Integer) f.dataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(x) CInt(x.Cells(0).Value) = n).Index
            ' Cell 4 holds the counted quantity. Soap is counted at 10 against its 12 on hand.
            f.dataGridView1.Rows(rowOf(7001)).Cells(4).Value = "10"
            ' Milk is counted batch by batch: 3 left of the 2030 batch, 4 of the 2031 one
            Using da3 As New DialogAnswer(Of Exp_product_Counting)(Sub(x)
                                                                Dim eg As DataGridView = Grid(x)
                                                                eg.Rows(0).Cells(2).Value = "3"
                                                                eg.Rows(1).Cells(2).Value = "4"
                                                                x.Button2Click(Nothing, Nothing)
                                                            End Sub)
                f.CountExpiry(rowOf(7002))
            End Using
            Assert.Equal("7", f.dataGridView1.Rows(rowOf(7002)).Cells(4).Value)
            ' Saving asks for confirmation, which is answered with Ok.
            Using da4 As New DialogAnswer(Of confirm)(Sub(x)
                                                   x.Ok = True
                                                   x.Close()
                                               End Sub)
                f.Button2Click(Nothing, Nothing)
            End Using
            Assert.True(f.OK)
        End Using
        Assert.Equal(10D, Num("SELECT qoh FROM items WHERE id=7001"))
        Assert.Equal(7D, Num("SELECT qoh FROM items WHERE id=7002"))
        Assert.Equal(3D, Num("SELECT qty FROM item_expiry WHERE item_id=7002 AND exp_date='2030-01-01'"))
        Assert.Equal(4D, Num("SELECT qty FROM item_expiry WHERE item_id=7002 AND exp_date='2031-01-01'"))
        ' itemcounting keeps the quantity on hand before the count (12), while items takes the
        ' counted 10.
        Assert.Equal(12D, Num("SELECT qoh FROM itemcounting WHERE cid=" & id & " AND itemid=7001"))

        Dim l As New CountList
        ' The search term matches the employee name. Cell 2 is the count's total, 10 + 7 = 17.
        l.Reload(1, "ann")
        Assert.Equal("Ann Clerk", Grid(l).Rows(0).Cells(3).Value)
        Assert.Equal("Closed", Grid(l).Rows(0).Cells(5).Value)
        Assert.Equal(17D, xVal(Grid(l).Rows(0).Cells(2).Value))
    End Sub

    <Fact>
    Public Sub ExpiryCountOpenedAgainWithADateTwiceKeepsTheirSum()
        PosDb.Run("INSERT INTO items (id, i_name, has_exp_date) VALUES (7002, 'Milk', 1); INSERT INTO item_expiry (item_id, exp_date, qty) VALUES (7002, '2030-01-01', 5);")
        ' Result carries two entries for the same date with counted parts 3 and 2. They must merge
        ' into one entry counted at 5 against the stored 5.00, and Total must also be 5.
        Using x As New Exp_product_Counting With {.ID = 7002, .Result = "2030-01-01:5:3:1|2030-01-01:5:2:0"}
            x.Show()
            x.Button2Click(Nothing, Nothing)
            Assert.Equal("2030-01-01:5.00:5:1", x.Result)
            Assert.Equal(5D, x.Total)
        End Using
    End Sub

    <Fact>
    Public Sub CountListPagingKeepsTheSearch()
        ' There are twenty-five "alpha" counts and five "beta" counts.
        PosDb.Run("INSERT INTO itemcount (countdate, comment) SELECT NOW() - INTERVAL seq DAY, 'alpha' FROM seq_1_to_25;" &
                  "INSERT INTO itemcount (countdate, comment) SELECT NOW() - INTERVAL seq HOUR, 'beta' FROM seq_1_to_5;")
        Dim l As New CountList
        CType(l.Controls.Find("textBox1", True)(0), TextBox).Text = "alpha"
        l.Reload(1, "alpha")
        ' Page 1 holds 20 of the 25 matches.
        Assert.Equal(20, Grid(l).Rows.Count)
        ' No search term is passed here, so the 5 remaining rows can all be "alpha" only if the
        ' list reuses the search from its text box.
        l.Reload(2) ' as pagination calls it
        Dim g As DataGridView = Grid(l)
        Assert.Equal(5, g.Rows.Count)
        Assert.All(g.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("alpha", r.Cells(4).Value))
    End Sub

    <Fact>
    Public Sub CountIsDeletedFromItsRowMenu()
        PosDb.Run("INSERT INTO itemcount (id, countdate, comment, status) VALUES (7001, NOW(), 'a', 0), (7002, NOW() - INTERVAL 1 DAY, 'b', 0);" &
                  "INSERT INTO itemcounting (cid, itemid, qty) VALUES (7001, 1, 2), (7002, 1, 3);")
        Dim l As New CountList
        l.Reload(1, "")
        ' Row 0 is expected to be 7001, the newer count. Yes answers the delete confirmation.
        Using da As New DialogAnswerer(AddressOf Yes)
            RightClick(Grid(l), 0, "Delete")
        End Using
        ' the count under the mouse goes with its lines; the other stays
        Assert.Equal("7002", Dlookup("GROUP_CONCAT(id)", "itemcount", "").ToString)
        Assert.Equal("7002", Dlookup("GROUP_CONCAT(cid)", "itemcounting", "").ToString)
    End Sub

    <Fact>
    Public Sub VariantValueIsEditedAndVariantDeletedFromTheirRowMenus()
        PosDb.Run("DELETE FROM variant; DELETE FROM variant_value; INSERT INTO variant (var_id, var_name) VALUES (7001, 'Size');" &
                  "INSERT INTO variant_value (val_id, value, variant_var_id) VALUES (7001, 'S', 7001), (7002, 'M', 7001);")
        Dim shown As String = ""
        ' The answers nest. Opening Variant Values runs da1, whose right click on row 1 ("M")
        ' opens AddVariantValue inside that dialog's loop, where da2 renames it. da1 then presses
        ' button1.
        Using f As New Select_Variant,
              da1 As New DialogAnswer(Of variant_values)(Sub(v)
                                                          RightClick(Grid(v), 1, "Edit Value")
                                                          CType(v.Controls.Find("button1", True)(0), Button).PerformClick()
                                                      End Sub),
              da2 As New DialogAnswer(Of AddVariantValue)(Sub(a)
                                                           shown = a.value
                                                           a.Controls.Find("textBox1", True)(0).Text = "Medium"
                                                           CType(a.Controls.Find("button1", True)(0), Button).PerformClick()
                                                       End Sub)
            f.Show()
            Dim g As DataGridView = Grid(f)
            ' The grid fills after Show returns, so messages are pumped until rows appear or 10 s
            ' pass.
            Dim loaded = Sub()
                             Dim t As Date = Now.AddSeconds(10)
                             While g.Rows.Count = 0 AndAlso Now < t : Application.DoEvents() : End While
                         End Sub
            loaded()
            RightClick(g, 0, "Variant Values")
            Assert.Equal("M", shown)
            Assert.Equal("Medium", Dlookup("value", "variant_value", "val_id=7002").ToString)
            loaded()
            Using da3 As New DialogAnswerer(AddressOf Yes)
                RightClick(g, 0, "Delete Variant")
            End Using
        End Using
        ' Deleting the variant must also remove its values.
        Assert.Equal(0, Dcount("variant", ""))
        Assert.Equal(0, Dcount("variant_value", ""))
    End Sub

    <Fact>
    Public Sub VariantValueEditedOnTheCurrentRowIsKeptAndOneDeletedIsGoneOnSave()
        PosDb.Run("DELETE FROM variant_value; INSERT INTO variant_value (val_id, value, variant_var_id) VALUES (7001, 'S', 7001), (7002, 'M', 7001);")
        Using v As New variant_values With {.varID = 7001}
            v.Show()
            Using da As New DialogAnswerer(AddressOf Yes)
                ' Deleting row 0 removes "S", so row 0 then holds "M".
                RightClick(Grid(v), 0, "Delete Value")
            End Using
            ' the row that is current, its cell in edit as Mono's right click leaves it
            Dim g As DataGridView = Grid(v)
            g.CurrentCell = g.Rows(0).Cells(1)
            g.BeginEdit(True)
            Using da As New DialogAnswer(Of AddVariantValue)(Sub(a)
                                                                a.Controls.Find("textBox1", True)(0).Text = "Medium"
                                                                CType(a.Controls.Find("button1", True)(0), Button).PerformClick()
                                                            End Sub)
                RightClick(g, 0, "Edit Value")
            End Using
            ' Save takes the focus, as its click does
            Dim save As Button = CType(v.Controls.Find("button1", True)(0), Button)
            ' Focusing Save first ends the open cell edit, as a real click would, before the
            ' values are stored.
            save.Focus()
            save.PerformClick()
        End Using
        Assert.Equal("Medium", Dlookup("value", "variant_value", "variant_var_id=7001").ToString)
        ' Of the two values, only the edited one is left.
        Assert.Equal(1, Dcount("variant_value", ""))
    End Sub

    <Fact>
    Public Sub ExpiredItemsListsOnlyPastBatchesWithStock()
        PosDb.Run("INSERT INTO items (id, i_name) VALUES (7001, 'Milk');" &
                  "INSERT INTO item_expiry (item_id, exp_date, qty) VALUES (7001, '2001-01-01', 2), (7001, '2002-01-01', 0), (7001, '2099-01-01', 6);")
        Using f As New expiredItems
            f.Show()
            ' Only the 2001 batch qualifies. The 2002 batch has no stock, and the 2099 batch has
            ' not expired.
            Assert.Equal(1, f.dataGridView1.Rows.Count)
            Assert.Equal("2001-01-01", f.dataGridView1.Rows(0).Cells(2).Value)
            CType(f.Controls.Find("button1", True)(0), Button).PerformClick()
            Assert.True(f.OK)
        End Using
    End Sub

    <Fact>
    Public Sub ExpiryIndicatorShowsTheCountAndItsMenuOpensTheList()
        PosDb.Run("INSERT INTO items (id, i_name) VALUES (7001, 'Milk');" &
                  "INSERT INTO item_expiry (item_id, exp_date, qty) VALUES (7001, '2001-01-01', 2), (7001, '2002-01-01', 3);")
        Using mf As MainForm = fx.NewMainForm()
            Dim lbl As Label = CType(mf.Controls.Find("ExpiredLabel", True)(0), Label)
            ' A control's Visible reads false while its parent is hidden, so the label is detached
            ' to report its own flag.
            lbl.Parent.Controls.Remove(lbl) ' so that Visible is its own, MainForm being unshown
            mf.GetExpiredItemsNumber()
            mf.ExpiryTimerTick(Nothing, Nothing)
            Assert.True(lbl.Visible)
            ' The count shown is 2 + 3 = 5 expired units.
            Assert.StartsWith("5 ", lbl.Text)
            ' its menu's Expired Items opens the list; once none are left the indicator hides
            Dim listed As Integer = -1
            Using da As New DialogAnswer(Of expiredItems)(Sub(x)
                                                             listed = x.dataGridView1.Rows.Count
                                                             ' All stock is zeroed before the list closes, so the
                                                             ' next tick finds nothing to show.
                                                             PosDb.Run("UPDATE item_expiry SET qty = 0;")
                                                             CType(x.Controls.Find("button1", True)(0), Button).PerformClick()
                                                         End Sub)
                lbl.ContextMenuStrip.Items(0).PerformClick()
            End Using
            Assert.Equal(2, listed)
            mf.ExpiryTimerTick(Nothing, Nothing)
            Assert.False(lbl.Visible)
            ' Once detached, the label is no longer disposed with the form and must be disposed
            ' here.
            lbl.Dispose()
        End Using
    End Sub
End Class
