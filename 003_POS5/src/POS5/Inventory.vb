Imports MySql.Data.MySqlClient
Namespace POS5
''' <summary>
''' The item editor (Items list, Search_item's "Add Item", sitem's "Edit Item"): adds an items row,
''' or edits item ID when Edit is set. It hosts the item's pages: Item_pricing (base unit, cost and
''' prices, other units of measure, default sale/purchase units, price profiles), Item_transaction
''' (history) and, for variant items (item_type 4), the variants picked in Select_Variant shown as
''' variant_Item chips.
''' </summary>
Public Class Inventory
    ''' <summary>
    ''' Holds the item being edited. When a new item is saved, SaveItem sets it to the new row's id,
    ''' and sets it back to 0 if that transaction rolls back.
    ''' </summary>
    Public ID As Integer
    ''' <summary>
    ''' Picks the branch in LoadForm and chooses UPDATE rather than INSERT in SaveItem.
    ''' </summary>
    Public Edit As Boolean = False
    ''' <summary>
    ''' Set only after SaveItem succeeds from button1. ItemList reads it after the dialog closes to
    ''' decide whether to reload.
    ''' </summary>
    Public OK As Boolean = False
    Public pricing As New Item_pricing
    Public history As New Item_transaction
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Both pages are created with the form, so LoadForm can fill them before the form is
        ' shown.
        pricing.Dock = DockStyle.Fill
        tabPage1.Controls.Add(pricing)
        history.Dock = DockStyle.Fill
        tabPage2.Controls.Add(history)
    End Sub
    Sub InventoryLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        FlatBtn(button1, btnStyle.OK)
        FlatBtn(button2, btnStyle.Cancel)
        ' The tax code box only takes keys that DecimalKeyPress lets through. SaveItem stores it
        ' as CInt(Val(text)).
        AddHandler textBox5.KeyPress, AddressOf DecimalKeyPress
        LoadForm()
    End Sub
    ''' <summary>Fills the lists, then the fields, prices, history and variants of item ID when Edit is set.</summary>
    Public Sub LoadForm()
        LoadCombo(comboBox1, "categories", "category", "id", -1, "", "category", "", "")
        ' The item types offered: only 4 enables the variant button in TypeChanged. An edited item
        ' whose stored type is not in this list gets an extra "Type n" row below, so SelectedValue
        ' can still match it.
        Dim types As New DataTable
        types.Columns.Add("vm", GetType(Integer))
        types.Columns.Add("dm")
        types.Rows.Add(0, "Stock Item")
        types.Rows.Add(2, "Kit")
        types.Rows.Add(4, "Variant Item")
        ' ID is handed to the pricing page before its units and profiles are loaded.
        pricing.ID = ID
        pricing.LoadAllUnits()
        pricing.LoadProfiles()
        Dim presets As New DataTable
        presets.Columns.Add("vm", GetType(Integer))
        presets.Columns.Add("dm")
        ' The values run from 1 to 8 in this order, so SelectedIndex 5 further down picks "This
        ' Month" (value 6).
        For Each p As String In New String() {"Custom", "Today", "Yesterday", "This Week", "Previous Week", "This Month", "Previous Month", "This Year"}
            presets.Rows.Add(presets.Rows.Count + 1, p)
        Next
        history.comboBox1.DataSource = presets
        history.comboBox1.ValueMember = "vm"
        history.comboBox1.DisplayMember = "dm"
        ' A new item has no id, history or units yet. The unit grid and history stay disabled, the
        ' defaults are set, and the method returns before any database read.
        If Not Edit Then
            Me.Text = "New Item"
            comboBox2.DataSource = types
            comboBox2.ValueMember = "vm"
            comboBox2.DisplayMember = "dm"
            comboBox2.SelectedValue = 0
            ' Value 1 is chosen only when the category list has entries.
            If comboBox1.Items.Count > 0 Then comboBox1.SelectedValue = 1
            textBox5.Text = "0"
            textBox6.Text = "0"
            pricing.metroDatagridview1.Enabled = False
            history.Enabled = False
            TypeChanged(Nothing, Nothing)
            Exit Sub
        End If
        Me.Text = "Edit Item #" & ID
        ' Quantity on hand is editable only for a new item, where it becomes the opening stock.
        ' SaveItem's UPDATE never writes qoh.
        textBox6.ReadOnly = True
        Dim dt As DataTable = getDatatable("SELECT * FROM items WHERE id=" & CInt(ID))
        ' An id with no row leaves the fields empty after the message.
        If dt.Rows.Count = 0 Then
            MessageBox.Show("Item #" & ID & " was not found.", "Error Loading Item")
            Exit Sub
        End If
        Dim r As DataRow = dt.Rows(0)
        textBox1.Text = r("code").ToString
        textBox2.Text = r("barcode").ToString
        textBox3.Text = r("i_name").ToString
        textBox4.Text = r("description").ToString
        textBox5.Text = r("taxcode").ToString
        textBox6.Text = r("qoh").ToString
        checkBox1.Checked = CBool(r("has_exp_date"))
        If r("category_id") IsNot DBNull.Value Then comboBox1.SelectedValue = r("category_id")
        ' Adds the stored type to the list when it is none of 0, 2 or 4, so the combo can show it.
        If types.Select("vm=" & CInt(r("item_type"))).Length = 0 Then types.Rows.Add(r("item_type"), "Type " & r("item_type"))
        comboBox2.DataSource = types
        comboBox2.ValueMember = "vm"
        comboBox2.DisplayMember = "dm"
        comboBox2.SelectedValue = CInt(r("item_type"))
        ' Cost goes to the pricing page. The unit price and minimum price go into row 0 of
        ' PriceList, the base unit's row.
        pricing.textBox6.Text = r("cp").ToString
        pricing.PriceList.Rows(0)("up1") = r("up")
        pricing.PriceList.Rows(0)("mup1") = r("min_price")
        ' Row 0 is the base unit (0 for none): with it set, LoadUnitsofMeasure fills each profile's base prices.
        pricing.PriceList.Rows(0)("uom") = If(r("base_unit") Is DBNull.Value, 0, r("base_unit"))
        ' A base unit means full unit setup. Without one, only the base prices are loaded and the
        ' unit grid stays disabled.
        If r("base_unit") IsNot DBNull.Value Then
            pricing.comboBox1.SelectedValue = r("base_unit").ToString
            ' The unit column must hold its list before the saved units are put in the grid.
            pricing.UpdateCombos()
            pricing.LoadUnitsofMeasure()
            pricing.LoadDefaultUnits()
            ' A missing default unit selects the "Null" entry. UnitValue later turns it back into
            ' DBNull, because Val("Null") is 0.
            pricing.comboBox2.SelectedValue = If(r("dup") Is DBNull.Value, "Null", r("dup").ToString)
            pricing.comboBox3.SelectedValue = If(r("dpu") Is DBNull.Value, "Null", r("dpu").ToString)
            pricing.metroDatagridview1.Enabled = True
            pricing.CheckCreate()
        Else
            pricing.LoadUnitsofMeasure()
            pricing.metroDatagridview1.Enabled = False
        End If
        ' The base price boxes are filled from row 0 after the unit loading above has run.
        pricing.textBox7.Text = pricing.PriceList.Rows(0)("up1").ToString
        pricing.textBox1.Text = pricing.PriceList.Rows(0)("mup1").ToString
        history.ID = ID
        ' Selecting in code does not raise SelectionChangeCommitted, so the handler is called
        ' directly to load this month's history.
        history.comboBox1.SelectedIndex = 5
        history.ComboBox1SelectionChangeCommitted(Nothing, Nothing)
        LoadVariants()
        ' Called directly for the same reason: TypeChanged only handles SelectionChangeCommitted,
        ' which code changes do not raise.
        TypeChanged(Nothing, Nothing)
    End Sub
    Sub TypeChanged(sender As Object, e As EventArgs) Handles comboBox2.SelectionChangeCommitted
        ' Picking variants is only possible for type 4, Variant Item.
        button3.Enabled = ItemType() = 4
    End Sub
    Public Function ItemType() As Integer
        ' With nothing selected the item counts as type 0.
        If comboBox2.SelectedValue Is Nothing Then Return 0
        Return CInt(comboBox2.SelectedValue)
    End Function

#Region "Variants"
    ''' <summary>The variant types of the item's product variants, each with all its values.</summary>
    Public Sub LoadVariants()
        Dim sel As New List(Of variants.VariantClass)
        ' Finds each distinct variant type that any of this item's product variants uses, through
        ' the detail rows and their values.
        Dim dt As DataTable = getDatatable("SELECT DISTINCT variant.var_id, var_name FROM ((product_variant INNER JOIN product_variant_detail ON product_variant_pv_id=pv_id) INNER JOIN variant_value ON val_id=variant_value_val_id) INNER JOIN variant ON variant.var_id=variant_var_id WHERE item_id=" & CInt(ID) & " ORDER BY variant.var_id")
        For Each r As DataRow In dt.Rows
            Dim v As New variants.VariantClass
            v.ID = CInt(r("var_id"))
            v.Name = r("var_name").ToString
            v.Values = New List(Of variants.VariantClass)
            ' Every value of the type is loaded, not just the values the item's variants use. Each
            ' reloaded chip therefore lists the type's full value set.
            For Each vr As DataRow In getDatatable("SELECT val_id, value FROM variant_value WHERE variant_var_id=" & v.ID & " ORDER BY val_id").Rows
                Dim x As New variants.VariantClass
                x.ID = CInt(vr("val_id"))
                x.Name = vr("value").ToString
                v.Values.Add(x)
            Next
            sel.Add(v)
        Next
        ShowVariants(sel)
    End Sub
    ''' <summary>One removable chip per chosen variant type; the chips are what Save reads.</summary>
    Public Sub ShowVariants(ByVal sel As List(Of variants.VariantClass))
        ' Cleared first, so the panel holds exactly the chips for sel.
        flowLayoutPanel1.Controls.Clear()
        For Each v As variants.VariantClass In sel
            Dim chip As New variant_Item
            ' The chip's Tag carries the VariantClass that ChosenVariants reads back.
            chip.Tag = v
            Dim vals As New List(Of String)
            For Each x As variants.VariantClass In v.Values
                vals.Add(x.Name)
            Next
            chip.NameLabel.Text = v.Name & ": " & String.Join(", ", vals)
            chip.CloseBtn.Visible = True
            flowLayoutPanel1.Controls.Add(chip)
        Next
    End Sub
    Public Function ChosenVariants() As List(Of variants.VariantClass)
        Dim sel As New List(Of variants.VariantClass)
        For Each c As Control In flowLayoutPanel1.Controls
            ' Expects every control in the panel to be a chip whose Tag is a VariantClass, as
            ' ShowVariants makes them.
            sel.Add(DirectCast(c.Tag, variants.VariantClass))
        Next
        Return sel
    End Function
    Sub Button3Click(sender As Object, e As EventArgs) Handles button3.Click
        Dim f As New Select_Variant
        ' The dialog starts from the current chips. They are replaced only when it returns OK.
        f.SelItems = ChosenVariants()
        f.ShowDialog()
        If f.OK Then ShowVariants(f.SelItems)
        f.Dispose()
    End Sub
    ''' <summary>
    ''' Makes the item's product variants one per combination of the chosen values (S/Red, S/Blue,
    ''' M/Red ...): combinations already saved are kept with their stock and prices, new ones are
    ''' added at the item's price, and those no longer chosen are removed.
    ''' </summary>
    Private Sub SaveVariants(ByVal cn As LNBase, ByVal up As Decimal, ByVal minp As Decimal)
        ' Builds the cartesian product, starting from one empty combination. For example, with
        ' Size {S, M} and Color {Red, Blue}: [[]] becomes [[S], [M]], then [[S, Red], [S, Blue],
        ' [M, Red], [M, Blue]].
        Dim combos As New List(Of List(Of variants.VariantClass))
        combos.Add(New List(Of variants.VariantClass))
        For Each v As variants.VariantClass In ChosenVariants()
            ' A type with no values is skipped. Multiplying by it would otherwise leave no
            ' combinations at all.
            If v.Values.Count = 0 Then Continue For
            Dim nxt As New List(Of List(Of variants.VariantClass))
            For Each c As List(Of variants.VariantClass) In combos
                For Each x As variants.VariantClass In v.Values
                    Dim n As New List(Of variants.VariantClass)(c)
                    n.Add(x)
                    nxt.Add(n)
                Next
            Next
            combos = nxt
        Next
        ' With no values chosen, the single empty combination is dropped, so no variant without
        ' details is inserted. Every saved variant is then deleted below.
        If combos(0).Count = 0 Then combos.Clear()
        ' The saved variants, as "val,val,..." (sorted) to pv_id.
        Dim saved As New Dictionary(Of String, Integer)
        ' The key is the item's value ids in ascending order, for example "3,7", matched against
        ' each combination's sorted ids.
        Dim dt As DataTable = getDatatable("SELECT pv_id, GROUP_CONCAT(variant_value_val_id ORDER BY variant_value_val_id) AS v FROM product_variant LEFT JOIN product_variant_detail ON product_variant_pv_id=pv_id WHERE item_id=" & CInt(ID) & " GROUP BY pv_id")
        For Each r As DataRow In dt.Rows
            saved(r("v").ToString) = CInt(r("pv_id"))
        Next
        For Each c As List(Of variants.VariantClass) In combos
            Dim ids As New List(Of Integer)
            Dim names As New List(Of String)
            For Each x As variants.VariantClass In c
                ids.Add(x.ID)
                names.Add(x.Name)
            Next
            ' Sorting makes the key independent of type order. Values 7 and 3 give "3,7", the same
            ' as GROUP_CONCAT.
            ids.Sort()
            Dim key As String = String.Join(",", ids)
            ' A combination already saved keeps its row and stock. Removing it here leaves only
            ' the no-longer-chosen variants in saved for deletion.
            If saved.ContainsKey(key) Then
                saved.Remove(key)
                Continue For
            End If
            ' Clears the parameters left on the command shared with SaveItem's earlier statements,
            ' so @1 to @4 are not added twice.
            cn.Command.Parameters.Clear()
            cn.Command.CommandText = "INSERT INTO product_variant (item_id, description, qoh, up, min_price) VALUES (@1, @2, 0, @3, @4);"
            cn.AddParameter("@1", MySqlDbType.Int32, 11, ID)
            ' The description is the item name plus the values, for example "Shirt - S / Red".
            cn.AddParameter("@2", MySqlDbType.VarChar, 255, Trim(textBox3.Text) & " - " & String.Join(" / ", names))
            cn.AddParameter("@3", MySqlDbType.Decimal, 15, up)
            cn.AddParameter("@4", MySqlDbType.Decimal, 15, minp)
            cn.Command.ExecuteNonQuery()
            ' Read right after the insert, because ExecuteTransaction then reuses the same
            ' command.
            Dim pv As Long = cn.Command.LastInsertedId
            For Each v As Integer In ids
                cn.ExecuteTransaction("INSERT INTO product_variant_detail (product_variant_pv_id, variant_value_val_id) VALUES (" & pv & ", " & v & ");")
            Next
        Next
        For Each pv As Integer In saved.Values
            ' Detail rows are deleted before their variant row.
            cn.ExecuteTransaction("DELETE FROM product_variant_detail WHERE product_variant_pv_id=" & pv & ";")
            cn.ExecuteTransaction("DELETE FROM product_variant WHERE pv_id=" & pv & ";")
        Next
    End Sub
