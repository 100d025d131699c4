Imports System.Windows.Forms
Imports POS5

''' <summary>
''' Collection("db") puts these tests in xUnit's db collection, so they run one at a time against
''' the shared PosDb fixture and never in parallel with the other database test classes.
''' </summary>
<Collection("db")>
Public Class PurchaseTests
    Private ReadOnly fx As PosDb

    Public Sub New(ByVal fx As PosDb)
        Me.fx = fx
        fx.Use()
        ' Each test starts from the same rows: the contact, sale, purchase and batch tables are
        ' emptied, and a pen (cost 8, price 12.50, 10 in stock) and a dated milk item (cost 1,
        ' none in stock) are inserted. Expected quantities below are traced from these.
        PosDb.Run("DELETE FROM items; DELETE FROM contacts; DELETE FROM sales_orders; DELETE FROM sales; DELETE FROM purchase_orders; DELETE FROM purchases; DELETE FROM item_expiry;" &
                  "INSERT INTO items (id, code, i_name, item_type, cp, up, qoh, has_exp_date) VALUES (1,'A1','Pen',0,8,12.50,10,0),(4,'D4','Milk',0,1,3,0,1);")
        ' The DB_Module values are shared by every test, so the constructor sets the employee,
        ' role and store mode again rather than relying on what an earlier test left.
        DB_Module.EmpID = 1
        DB_Module.Emprole = 1
        DB_Module.MultiStore = False
        DB_Module.CheckQoH = False
    End Sub

    ''' <summary>
    ''' Returns whatever SaveContact returns: the tests treat a positive value as the new contact's
    ''' id and 0 as a refused save. The other flag is set through checkBox3 on the page's _flag
    ''' part.
    ''' </summary>
    Private Shared Function AddContact(ByVal page As customers, ByVal name As String, Optional ByVal other As Boolean = False) As Integer
        page.NewContact()
        page.textBox2.Text = name
        page._flag.checkBox3.Checked = other
        Return page.SaveContact()
    End Function

    <Fact>
    Public Sub CustomerAddedFoundBySearchAndPaged()
        ' ItemsPerPage is shared state. Saving it here and restoring it in Finally keeps the page
        ' size of 2 from leaking into later tests, even when an assertion fails.
        Dim per As Integer = ItemsPerPage
        ItemsPerPage = 2
        Try
            Dim h As New CustomersHolder
            Dim c As customers = h._customer
            For Each n As String In {"Ann", "Bob", "Cid"}
                Assert.True(AddContact(c, n) > 0)
            Next
            Assert.Equal(3, SDS.Tables("customers").Rows.Count)
            ' LoadCustomers takes a search text, a contact id to select (-1 for none) and a page
            ' number. The search "bo" matches only the second name.
            c.LoadCustomers("bo", -1, 1)
            Assert.Equal("Bob", c.Rows.Rows(0)("name").ToString)
            Assert.Equal(1, c.Rows.Rows.Count)
            ' With two per page, page 2 of three contacts holds only the third contact.
            c.LoadCustomers("", -1, 2)
            Assert.Equal(1, c.Rows.Rows.Count)
            Assert.Equal("Cid", c.Rows.Rows(0)("name").ToString)
            ' edited: made inactive, it leaves the cache the sale page reads
            c.LoadCustomers("", CInt(c.Rows.Rows(0)("id")), 2)
            c.checkBox1.Checked = False
            c.SaveContact()
            ' The cache falls to 2 while the contacts table keeps 3 rows, so inactivating a
            ' contact hides it but does not delete it.
            Assert.Equal(2, SDS.Tables("customers").Rows.Count)
            Assert.Equal(3D, Num("SELECT COUNT(*) FROM contacts"))
            ' an empty name is refused
            Using New DialogAnswerer(Sub(f) f.Close())
                Assert.Equal(0, AddContact(c, " "))
            End Using
        Finally
            ItemsPerPage = per
        End Try
    End Sub

    <Fact>
    Public Sub SupplierAddedFoundBySearchAndPaged()
        Dim h As New SuppliersHolder
        Dim s As suppliers = h._Supplier
        ' Passing True ticks the flag that makes this contact a supplier.
        Dim id As Integer = AddContact(s, "Acme", True)
        AddContact(s, "Bolt")
        ' This contact is saved from a customers page without the flag, so it must not appear in
        ' the supplier list below.
        AddContact(New customers, "Walk-in")
        ' Page 0 with an empty search lists both suppliers and leaves out the plain customer.
        s.LoadSuppliers("", -1, 0)
        Assert.Equal(2, s.Rows.Rows.Count)
        s.LoadSuppliers("acm", -1, 1)
        Assert.Equal(id, CInt(s.Rows.Rows(0)("id")))
        Assert.Equal(2, SDS.Tables("supplier").Rows.Count)
        ' Person_supplier's flag made Acme a customer as well
        Assert.Equal(2, SDS.Tables("customers").Rows.Count)
    End Sub

    <Fact>
    Public Sub PurchaseOfTwoItemsRaisesStockAndWritesOrderAndLines()
        Dim h As New PurchaseHolder
        Dim p As purchase = h._purchase
        Assert.True(p.ScanItem("A1"))
        Assert.True(p.ScanItem("D4"))
        p.panel1.Controls.Cast(Of sitem).First(Function(l) l.ID = 4).qty.Text = "6"
        ' The total is summed from cost prices, not selling prices: 1 pen × 8 + 6 milk × 1 = 14.
        Assert.Equal(14D, xVal(p.label2.Text))
        ' SaveRec(True) holds the purchase. The held list shows it, and the pen's stock stays at
        ' 10 until it is paid.
        Assert.True(p.SaveRec(True))
        h.Switch(4)
        Assert.Equal(1, h._held.Rows.Rows.Count)
        Assert.Equal(10D, Num("SELECT qoh FROM items WHERE id = 1"))
        ' Switch(1, id) reopens the held purchase on the purchase page together with its lines.
        h.Switch(1, p.LastRecID)
        ' the batch date is given when the held purchase is paid
        p.panel1.Controls.Cast(Of sitem).First(Function(l) l.ID = 4).ExpDate.Value = New Date(2031, 5, 1)
        Assert.True(p.SaveRec(False, 14))
        Dim id As Integer = p.LastRecID
        ' Paying raises stock by the line quantities: pen 10 → 11 and milk 0 → 6. The milk's 6 are
        ' recorded as a batch tied to this purchase id.
        Assert.Equal(11D, Num("SELECT qoh FROM items WHERE id = 1"))
        Assert.Equal(6D, Num("SELECT qoh FROM items WHERE id = 4"))
        Assert.Equal(6D, Num("SELECT qty FROM item_expiry WHERE item_id = 4 AND exp_date = '2031-05-01' AND purchase_id = " & id))
        Assert.Equal("purchase", QueryTable("SELECT trans_type FROM purchase_orders WHERE id = " & id).Rows(0)(0).ToString)
        Assert.Equal(14D, Num("SELECT total FROM purchase_orders WHERE id = " & id))
        Assert.Equal(2D, Num("SELECT COUNT(*) FROM purchases WHERE rec_id = " & id))
        ' The stored purchase line keeps the item's cost price of 8.
        Assert.Equal(8D, Num("SELECT cp FROM purchases WHERE items_id = 1"))
        Assert.Equal(0D, Num("SELECT COUNT(*) FROM sales_orders"))
    End Sub

    <Fact>
    Public Sub WideDatedLineShowsItsDateClearOfTheDescriptionAndKeepsIt()
        ' The 1600 width and the panel's font reproduce the layout in which the date picker could
        ' cover the description.
        Dim h As New PurchaseHolder With {.Width = 1600}
        ' the page sits in the main window's panel (MainForm.ChangeMenu), whose font the lines take
        Dim page As New Panel With {.Font = New Drawing.Font("Segoe UI Light", 8.25!)}
        page.Controls.Add(h)
        Dim p As purchase = h._purchase
        Assert.True(p.ScanItem("D4"))
        Dim l As sitem = p.panel1.Controls.Cast(Of sitem).Single()
        Assert.False(l.ExpDate.Bounds.IntersectsWith(l.Item_Description.Bounds))
        l.ExpDate.Value = New Date(2032, 2, 3)
        ' SaveRec(False, 1) pays 1, the milk's cost, and the date set on the line must reach the
        ' batch row.
        Assert.True(p.SaveRec(False, 1))
        Assert.Equal(1D, Num("SELECT qty FROM item_expiry WHERE exp_date = '2032-02-03' AND purchase_id = " & p.LastRecID))
    End Sub

    <Fact>
    Public Sub PastMonthKeyedOnALinesExpiryDateIsRefused()
        Dim h As New PurchaseHolder
        Assert.True(h._purchase.ScanItem("D4"))
        Dim d As DateTimePicker = h._purchase.panel1.Controls.Cast(Of sitem).Single().ExpDate
        ' the user's keys: Right to the year, Right to the month, Down a month back
        For Each k As Keys In {Keys.Right, Keys.Right, Keys.Down}
            ' OnKeyDown is protected on Control, so it is called by reflection to feed the picker
            ' the same key presses a user would make.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d, {New KeyEventArgs(k)})
        Next
        ' The picker starts at tomorrow. Stepping the month back would give a past date, so the
        ' value must come out unchanged.
        Assert.Equal(Today.AddDays(1), d.Value)
    End Sub

    <Fact>
    Public Sub ContactHistoryListsItsSaleAndPurchase()
        Dim c As New customers
        Dim id As Integer = AddContact(c, "Both", True)
        ' LoadData refills the customers and supplier caches, so the LoadContact calls on the sale
        ' and purchase pages can offer the new contact in their combo boxes.
        LoadData("contacts", "customers", "customer = true and active = true", "cname", "id, cname")
        LoadData("contacts", "supplier", "supplier = true and active = true", "cname", "id, cname")
        Dim s As New sale
        s.LoadContact()
        s.comboBox1.SelectedValue = id
        ' "1" finds the pen by id. The sale is paid at its price of 12.5 and the purchase below at
        ' its cost of 8.
        s.ScanItem("1")
        Assert.True(s.SaveRec(False, 12.5D))
        Dim p As New purchase
        p.LoadContact()
        p.comboBox1.SelectedValue = id
        p.ScanItem("1")
        Assert.True(p.SaveRec(False, 8))
        c.LoadCustomers("", id, 1)
        Dim g As DataGridView = c._history.Controls.Find("dataGridView1", True)(0)
        Assert.Equal(2, g.Rows.Count)
        ' Column 1 of the history grid holds the transaction type. Sorting makes the check
        ' independent of row order.
        Dim types = g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString).OrderBy(Function(x) x).ToList()
        Assert.Equal({"purchase", "sale"}, types)
        ' a right click on the purchase row, View Detail: SaleHistory shows that purchase
        Dim shown As String = "", price As Decimal = 0
        ' The handler runs when the detail form opens. It records the form's type, id and first
        ' line price, then closes the form so that RightClick returns.
        Using da As New DialogAnswer(Of SaleHistory)(Sub(d)
                                                      shown = d.transType & d.ID
                                                      price = CDec(d.Rows.Rows(0)("price"))
                                                      d.Close()
                                                  End Sub)
            RightClick(g, g.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value = "purchase").Index, "View Detail")
        End Using
        Assert.Equal("purchase" & p.LastRecID, shown)
        ' 8 is the pen's cost price, so the detail of a purchase shows purchase prices, not the
        ' 12.50 selling price.
        Assert.Equal(8D, price)
    End Sub

    <Fact>
    Public Sub MoveInSavedListedThenReceivedRaisesMainStockOnce()
        ' Location 1 starts with 10 pens in items_qty, and location 2 is the only other store, the
        ' source of the move.
        PosDb.Run("DELETE FROM locations WHERE id <> 1; DELETE FROM items_qty; INSERT INTO locations (id, storename, address) VALUES (2,'Shop','Street'); INSERT INTO items_qty VALUES (1, 1, 10);")
        MultiStore = True
        Dim h As New PurchaseHolder
        Dim m As MoveOut = h._MoveOut
        Dim main As String = "SELECT lqoh FROM items_qty WHERE itemid = 1 AND locid = 1"
        Try
            ' Switch(5) opens the MoveOut page hosted by the purchase holder.
            h.Switch(5)
            Using New DialogAnswerer(Sub(f) f.Close())
                ' from the one other store into location 1
                SalesTests.Scan(m, "A1", "A1")
                ' Saving only drafts the move, so location 1's stock stays at 10.
                m.ComboButton1ClickX(Nothing, Nothing)
                Assert.Equal(10D, Num(main))
                ' Switch(3, -1, True) lists the move-ins, and the draft shows its source store and
                ' Draft status.
                h.Switch(3, -1, True)
                Assert.Equal("Shop|Draft", h._held.Rows.Rows(0)("store").ToString & "|" & h._held.Rows.Rows(0)("status").ToString)
                Dim id As Integer = CInt(h._held.Rows.Rows(0)("id"))
                ' The same move-in is opened and received twice. Stock must reach 12 (10 plus the
                ' two scanned pens) on the first pass and stay at 12 on the second, so a repeat
                ' receive adds nothing.
                For i As Integer = 1 To 2
                    h._held.dataGridView1.CurrentCell = h._held.dataGridView1.Rows(0).Cells(0)
                    h._held.Button2Click(Nothing, Nothing)
                    Assert.Equal(2, SalesTests.Lines(m))
                    Dim receive As ComboButton = SettingsTests.Ctl(m, "comboButton1")
                    receive.CMS.Items(0).PerformClick()
                    ' held = 0 marks the move-in as received.
                    Assert.Equal(0D, Num("SELECT held FROM purchase_orders WHERE id = " & id))
                    Assert.Equal(12D, Num(main))
                    Assert.Equal(12D, Num("SELECT qoh FROM items WHERE id = 1"))
                    h.Switch(3, -1, True)
                Next
            End Using
        Finally
            MultiStore = False
        End Try
    End Sub

    <Fact>
    Public Sub ReturnedKitLineOfAMoveInLowersItsComponentsWhenReceived()
        ' The kit (item 5) holds 2 pens per unit, and order 9 is a held move into location 1 with
        ' one kit line.
        PosDb.Run("DELETE FROM locations WHERE id <> 1; DELETE FROM items_qty; DELETE FROM kititem_items; INSERT INTO locations (id, storename) VALUES (2,'Shop');" &
                  "INSERT INTO items (id, code, i_name, item_type) VALUES (5,'K1','Kit',2); INSERT INTO kititem_items (items_id, kititem_id, qty) VALUES (5, 1, 2);" &
                  "INSERT INTO purchase_orders (id, supp_id, `date`, total, held, trans_type, locid) VALUES (9, 2, NOW(), 9, TRUE, 'move', 1);" &
                  "INSERT INTO purchases (items_id, description, qty, cp, amount, rec_id, ki, ext_qty) VALUES (5, 'Kit', 1, 9, 9, 9, TRUE, 1);")
        MultiStore = True
        Dim h As New PurchaseHolder
        Dim m As MoveOut = h._MoveOut
        Try
            Using New DialogAnswerer(Sub(f) f.Close())
                h.Switch(3, -1, True)
                h._held.dataGridView1.CurrentCell = h._held.dataGridView1.Rows(0).Cells(0)
                h._held.Button2Click(Nothing, Nothing)
                ' Button2Click on the single line turns it into a return line, as the test name
                ' states.
                CType(SettingsTests.Ctl(m, "panel1"), Panel).Controls.OfType(Of sItem).Single().Button2Click(Nothing, Nothing)
                CType(SettingsTests.Ctl(m, "comboButton1"), ComboButton).CMS.Items(0).PerformClick()
            End Using
            Assert.Equal(0D, Num("SELECT held FROM purchase_orders WHERE id = 9"))
            ' Receiving the returned kit takes 1 × 2 pens out of stock: 10 → 8.
            Assert.Equal(8D, Num("SELECT qoh FROM items WHERE id = 1"))
        Finally
            MultiStore = False
        End Try
    End Sub

    <Fact>
    Public Sub MoveInsListOnlyMovesIntoLocation1()
        ' MoveOut's finalize writes the move in with locid = its destination; one saved on this page keeps location 1
        PosDb.Run("DELETE FROM locations WHERE id <> 1; INSERT INTO locations (id, storename) VALUES (2,'Shop');" &
                  "INSERT INTO purchase_orders (id, supp_id, `date`, total, held, trans_type, locid) VALUES (1, 1, NOW(), 8, FALSE, 'move', 2), (2, 2, NOW(), 8, TRUE, 'move', 1);")
        MultiStore = True
        Try
            Dim h As New PurchaseHolder
            h.Switch(3, -1, True)
            Assert.Equal({2}, h._held.Rows.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("id"))))
        Finally
            MultiStore = False
        End Try
    End Sub
End Class
