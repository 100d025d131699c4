Imports System.Windows.Forms
Imports POS5

<Collection("db")>
Public Class SalesTests
    Private ReadOnly fx As PosDb

    Public Sub New(ByVal fx As PosDb)
        Me.fx = fx
        fx.Use()
        ' Seed rows: a pen (price 12.50, 10 in stock), ink (price 4, 5 in stock), an item with no
        ' stock, milk with one batch of 5 that has no purchase id, and a kit (item_type 2).
        ' Location 2 is the other store.
        PosDb.Run("DELETE FROM items; DELETE FROM sales_orders; DELETE FROM sales; DELETE FROM purchase_orders; DELETE FROM purchases; DELETE FROM item_expiry; DELETE FROM locations WHERE id <> 1;" &
                  "INSERT INTO items (id, code, i_name, item_type, cp, up, qoh, has_exp_date) VALUES (1,'A1','Pen',0,8,12.50,10,0),(2,'B2','Ink',0,2,4,5,0),(3,'C3','Empty',0,1,2,0,0),(4,'D4','Milk',0,1,3,5,1),(5,'K1','Kit',2,1,9,0,0);" &
                  "INSERT INTO item_expiry (item_id, exp_date, qty) VALUES (4,'2030-01-01',5);" &
                  "INSERT INTO locations (id, storename, address) VALUES (2,'Shop','Street');")
        DB_Module.EmpID = 1
        DB_Module.Emprole = 1
        DB_Module.MultiStore = False
        ' Stock checks are on here, unlike in the purchase tests, so sales and moves refuse more
        ' than is in stock.
        DB_Module.CheckQoH = True
        DB_Module.CheckMoveQoH = True
    End Sub

    ''' <summary>
    ''' Returns the first line whose ID matches, and throws if the item was never scanned.
    ''' </summary>
    Private Shared Function LineOf(ByVal s As sale, ByVal id As Integer) As sitem
        Return s.panel1.Controls.Cast(Of sitem).First(Function(l) l.ID = id)
    End Function

    <Fact>
    Public Sub CashSaleOfTwoItemsLowersStockAndWritesOrderAndLines()
        Dim h As New SalesHolder
        Dim s As sale = h._sale
        Assert.True(s.ScanItem("A1"))
        ' "2" finds the ink by id, just as "A1" finds the pen by code.
        Assert.True(s.ScanItem("2"))
        LineOf(s, 2).qty.Text = "3"
        ' 12.50 + 3 × 4 = 24.50.
        Assert.Equal(24.5D, xVal(s.label2.Text))
        ' Paid 30, with change of 30 − 24.5 = 5.5.
        Assert.True(s.SaveRec(False, 30, 0, 5.5D))
        ' Stock falls by the sold quantities: pen 10 → 9 and ink 5 → 2.
        Assert.Equal(9D, Num("SELECT qoh FROM items WHERE id = 1"))
        Assert.Equal(2D, Num("SELECT qoh FROM items WHERE id = 2"))
        Dim o As DataTable = QueryTable("SELECT * FROM sales_orders")
        Assert.Equal(1, o.Rows.Count)
        Assert.Equal(24.5D, CDec(o.Rows(0)("total")))
        Assert.Equal(30D, CDec(o.Rows(0)("amt_paid")))
        Assert.False(CBool(o.Rows(0)("held")))
        Assert.Equal("sale", o.Rows(0)("trans_type").ToString)
        Assert.Equal(2D, Num("SELECT COUNT(*) FROM sales WHERE rec_id = " & s.LastRecID))
        ' The amount is 3 × 4 = 12, and ext_qty keeps the quantity of 3.
        Assert.Equal(12D, Num("SELECT amount FROM sales WHERE items_id = 2"))
        Assert.Equal(3D, Num("SELECT ext_qty FROM sales WHERE items_id = 2"))
        ' the paid receipt is listed and its lines are in Sale Lines
        h.Switch(3)
        Assert.Equal(1, h._held.Rows.Rows.Count)
        h.Switch(2)
        Assert.Equal(2, h._allsale.Rows.Rows.Count)
    End Sub

    <Fact>
    Public Sub BranchSaleIsStoredWithTheSignedInStoreAndCountedOnItsDashboard()
        ' MultiStore and Locations are shared state, and the Finally block restores them.
        MultiStore = True
        Locations = "2"
        myTime = Date.Now
        Try
            Dim s As New sale
            s.ScanItem("1")
            Assert.True(s.SaveRec(False, 12.5D))
            ' The order takes the signed-in store, location 2.
            Assert.Equal(2D, Num("SELECT locid FROM sales_orders WHERE id = " & s.LastRecID))
            Dim d As New dashboard
            d.SetSettings()
            Assert.Equal("1|12.50", d.SalesLabel.Text & "|" & d.SalesTotalLabel.Text)
        Finally
            MultiStore = False
            Locations = "1"
        End Try
    End Sub

    <Fact>
    Public Sub HeldSaleIsListedReopenedAndPaidOnce()
        Dim h As New SalesHolder
        Dim s As sale = h._sale
        s.ScanItem("1")
        ' A held save writes the order but leaves the stock at 10.
        Assert.True(s.SaveRec(True))
        Dim id As Integer = s.LastRecID
        ' NewSale clears the page, so reopening has to reload the lines from the database.
        s.NewSale()
        Assert.Equal(10D, Num("SELECT qoh FROM items WHERE id = 1"))
        h.Switch(4)
        Assert.Equal(id, CInt(h._held.Rows.Rows(0)("id")))
        h.Switch(1, id)
        Assert.Equal(id, s.recID)
        Assert.Equal(1, s.panel1.Controls.Count)
        Assert.True(s.SaveRec(False, 12.5D))
        ' Paying the reopened sale updates the held order in place: there is still one order with
        ' one line and held = 0, and only now does the pen's stock fall from 10 to 9.
        Assert.Equal(1D, Num("SELECT COUNT(*) FROM sales_orders"))
        Assert.Equal(0D, Num("SELECT held FROM sales_orders WHERE id = " & id))
        Assert.Equal(1D, Num("SELECT COUNT(*) FROM sales WHERE rec_id = " & id))
        Assert.Equal(9D, Num("SELECT qoh FROM items WHERE id = 1"))
        ' a paid receipt opens read-only: nothing more can be saved on it
        h.Switch(1, id)
        Assert.True(s.ViewOnly)
        Assert.False(s.SaveRec(False))
    End Sub

    <Fact>
    Public Sub ReturnLineAddsStockBack()
        Dim h As New SalesHolder
        Dim s As sale = h._sale
        s.ScanItem("1")
        s.ScanItem("4")
        ' Button2Click makes the pen line a return, so the total is 3 − 12.5 = −9.5.
        LineOf(s, 1).Button2Click(Nothing, Nothing)
        Assert.Equal(3D - 12.5D, xVal(s.label2.Text))
        Assert.True(s.SaveRec(False))
        ' The returned pen goes back into stock, 10 → 11, and its line is stored with qty −1.
        Assert.Equal(11D, Num("SELECT qoh FROM items WHERE id = 1"))
        Assert.Equal(-1D, Num("SELECT qty FROM sales WHERE items_id = 1"))
        ' the sold expiry item came out of its batch
        Assert.Equal(4D, Num("SELECT qty FROM item_expiry WHERE item_id = 4"))
        Assert.Equal(4D, Num("SELECT qoh FROM items WHERE id = 4"))
    End Sub

    <Fact>
    Public Sub SaleLargerThanItsBatchTakesTheRestFromTheEarliestOtherBatch()
        ' Milk gets 11 in stock across two batches: 5 in the earlier batch and 6 in the later one.
        PosDb.Run("UPDATE items SET qoh = 11 WHERE id = 4; INSERT INTO item_expiry (item_id, exp_date, qty) VALUES (4,'2031-01-01',6);")
        Dim s As New sale
        s.ScanItem("D4")
        ' button6 carries the chosen batch. Selling 8 from the later batch empties its 6, and the
        ' missing 2 come from the earlier batch, 5 → 3.
        LineOf(s, 4).button6.Text = "2031-01-01"
        LineOf(s, 4).qty.Text = "8"
        Assert.True(s.SaveRec(False))
        Assert.Equal(0D, Num("SELECT qty FROM item_expiry WHERE exp_date = '2031-01-01'"))
        Assert.Equal(3D, Num("SELECT qty FROM item_expiry WHERE exp_date = '2030-01-01'"))
    End Sub

    <Fact>
    Public Sub ItemShortOfStockIsRefused()
        Dim h As New SalesHolder
        Using New DialogAnswerer(Sub(f) f.Close())
            ' With no stock, the scan is refused and no line is added. DialogAnswerer closes the
            ' warning.
            Assert.False(h._sale.ScanItem("C3"))
            Assert.Equal(0, h._sale.panel1.Controls.Count)
            ' the last one in stock can be added once
            PosDb.Run("UPDATE items SET qoh = 1 WHERE id = 3")
            Assert.True(h._sale.ScanItem("C3"))
            ' A second scan would need 2 units while only 1 is in stock.
            Assert.False(h._sale.ScanItem("C3"))
            ' MoveOut refuses it too (its stock check was never read)
            Scan(h._MoveOut, "C3")
            Assert.Equal(1, Lines(h._MoveOut))
            Scan(h._MoveOut, "C3")
            Assert.Equal(1, Lines(h._MoveOut))
        End Using
    End Sub

    ''' <summary>Pays s through its payment box; returns the box's receipt and preview ticks as shown (checked, enabled).</summary>
    Private Shared Function Pay(ByVal s As sale) As Boolean()
        ' seen stays Nothing if the payment box never opens.
        Dim seen() As Boolean = Nothing
        Using New DialogAnswer(Of Accept_Pament)(Sub(f)
                                                     Dim r As CheckBox = f.Controls.Find("checkBox1", True)(0), v As CheckBox = f.Controls.Find("checkBox2", True)(0)
                                                     seen = {r.Checked, r.Enabled, v.Checked, v.Enabled}
                                                     r.Checked = False ' no page is printed here
                                                     ' Button1Click accepts the payment, which lets
                                                     ' Button3Click on the sale return.
                                                     f.Button1Click(Nothing, Nothing)
                                                 End Sub)
            s.Button3Click(Nothing, Nothing)
        End Using
        Return seen
    End Function

    <Fact>
    Public Sub PaymentStartsItsReceiptTicksFromTheSettings()
        Dim s As New sale
        ' print after each sale, without asking: the receipt is ticked and can't be changed
        DBSetting(27, "1") : DBSetting(28, "0") : DBSetting(29, "0")
        s.ScanItem("1")
        ' The receipt tick is checked and locked, and the preview tick is unchecked and locked.
        Assert.Equal({True, False, False, False}, Pay(s))
        ' asking before printing leaves both ticks to the cashier
        DBSetting(27, "0") : DBSetting(28, "1") : DBSetting(29, "1")
        s.ScanItem("1")
        Assert.Equal({False, True, True, True}, Pay(s))
        ' Both payments went through, so two paid orders exist.
        Assert.Equal(2D, Num("SELECT COUNT(*) FROM sales_orders WHERE held = FALSE"))
    End Sub

    ''' <summary>
    ''' Counts the controls in MoveOut's panel1 through SettingsTests.Ctl. The function is Friend
    ''' Shared so the purchase tests can reuse it.
    ''' </summary>
    Friend Shared Function Lines(ByVal m As MoveOut) As Integer
        Return CType(SettingsTests.Ctl(m, "panel1"), Panel).Controls.Count
    End Function

    ''' <summary>
    ''' Types each code into the box and sends Enter (character 13) through its KeyPress handler,
    ''' one code at a time.
    ''' </summary>
    Friend Shared Sub Scan(ByVal m As MoveOut, ByVal ParamArray codes() As String)
        For Each code As String In codes
            m.textBox1.Text = code
            m.TextBox1KeyPress(Nothing, New KeyPressEventArgs(ChrW(13)))
        Next
    End Sub

    <Fact>
    Public Sub MoveDraftedThenFinalizedMovesStockOnce()
        Dim h As New SalesHolder
        Dim m As MoveOut = h._MoveOut
        h.Switch(5)
        Dim id As Integer
        Using New DialogAnswerer(Sub(f) f.Close())
            ' a kit is not moved, whatever its code (the scan query's item_type filter)
            Scan(m, "K1")
            Assert.Equal(0, Lines(m))
            ' finalizing a move never saved is refused
            m.LoadRec(0, True)
            Scan(m, "A1", "D4")
            Assert.Equal(2, Lines(m))
            m.moveItems(0)
            Assert.Equal(0D, Num("SELECT COUNT(*) FROM purchases"))
            Assert.Equal(0D, Num("SELECT COUNT(*) FROM sales_orders"))

            ' ComboButton1ClickX saves the move as a draft order, whose id is the highest in
            ' sales_orders.
            m.ComboButton1ClickX(Nothing, Nothing)
            id = CInt(Num("SELECT MAX(id) FROM sales_orders"))
            ' saved twice as a draft: no stock moves, no batch is touched
            m.LoadRec(id, False)
            Assert.Equal(2, Lines(m))
            m.ComboButton1ClickX(Nothing, Nothing)
            Assert.Equal(1D, Num("SELECT held FROM sales_orders WHERE id = " & id))
            ' Draft saves move no stock, so the pen stays at 10 and the milk batch stays at 5.
            Assert.Equal(10D, Num("SELECT qoh FROM items WHERE id = 1"))
            Assert.Equal(5D, Num("SELECT qty FROM item_expiry WHERE item_id = 4 AND purchase_id IS NULL"))

            h.Switch(3, -1, True)
            Assert.Equal("Draft", h._held.Rows.Rows(0)("status").ToString)
            ' LoadRec(id, True) opens the draft for finalizing.
            m.LoadRec(id, True)
            m.moveItems(0)
        End Using
        Assert.Equal(0D, Num("SELECT held FROM sales_orders WHERE id = " & id))
        ' cust_id ends as 2, the id of the only other location.
        Assert.Equal(2D, Num("SELECT cust_id FROM sales_orders WHERE id = " & id))
        ' Finalizing lowers stock once: pen 10 → 9 and milk batch 5 → 4. It also writes the two
        ' lines as purchases, none of them left with rec_id 0.
        Assert.Equal(9D, Num("SELECT qoh FROM items WHERE id = 1"))
        Assert.Equal(4D, Num("SELECT qty FROM item_expiry WHERE item_id = 4 AND purchase_id IS NULL"))
        Assert.Equal(0D, Num("SELECT COUNT(*) FROM purchases WHERE rec_id = 0"))
        Assert.Equal(2D, Num("SELECT COUNT(*) FROM purchases"))
    End Sub

    <Fact>
    Public Sub FinalizedMoveOfAKitLowersItsComponentsAsAPlainItemIsLowered()
        ' Item 5 is a kit of 2 inks per unit, and order 7 is a held move of one kit.
        PosDb.Run("DELETE FROM kititem_items; INSERT INTO kititem_items (items_id, kititem_id, qty) VALUES (5, 2, 2);" &
                  "INSERT INTO sales_orders (id, cust_id, `date`, total, held, trans_type) VALUES (7, 2, NOW(), 9, TRUE, 'move');" &
                  "INSERT INTO sales (items_id, description, qty, up, amount, rec_id, ki, ext_qty) VALUES (5, 'Kit', 1, 9, 9, 7, TRUE, 1);")
        Dim h As New SalesHolder
        Using New DialogAnswerer(Sub(f) f.Close())
            h._MoveOut.LoadRec(7, True)
            h._MoveOut.moveItems(0)
        End Using
        Assert.Equal(0D, Num("SELECT held FROM sales_orders WHERE id = 7"))
        ' Moving 1 kit lowers the ink by 1 × 2: 5 → 3.
        Assert.Equal(3D, Num("SELECT qoh FROM items WHERE id = 2"))
    End Sub

    <Fact>
    Public Sub FinalizedMoveIsNotPostedAgain()
        ' Order 7 is already finalized, since it is stored with held = FALSE.
        PosDb.Run("INSERT INTO sales_orders (id, cust_id, `date`, total, held, trans_type) VALUES (7, 2, NOW(), 8, FALSE, 'move');" &
                  "INSERT INTO sales (items_id, description, qty, up, amount, rec_id, ext_qty) VALUES (1, 'Pen', 1, 8, 8, 7, 1);")
        Dim h As New SalesHolder
        h.Switch(3, -1, True)
        Assert.Equal("Finalized", h._held.Rows.Rows(0)("status").ToString)
        Using New DialogAnswerer(Sub(f) f.Close())
            h._MoveOut.LoadRec(7, True)
            h._MoveOut.moveItems(0)
            ' saving it would make it a draft again, to be finalized once more
            h._MoveOut.ComboButton1ClickX(Nothing, Nothing)
        End Using
        ' After a second finalize and a save, the order stays finalized, the pen's stock stays at
        ' 10 and no move-in is written.
        Assert.Equal(0D, Num("SELECT held FROM sales_orders WHERE id = 7"))
        Assert.Equal(10D, Num("SELECT qoh FROM items WHERE id = 1"))
        Assert.Equal(0D, Num("SELECT COUNT(*) FROM purchase_orders"))
    End Sub

    <Fact>
    Public Sub CancelledFinalizeLeavesANewMove()
        ' Order 7 is a held move from location 1.
        PosDb.Run("INSERT INTO sales_orders (id, cust_id, `date`, total, held, trans_type, locid) VALUES (7, 2, NOW(), 8, TRUE, 'move', 1);" &
                  "INSERT INTO sales (items_id, description, qty, up, amount, rec_id, ext_qty) VALUES (1, 'Pen', 1, 8, 8, 7, 1);")
        MultiStore = True
        Dim h As New SalesHolder
        Dim m As MoveOut = h._MoveOut
        Try
            h.Switch(5)
            m.LoadRec(7, True)
            ' Mono's message box keeps its text in msgbox_text
            Dim msg As String = ""
            Using New DialogAnswerer(Sub(f)
                                                ' The ?. operator makes the lookup give Nothing when
                                                ' the box has no such field, and msg then gains
                                                ' nothing.
                                                msg &= f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)
                                                DialogAnswerer.Dismiss(f)
                                            End Sub)
                ' Button6Click cancels the finalize, and the page must stay usable for a new move
                ' with the scan box enabled.
                m.Button6Click(Nothing, Nothing)
                Assert.True(m.textBox1.Enabled)
                Scan(m, "A1")
                Assert.Equal(1, Lines(m))
                ' Saving the new move without a destination is refused with the message, so only
                ' order 7 exists afterwards.
                m.ComboButton1ClickX(Nothing, Nothing)
                Assert.Equal("Please Select Destination store.", msg)
            End Using
            Assert.Equal(1D, Num("SELECT COUNT(*) FROM sales_orders"))
        Finally
            MultiStore = False
        End Try
    End Sub
