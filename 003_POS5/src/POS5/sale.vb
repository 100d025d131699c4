Namespace POS5
''' <summary>
''' The checkout page (SalesHolder page 1). It writes a sale as MoveOut writes a move: the lines are
''' sitem controls in panel1, a held sale is a sales_orders row with held = TRUE, and paying writes
''' the order and its lines and posts the stock. The purchase page (PurchaseHolder) is this page
''' with IsPurchase set: purchase_orders / purchases, cost prices, and stock coming in.
''' </summary>
Public Class sale
    Public menuPage
    Public IsPurchase As Boolean = False
    ''' <summary>The order being edited (a held one reopened), 0 for a new one.</summary>
    Public recID As Integer = 0
    ''' <summary>The id of the order saved last.</summary>
    Public LastRecID As Integer = 0
    ''' <summary>True while a paid receipt is shown (read-only, can be printed).</summary>
    Public ViewOnly As Boolean = False
    Dim mouseLocation As System.Windows.Forms.DataGridViewCellEventArgs
    Dim DG As New DataGridView
    Private _salesHeader As saleHeader

    Public Sub New()
        Me.New(False)
    End Sub

    Public Sub New(ByVal purchase As Boolean)

        ' This call is required by the designer.
        IsPurchase = purchase
        InitializeComponent()
        SetupSuggestGrid(Me, DG, textBox1, Me.label1.Font, 120)
        AddHandler DG.Leave, AddressOf TextBox1Leave
        AddHandler DG.Click, AddressOf ItemClick
        AddHandler DG.CellMouseEnter, AddressOf ItemMouseEnter

        _salesHeader = New saleHeader
        panel3.Controls.Add(_salesHeader)
        _salesHeader.Dock = DockStyle.Fill
        _salesHeader.FontColor = Color.Black
        If IsPurchase Then
            _salesHeader.label6.Text = "Unit Cost"
            label3.Text = "Supplier"
            button5.Text = "Held Purchases"
        End If
    End Sub

    Private ReadOnly Property OrderTable As String
        Get
            Return If(IsPurchase, "purchase_orders", "sales_orders")
        End Get
    End Property
    Private ReadOnly Property LineTable As String
        Get
            Return If(IsPurchase, "purchases", "sales")
        End Get
    End Property
    Private ReadOnly Property ContactCol As String
        Get
            Return If(IsPurchase, "supp_id", "cust_id")
        End Get
    End Property
    Private ReadOnly Property PriceCol As String
        Get
            Return If(IsPurchase, "cp", "up")
        End Get
    End Property

    Sub SetHideOnClick(ByVal ctrl As Control)
        HideOnClick(ctrl, AddressOf OutClick)
    End Sub
    Sub OutClick(ByVal sender As Object, ByVal e As EventArgs)
        DG.Visible = False
    End Sub

    ''' <summary>Hides the suggestion list and collapses the lines (the page is left or re-shown).</summary>
    Public Sub HideCtrl()
        DG.Visible = False
        CloseItem(Nothing, Nothing)
    End Sub

    ''' <summary>Fills the customer (or supplier) list from MainForm's cache, keeping the choice.</summary>
    Public Sub LoadContact()
        Dim sel As Object = comboBox1.SelectedValue
        LoadCmb(comboBox1, If(IsPurchase, "supplier", "customers"), "cname", "id", -1, True)
        Try
            If sel IsNot Nothing Then comboBox1.SelectedValue = sel
        Catch ex As Exception
        End Try
    End Sub

    Sub TimerxTick(ByVal sender As Object, ByVal e As EventArgs) Handles timerx.Tick
        timerx.Enabled = False
        If textBox1.Enabled Then textBox1.Focus()
    End Sub

    Sub Label1Click(ByVal sender As Object, ByVal e As EventArgs) Handles label1.Click
        textBox1.Focus()
    End Sub

    Private Sub suggest()
        If textBox1.TextLength = 0 Then
            DG.Visible = False
            Return
        End If
        Dim tags() As String = textBox1.Text.Split(New Char() {" "c}, System.StringSplitOptions.RemoveEmptyEntries)
        Dim criteria As String = ""
        Dim args As New List(Of Object)
        For z As Integer = 0 To tags.Length - 1
            criteria &= " AND (id LIKE @" & z & " OR code LIKE @" & z & " OR i_name LIKE @" & z & " OR description LIKE @" & z & ")"
            args.Add("%" & tags(z) & "%")
        Next
        Dim matches As DataTable = QueryTable("SELECT id, i_name, " & PriceCol & " AS p, qoh FROM items WHERE " & If(IsPurchase, "item_type <> 2", "1=1") & criteria & " ORDER BY id, i_name LIMIT 50;", args.ToArray)
        If matches Is Nothing Then Return
        DG.Rows.Clear()
        If matches.Rows.Count > 0 Then
            Dim itemHeight As Integer = 28
            For i As Integer = 0 To matches.Rows.Count - 1
                DG.Rows.Add(matches.Rows(i)("id"), matches.Rows(i)("i_name"), matches.Rows(i)("qoh"), Money(matches.Rows(i)("p")))
                DG.Rows(i).Height = itemHeight
            Next
            If matches.Rows.Count > 15 Then
                DG.Height = (15 * itemHeight)
                DG.ScrollBars = ScrollBars.Vertical
            Else
                DG.Height = (matches.Rows.Count * itemHeight) + 4
                DG.ScrollBars = ScrollBars.None
            End If
            DG.Visible = True
            DG.BringToFront()
        Else
            DG.Visible = False
        End If
    End Sub

    Sub TextBox1Leave(ByVal sender As Object, ByVal e As EventArgs) Handles textBox1.Leave
        If DG.Focused <> True Then DG.Visible = False
    End Sub

    Sub ItemClick(ByVal sender As Object, ByVal e As EventArgs)
        DG.Visible = False
        If mouseLocation IsNot Nothing AndAlso mouseLocation.RowIndex >= 0 Then
            ScanItem(DG.Rows(mouseLocation.RowIndex).Cells(0).Value.ToString)
        End If
    End Sub
    Sub ItemMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        mouseLocation = e
    End Sub

    Sub TextBox1TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textBox1.TextChanged
        label1.Visible = (textBox1.TextLength = 0)
    End Sub

    Sub TextBox1KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles textBox1.KeyUp
        If ((e.KeyCode = Keys.Left) Or (e.KeyCode = Keys.Right) Or (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Down) Or (e.KeyCode = Keys.Enter)) Then
            Return
        End If
        suggest()
    End Sub

    Sub TextBox1KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles textBox1.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            DG.Visible = False
            ScanItem()
            e.Handled = True
        End If
    End Sub

    ''' <summary>Base units of item id already in the cart (sitem's + button asks this).</summary>
    Public Function QtyInCart(ByVal id As Integer) As Decimal
        Return CartQty(panel1, id)
    End Function

    ''' <summary>
    ''' Adds the item whose id, code or barcode (or, typed, name) is IID or the scan box text. An item
    ''' not found opens Search_item. False when nothing was added.
    ''' </summary>
    Public Function ScanItem(Optional ByVal IID As String = "") As Boolean
        If ViewOnly Then Return False
        If textBox1.TextLength = 0 And IID = "" Then Return False
        Dim searchTxt As String = If(IID <> "", IID, textBox1.Text)
        Dim dt As DataTable = QueryTable("SELECT * FROM items WHERE (id = @0 OR code = @0 OR barcode = @0" & If(IID = "", " OR i_name = @0", "") & ")" & If(IsPurchase, " AND item_type <> 2", "") & " ORDER BY id, i_name LIMIT 1;", searchTxt)
        If dt Is Nothing Then Return False
        If dt.Rows.Count = 0 Then
            If IID <> "" Then Return False
            DG.Visible = False
            Dim sfm As New Search_item
            sfm.saleSearch = True
            sfm.crit = textBox1.Text
            ShowPlexiglass(sfm, mForm)
            Dim ok As Boolean = sfm.OK
            Dim pick As Integer = sfm.itemID
            sfm.Dispose()
            If ok Then Return ScanItem(pick.ToString)
            Return False
        End If
        Return AddLine(dt.Rows(0), Nothing)
    End Function

    ''' <summary>
    ''' One sitem for item row r. Without a saved line (ln) a sale line is refused, with the
    ''' Limited_Item_Quantity box, when CheckQoH is on and no more is in stock (for items with
    ''' expiry dates: in batches not expiring within ExpExtention days).
    ''' </summary>
    Private Function AddLine(ByVal r As DataRow, ByVal ln As DataRow) As Boolean
        Dim id As Integer = CInt(r("id"))
        Dim itype As Integer = CInt(xVal(r("item_type")))
        Dim hasExp As Boolean = r("has_exp_date") IsNot DBNull.Value AndAlso CBool(r("has_exp_date"))
        If ln Is Nothing AndAlso Not IsPurchase AndAlso CheckQoH AndAlso itype <> 2 Then
            Dim totalQty As Decimal = xVal(r("qoh"))
            If hasExp Then
                totalQty = DSum("item_expiry", "qty", "item_id=" & id & " AND exp_date > DATE_ADD(DATE(now()), INTERVAL " & ExpExtention & " DAY)")
            End If
            If totalQty - QtyInCart(id) < 1 Then
                Dim nf As New Limited_Item_Quantity
                nf.label1.Text = r("i_name").ToString & " is out of stock" & If(hasExp, " or All Expired", "") & ". Item could not be added."
                nf.ShowDialog()
                nf.Dispose()
                Return False
            End If
        End If

        Try
            panel1.SuspendLayout()
            Dim price As Decimal = xVal(r(PriceCol))
            Dim xitem As New sItem(Me)
            xitem.saleItem = Not IsPurchase
            xitem.CheckQty = CheckQoH And Not IsPurchase
            AddCartLine(panel1, xitem, AddressOf CloseItem, AddressOf Sum)
            xitem.ID = id
            xitem.ItemType = itype
            xitem.ki = (itype = 2)
            xitem.cp = xVal(r("cp"))
            If r.Table.Columns.Contains("taxcode") Then xitem.Tax = xVal(r("taxcode"))
            If Not IsPurchase AndAlso r.Table.Columns.Contains("min_price") Then xitem.min_price = xVal(r("min_price"))
            xitem.Has_Expiry_date = hasExp
            xitem.qoh = xVal(r("qoh"))
            xitem.QuatityOnHand.Text = r("qoh").ToString
            xitem.Code.Text = r("code").ToString
            If xitem.Code.TextLength = 0 Then xitem.Code.Text = id.ToString
            xitem.description.Text = r("i_name").ToString
            xitem.Item_Description.Text = r("description").ToString
            xitem.StandardUnitPrice = price
            xitem.qty.Text = 1
            xitem.UP.Text = Money(price)
            xitem.Amount.Text = Money(price)
            xitem.button5.Visible = SecurityVal(4)
            xitem.button2.Visible = If(IsPurchase, AllowInReturn, True)
            xitem.CheckExpDate()
            If itype = 4 Then
                xitem.VDT = QueryTable("SELECT DISTINCT var_id, val_id, var_name, value FROM product_variant, product_variant_detail, variant_value, variant WHERE pv_id = product_variant_pv_id AND val_id = variant_value_val_id AND var_id = variant_var_id AND item_id = @0 ORDER BY var_id, val_id;", id)
            End If

            Dim baseUnit As String = r("base_unit").ToString
            If baseUnit <> "" Then
                xitem.populateUnits(xitem.ID, baseUnit, price, xitem.min_price)
                If ln IsNot Nothing AndAlso ln("unit").ToString <> "" Then
                    xitem.unit.SelectedValue = ln("unit").ToString
                ElseIf r("dup").ToString = "" Then
                    xitem.unit.SelectedValue = baseUnit
                Else
                    xitem.unit.SelectedValue = r("dup").ToString
                End If
                xitem.UnitSelectionChangeCommitted(Nothing, Nothing)
            End If

            If ln IsNot Nothing Then
                ' a saved line: its own quantity and price; a negative quantity is a return
                xitem.qty.Text = Math.Abs(xVal(ln("qty"))).ToString(Globalization.CultureInfo.InvariantCulture)
                xitem.UP.Text = Money(ln("p"))
                If xVal(ln("qty")) < 0 Then xitem.Button2Click(Nothing, Nothing)
                xitem.FindAmount()
            End If

            'Load picture
            ShowItemPicture(xitem, r("img"))

            xitem.Dock = DockStyle.Top
            xitem.BringToFront()
            xitem.Visible = True
            If ln Is Nothing Then
                xitem.BackColor = Color.FromArgb(255, 255, 150)
                textBox1.Clear()
                textBox1.Focus()
            Else
                xitem.Height = 36
                xitem.BackColor = Color.White
                If ViewOnly Then xitem.ReadOnlyMode = True
            End If
            panel1.ResumeLayout()
            Sum(Nothing, Nothing)
            Return True
        Catch ex As Exception
            panel1.ResumeLayout()
            MessageBox.Show(ex.Message, "Error Loading sale item")
            Return False
        End Try
    End Function

    Public Sub CloseItem(ByVal sender As Object, ByVal e As EventArgs)
        CollapseLines(panel1, sender)
    End Sub

    Private Sub Sum(ByVal sender As Object, ByVal e As EventArgs)
        label2.Text = Money(CartTotal(panel1))
    End Sub

    Sub Panel1ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs) Handles panel1.ControlAdded
        CheckBtn()
    End Sub
    Sub Panel1ControlRemoved(ByVal sender As Object, ByVal e As ControlEventArgs) Handles panel1.ControlRemoved
        CheckBtn()
    End Sub
    Sub CheckBtn()
        Dim has As Boolean = panel1.Controls.Count > 0
        button4.Text = If(has And Not ViewOnly, "Cancel", "New")
        button5.Visible = Not has
        If menuPage IsNot Nothing Then menuPage.ShowMenu(has)
        Sum(Nothing, Nothing)
    End Sub

    ''' <summary>The chosen customer (supplier) id, or DBNull for none.</summary>
    Private Function ContactID() As Object
        If comboBox1.SelectedValue Is Nothing OrElse xVal(comboBox1.SelectedValue) <= 0 Then Return DBNull.Value
        Return CInt(xVal(comboBox1.SelectedValue))
    End Function

    ''' <summary>Empties the page for the next sale.</summary>
    Public Sub NewSale()
        ViewOnly = False
        recID = 0
        panel1.Controls.Clear()
        textBox1.Enabled = True
        button1.Enabled = True
        button2.Visible = True
        button3.Visible = True
        button6.Visible = False
        If comboBox1.Items.Count > 0 Then comboBox1.SelectedIndex = 0
        comboBox1.Enabled = True
        CheckBtn()
    End Sub

    ''' <summary>
    ''' Loads order id: a held one into the cart to go on with it, a paid one read-only to print it.
    ''' </summary>
    Public Sub LoadRec(ByVal id As Integer)
        NewSale()
        Dim header As DataTable = QueryTable("SELECT * FROM " & OrderTable & " WHERE id = @0;", id)
        If header Is Nothing OrElse header.Rows.Count = 0 Then Return
        Dim held As Boolean = CBool(header.Rows(0)("held"))
        ViewOnly = Not held
        Try
            If header.Rows(0)(ContactCol) Is DBNull.Value Then
                If comboBox1.Items.Count > 0 Then comboBox1.SelectedIndex = 0
            Else
                comboBox1.SelectedValue = CInt(header.Rows(0)(ContactCol))
            End If
        Catch ex As Exception
        End Try
        Dim lines As DataTable = QueryTable("SELECT *, " & PriceCol & " AS p FROM " & LineTable & " WHERE rec_id = @0 ORDER BY id;", id)
        If lines Is Nothing Then Return
        For Each ln As DataRow In lines.Rows
            Dim item As DataTable = QueryTable("SELECT * FROM items WHERE id = @0;", ln("items_id"))
            If item IsNot Nothing AndAlso item.Rows.Count > 0 Then AddLine(item.Rows(0), ln)
        Next
        recID = id
        textBox1.Enabled = held
        button1.Enabled = held
        comboBox1.Enabled = held
        button2.Visible = held
        button3.Visible = held
        ' Print goes midway between New and Hold, where its anchor puts it: Mono does not move a hidden
        ' button as the page takes its size, and re-records its anchor where it stood.
        button6.Location = New Point((button4.Left + button2.Left) \ 2, button4.Top)
        button6.Visible = Not held
        CheckBtn()
    End Sub

    ''' <summary>
    ''' Writes the cart as order recID (a new one when 0) with its lines, in one transaction. Held, it
    ''' changes no stock; otherwise the stock moves and the accounting statements of PostSales run.
    ''' </summary>
    Public Function SaveRec(ByVal held As Boolean, Optional ByVal given As Decimal = 0, Optional ByVal tax As Decimal = 0, Optional ByVal change As Decimal = 0) As Boolean
        If ViewOnly OrElse panel1.Controls.Count = 0 Then Return False
        If Not ValidCode() Then
            MsgBox("Code validation failed. Transaction not completed")
            Return False
        End If
        Dim total As Decimal = xVal(label2.Text)
        Dim isNew As Boolean = (recID = 0)
        Dim id As Integer = recID
        Using con As New LNBase
            Try
                If isNew Then
                    Integer.TryParse(DMax(OrderTable, "id", "").ToString, id)
                    id += 1
                End If
                con.InitializeTransaction()
                If isNew Then
                    ExecParams(con, "INSERT INTO " & OrderTable & " (" & ContactCol & ", `date`, total, amt, amt_paid, `change`, to_acct, id, held, employee_id, trans_type" & If(MultiStore, ", locid", "") & ") VALUES (@0, Now(), @1, @2, @3, @4, @5, @6, @7, @8, @9" & If(MultiStore, ", @10", "") & ");",
                               ContactID(), total, total + tax, given, change, tax, id, held, EmpID, If(IsPurchase, "purchase", "sale"), StoreID())
                Else
                    ExecParams(con, "UPDATE " & OrderTable & " SET " & ContactCol & "=@0, `date`=Now(), total=@1, amt=@2, amt_paid=@3, `change`=@4, to_acct=@5, held=@7, employee_id=@8 WHERE id=@6;",
                               ContactID(), total, total + tax, given, change, tax, id, held, EmpID)
                    ExecParams(con, "DELETE FROM " & LineTable & " WHERE rec_id=@0;", id)
                End If
                For Each itemz As sItem In panel1.Controls
                    Dim unt As Object = DBNull.Value
                    If itemz.unit.SelectedValue IsNot Nothing AndAlso itemz.unit.SelectedValue.ToString <> "" Then unt = CInt(xVal(itemz.unit.SelectedValue))
                    Dim sign As Integer = If(itemz.returnItem, -1, 1)
                    ExecParams(con, "INSERT INTO " & LineTable & " (items_id, description, qty, unit, " & PriceCol & ", amount, rec_id, ki, ext_qty, taxcode) VALUES (@0, @1, @2, @3, @4, @5, @6, @7, @8, @9);",
                               itemz.ID, itemz.description.Text, sign * xVal(itemz.qty.Text), unt, xVal(itemz.UP.Text), sign * xVal(itemz.Amount.Text), id, itemz.ki, sign * itemz.Ext_qty, CInt(itemz.Tax))
                    If Not held Then PostStock(con, itemz, id)
                Next
                If Not held Then 'Post Item Transaction
                    For Each s As String In PostSales(If(IsPurchase, 2, 1), id, DBVAL(given, ""), DBVAL(tax, ""), DBVAL(total, ""))
                        con.ExecuteTransaction(s)
                    Next
                End If
                con.CommitTransaction()
            Catch ex As Exception
                con.RollbackTransaction()
                MessageBox.Show(ex.Message, "Error Saving Data")
                Return False
            End Try
        End Using
        AuditLog(If(IsPurchase, "Purchase #", "Sale #") & id & If(held, " Held", If(isNew, " Created", " Completed")))
        recID = id
        LastRecID = id
        Return True
    End Function

    ''' <summary>
    ''' Moves the stock of one line: a sale (or a purchase return) takes it out, a purchase (or a sale
    ''' return) brings it in. A kit moves its parts; a variant also its product_variant row; items
    ''' with expiry dates take from the chosen batch, then the earliest valid ones, and a purchase adds
    ''' a batch.
    ''' </summary>
    Private Sub PostStock(ByVal con As LNBase, ByVal itemz As sItem, ByVal id As Integer)
        Dim outward As Boolean = (Not IsPurchase) Xor itemz.returnItem
        Dim d As Decimal = If(outward, -itemz.Ext_qty, itemz.Ext_qty)
        If itemz.ki Then
            Dim kitParts As New DataTable
            LoadDatatable(kitParts, "kititem_items", "items_id=" & itemz.ID, "", "kititem_id, qty")
            For Each part As DataRow In kitParts.Rows
                StockChange(con, CInt(part(0)), d * xVal(part(1)))
            Next
        Else
            StockChange(con, itemz.ID, d)
            If itemz.ItemVar > 0 Then ExecParams(con, "UPDATE product_variant SET qoh = qoh + @0 WHERE pv_id = @1;", d, itemz.ItemVar)
        End If
        If Not itemz.Has_Expiry_date Then Return
        If IsPurchase And Not itemz.returnItem Then
            ExecParams(con, "INSERT INTO item_expiry (item_id, exp_date, qty, purchase_id) VALUES (@0, @1, @2, @3);", itemz.ID, itemz.ExpDate.Value.Date, itemz.Ext_qty, id)
        ElseIf outward Then
            Dim fefo As New DataTable
            Dim cond As String = " AND exp_date > DATE_ADD(DATE(now()), INTERVAL " & ExpExtention & " DAY)"
            'The chosen batch first; what it lacks comes from the other valid batches, earliest first.
            Dim ord As String = "exp_date ASC"
            If itemz.button6.Text.Contains("-") Then ord = "exp_date = '" & Format(CDate(itemz.button6.Text), "yyyy-MM-dd") & "' DESC, " & ord
            LoadDatatable(fefo, "item_expiry", "qty > 0 AND item_id=" & itemz.ID & cond, ord, "*")
            Dim qtyLeft As Decimal = itemz.Ext_qty
            For fe As Integer = 0 To fefo.Rows.Count - 1
                If qtyLeft <= 0 Then Exit For
                Dim take As Decimal = Math.Min(qtyLeft, xVal(fefo.Rows(fe)("qty")))
                ExecParams(con, "UPDATE item_expiry SET qty = qty - @0 WHERE trans_id = @1;", take, fefo.Rows(fe)("trans_id"))
                qtyLeft -= take
            Next
        Else
            ExecParams(con, "UPDATE item_expiry SET qty = qty + @0 WHERE item_id = @1 ORDER BY exp_date DESC LIMIT 1;", itemz.Ext_qty, itemz.ID)
        End If
    End Sub

    Private Sub StockChange(ByVal con As LNBase, ByVal itemID As Integer, ByVal d As Decimal)
        ExecParams(con, "UPDATE items SET qoh = IFNULL(qoh, 0) + @0 WHERE id = @1;", d, itemID)
        If MultiStore Then
            ExecParams(con, "INSERT INTO items_qty (itemid, locid, lqoh) VALUES (@1, 1, @0) ON DUPLICATE KEY UPDATE lqoh = lqoh + @0;", d, itemID)
        End If
    End Sub

    ''' <summary>Hold: keep the cart as a held order and start a new one.</summary>
    Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        If panel1.Controls.Count = 0 Then Return
        If SaveRec(True) Then NewSale()
    End Sub

    ''' <summary>Pay: Accept_Pament takes the payment, then the order is saved and its receipt printed if asked.</summary>
    Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        If panel1.Controls.Count = 0 Then Return
        Dim addtax As Boolean = Val(DBSetting(If(IsPurchase, 21, 19), "")) = 1 'Tax Purchases / Tax Sales (settings rows 19-22, as MoveOut reads 20 and 22)
        Dim frmpm As New Accept_Pament(addtax, False)
        frmpm.Climit = 0
        frmpm.Gtotal = xVal(label2.Text)
        frmpm.custID = CInt(xVal(ContactID()))
        frmpm.printRec = Val(DBSetting(27, "")) = 1 'Print a receipt after each sale, Show print preview, Ask before printing (Stock tab, settings 27-29)
        frmpm.PrintPreview = Val(DBSetting(28, "")) = 1
        frmpm.AskPrint = Val(DBSetting(29, "")) = 1
        ShowPlexiglass(frmpm, mForm)
        If frmpm.OK Then
            If SaveRec(False, xVal(frmpm.textBox2.Text), xVal(frmpm.textBox3.Text), xVal(frmpm.textBox4.Text)) Then
                If frmpm.printRec Then PrintReceipt(LastRecID, frmpm.PrintPreview)
                NewSale()
            End If
        End If
        frmpm.Dispose()
    End Sub

    ''' <summary>Prints order id through the stored receipt design.</summary>
    Public Sub PrintReceipt(ByVal id As Integer, ByVal preview As Boolean)
        Dim rp As New ReportParameters
        rp.RowID = id
        rp.ReportDesignID = ReceiptDesignID(IsPurchase)
        rp.Preview = preview
        PrintDesign(rp)
    End Sub

    Sub Button6Click(ByVal sender As Object, ByVal e As EventArgs) Handles button6.Click
        If recID > 0 Then PrintReceipt(recID, False)
    End Sub

    Sub Button4Click(ByVal sender As Object, ByVal e As EventArgs) Handles button4.Click
        If panel1.Controls.Count > 0 And Not ViewOnly Then
            Dim cnf As New confirm("Are you sure you want to discard the List?")
            cnf.button1.Text = "Yes"
            cnf.button2.Text = "No"
            ShowPlexiglass(cnf, mForm)
            Dim ok As Boolean = cnf.Ok
            cnf.Dispose()
            If Not ok Then Return
        End If
        NewSale()
    End Sub

    Sub Button5Click(ByVal sender As Object, ByVal e As EventArgs) Handles button5.Click
        If menuPage IsNot Nothing Then menuPage.Switch(4)
    End Sub

    Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        Dim sfm As New Search_item
        sfm.saleSearch = True
        ShowPlexiglass(sfm, mForm)
        If sfm.OK Then
            ScanItem(sfm.itemID.ToString)
        End If
        sfm.Dispose()
    End Sub
End Class
End Namespace