#End Region

    Private Function UnitValue(ByVal cb As ComboBox) As Object
        ' Nothing selected, text that is not a number, or a value of 0 or less all give DBNull.
        ' For example, "12" gives 12 and "Null" gives DBNull.
        If cb.SelectedValue Is Nothing OrElse Val(cb.SelectedValue.ToString) <= 0 Then Return DBNull.Value
        Return CInt(Val(cb.SelectedValue.ToString))
    End Function
    ''' <summary>
    ''' Writes the item, its units of measure (prices), profile prices and variants in one
    ''' transaction. A new item's quantity on hand is its opening stock (in store 1 when MultiStore).
    ''' </summary>
    Public Function SaveItem() As Boolean
        ' A name is the only field required before saving.
        If Trim(textBox3.Text) = "" Then
            MessageBox.Show("Enter the name of the item.", "Item")
            Return False
        End If
        pricing.CacheProfile()
        Dim baseUnit As Object = DBNull.Value
        ' The first two entries of the base unit list never count as a base unit.
        If pricing.comboBox1.SelectedIndex >= 2 Then baseUnit = UnitValue(pricing.comboBox1)
        Dim dup As Object = DBNull.Value, dpu As Object = DBNull.Value
        ' Default sale and purchase units are stored only alongside a base unit.
        If baseUnit IsNot DBNull.Value Then
            dup = UnitValue(pricing.comboBox2)
            dpu = UnitValue(pricing.comboBox3)
        End If
        Dim cp As Decimal = xVal(pricing.textBox6.Text)
        ' The item's price and minimum price come from PriceList row 0, not from the price boxes.
        Dim up As Decimal = xVal(pricing.PriceList.Rows(0)("up1"))
        Dim minp As Decimal = xVal(pricing.PriceList.Rows(0)("mup1"))
        Using cn As New LNBase
            Try
                cn.InitializeTransaction()
                If Edit Then
                    ' The UPDATE names neither @15 nor qoh, so editing never changes the quantity
                    ' on hand. The INSERT likewise leaves @16 unused.
                    cn.Command.CommandText = "UPDATE items SET code=@1, barcode=@2, i_name=@3, description=@4, category_id=@5, item_type=@6, base_unit=@7, dup=@8, dpu=@9, cp=@10, up=@11, min_price=@12, taxcode=@13, has_exp_date=@14 WHERE id=@16;"
                Else
                    cn.Command.CommandText = "INSERT INTO items (code, barcode, i_name, description, category_id, item_type, base_unit, dup, dpu, cp, up, min_price, taxcode, has_exp_date, qoh) VALUES (@1, @2, @3, @4, @5, @6, @7, @8, @9, @10, @11, @12, @13, @14, @15);"
                End If
                cn.AddParameter("@1", MySqlDbType.VarChar, 100, Trim(textBox1.Text))
                cn.AddParameter("@2", MySqlDbType.VarChar, 100, Trim(textBox2.Text))
                cn.AddParameter("@3", MySqlDbType.VarChar, 255, Trim(textBox3.Text))
                cn.AddParameter("@4", MySqlDbType.VarChar, 255, Trim(textBox4.Text))
                cn.AddParameter("@5", MySqlDbType.Int32, 11, If(comboBox1.SelectedValue Is Nothing, DBNull.Value, comboBox1.SelectedValue))
                cn.AddParameter("@6", MySqlDbType.Int32, 11, ItemType())
                cn.AddParameter("@7", MySqlDbType.Int32, 11, baseUnit)
                cn.AddParameter("@8", MySqlDbType.Int32, 11, dup)
                cn.AddParameter("@9", MySqlDbType.Int32, 11, dpu)
                cn.AddParameter("@10", MySqlDbType.Decimal, 15, cp)
                cn.AddParameter("@11", MySqlDbType.Decimal, 15, up)
                cn.AddParameter("@12", MySqlDbType.Decimal, 15, minp)
                cn.AddParameter("@13", MySqlDbType.Int32, 11, CInt(Val(textBox5.Text)))
                cn.AddParameter("@14", MySqlDbType.Int16, 1, If(checkBox1.Checked, 1, 0))
                cn.AddParameter("@15", MySqlDbType.Decimal, 15, xVal(textBox6.Text))
                cn.AddParameter("@16", MySqlDbType.Int32, 11, ID)
                cn.Command.ExecuteNonQuery()
                If Not Edit Then
                    ' The new id is needed by every statement after this one, and by the variant
                    ' and profile rows.
                    ID = CInt(cn.Command.LastInsertedId)
                    ' The opening stock is a closed stock count, which the item's history reads.
                    cn.Command.CommandText = "INSERT INTO itemcount (countdate, comment, employee, status) VALUES (NOW(), 'Opening stock', @17, TRUE); INSERT INTO itemcounting (cid, itemid, qoh, qty) VALUES (LAST_INSERT_ID(), @18, 0, @15);"
                    cn.AddParameter("@17", MySqlDbType.Int32, 11, EmpID)
                    cn.AddParameter("@18", MySqlDbType.Int32, 11, ID)
                    If xVal(textBox6.Text) <> 0 Then cn.Command.ExecuteNonQuery()
                    ' In multistore, location 1 always gets a stock row for the new item, even
                    ' when the quantity is 0.
                    If MultiStore Then cn.ExecuteTransaction("INSERT INTO items_qty (itemid, locid, lqoh) VALUES (" & ID & ", 1, " & DBVAL(textBox6.Text, "") & ");")
                End If
                ' Units of measure other than the base unit: PriceList rows 1 on, profile 1 prices.
                cn.ExecuteTransaction("DELETE FROM prices WHERE items_id=" & ID & ";")
                If baseUnit IsNot DBNull.Value Then
                    For j As Integer = 1 To pricing.PriceList.Rows.Count - 1
                        Dim r As DataRow = pricing.PriceList.Rows(j)
                        ' Rows with no unit chosen are not stored.
                        If r("uom") Is DBNull.Value OrElse CInt(r("uom")) <= 0 Then Continue For
                        cn.Command.CommandText = "INSERT INTO prices (items_id, units_id, qty, price, p_price, min_price) VALUES (@1, @2, @3, @4, @5, @6);"
                        cn.AddParameter("@1", MySqlDbType.Int32, 11, ID)
                        cn.AddParameter("@2", MySqlDbType.Int32, 11, r("uom"))
                        cn.AddParameter("@3", MySqlDbType.Decimal, 15, xVal(r("qty")))
                        cn.AddParameter("@4", MySqlDbType.Decimal, 15, xVal(r("up1")))
                        ' The purchase price is cost times the unit's quantity. For example, cost
                        ' 2.50 and a box of 12 gives 30.00.
                        cn.AddParameter("@5", MySqlDbType.Decimal, 15, cp * xVal(r("qty")))
                        cn.AddParameter("@6", MySqlDbType.Decimal, 15, xVal(r("mup1")))
                        cn.Command.ExecuteNonQuery()
                        ' Cleared after each row, so the next row's @1 to @6 are added fresh.
                        cn.Command.Parameters.Clear()
                    Next
                End If
                ' Price profiles: Item_pricing.SaveUoM writes each profile's base and unit prices.
                cn.ExecuteTransaction("DELETE FROM profile_basic WHERE items_id=" & ID & ";")
                cn.ExecuteTransaction("DELETE FROM profile_prices WHERE items_id=" & ID & ";")
                ' Profiles are numbered from 1, and SaveUoM runs once per profile per unit row.
                ' For example, 2 profiles and 3 rows give 6 calls.
                For i As Integer = 1 To pricing.Profile_List.Rows.Count
                    For j As Integer = 0 To pricing.PriceList.Rows.Count - 1
                        pricing.SaveUoM(cn, ID, j, i)
                    Next
                Next
                ' Variants are rebuilt only for type 4. Switching an item to another type leaves
                ' its existing variants as they are.
                If ItemType() = 4 Then SaveVariants(cn, up, minp)
                cn.CommitTransaction()
            Catch ex As Exception
                ' Any failure undoes the item, prices, profiles, opening stock and variants
                ' together.
                cn.RollbackTransaction()
                If Not Edit Then ID = 0
                MessageBox.Show(ex.Message, "Error Saving Item")
                Return False
            End Try
        End Using
        ' The audit entry and the items reload run only after the commit.
        AuditLog("Item #" & ID & " (" & Trim(textBox3.Text) & If(Edit, ") Edited.", ") Added."))
        LoadData("items", "", "i_name")
        Return True
    End Function
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        ' The form stays open with its entries when saving fails.
        If SaveItem() Then
            OK = True
            Me.Close()
        End If
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