End Class

''' <summary>
''' These tests share the db collection and fixture. Their seed is just two items, with the stock
''' check off.
''' </summary>
<Collection("db")>
Public Class ReceiptTests
    Public Sub New(ByVal fx As PosDb)
        fx.Use()
        PosDb.Run("DELETE FROM items; DELETE FROM sales_orders; DELETE FROM sales; DELETE FROM report_designs;" &
                  "INSERT INTO items (id, code, i_name, item_type, cp, up, qoh) VALUES (1,'A1','Pen',0,8,12.50,10),(2,'B2','Ink',0,2,4,5);")
        DB_Module.Emprole = 1
        DB_Module.CheckQoH = False
    End Sub

    <Fact>
    Public Sub PaidSalePrintsThroughTheStoredReceiptDesign()
        Dim s As New sale
        s.ScanItem("1")
        s.ScanItem("2")
        Assert.True(s.SaveRec(False, 20, 0, 3.5D))
        ' ReceiptDesignID(False) gives the id of the plain receipt design, and a second call must
        ' return the same id.
        Dim rp As New ReportParameters With {.RowID = s.LastRecID, .ReportDesignID = ReceiptDesignID(False)}
        ' the plain design is stored once, then found again
        Assert.Equal(rp.ReportDesignID, ReceiptDesignID(False))
        Dim rpt As ReportDesigner5.Report
        Using New DialogAnswerer(Sub(f) f.Close())
            rpt = PrintDesign(rp)
        End Using
        ' The report data has one row per sale line. Total is 12.50 + 4 = 16.50, and change is 20
        ' − 16.50 = 3.50.
        Dim dt As DataTable = rpt.DataSource
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(16.5D, CDec(dt.Rows(0)("total")))
        Assert.Equal(3.5D, CDec(dt.Rows(0)("change")))
    End Sub
End Class
