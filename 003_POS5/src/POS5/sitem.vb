' A WinForms user control that shows one line of an item list. Its owner sets the public pricing,
' stock and flag fields. Editing the quantity or unit price recomputes amount, discount, base-unit
' quantity and profit. When saleItem and CheckQty are set, quantity, unit and expiry-batch choices
' are checked against stock on hand. populateUnits fills the unit combo, and choosing a unit sets
' qty_per_unit, min_price and the unit price, which FindAmount then uses. CheckExpDate shows
' either an expiry-batch menu loaded from the database or a date picker, and the panel passed to
' New is asked for cart quantities.
Namespace POS5
Public Class sitem
	''' <summary>
	''' Late bound: Button4Click calls QtyInCart on it, so the object passed to New must provide
	''' that method.
	''' </summary>
	Public salePanel
	Private _ReadOnlyMode As Boolean = False
	Public Property ReadOnlyMode() As Boolean
		Get
			Return _ReadOnlyMode
		End Get
		Set(ByVal value As Boolean)
			' Setting True locks the row through setreadonly. Setting False only stores the flag
			' and re-enables nothing. SitemSizeChanged also reads the flag to keep the unit combo
			' hidden.
			_ReadOnlyMode = value
			If value Then
				setreadonly
			End If
		End Set
	End Property
	Public saleItem As Boolean = False
	Public ID As Integer = 0
	Public ItemVar As Integer = 0
	Public VDT As DataTable
	Public ItemType As Integer = 0
	''' <summary>
	''' Number of base units in the chosen unit, copied from unitTable's qty column. The base-unit
	''' row has 1. FindAmount multiplies qty by it to get Ext_qty.
	''' </summary>
	Public qty_per_unit As Decimal = 1
	Public Ext_qty As Decimal = 1
	Public returnItem As Boolean = False
	Public ki As Boolean = False
	Public min_price As Decimal = 0
	Public cp As Decimal = 0
	Public Tax As Decimal = 0
	Public StandardUnitPrice As Decimal = 0
	Public Discount As Decimal = 0
	Public profit As Decimal = 0
    Public CheckQty As Boolean = True
	''' <summary>
	''' Row 0 is the base unit with qty 1, and later rows come from the prices query ordered by qty.
	''' UnitSelectionChangeCommitted reads the columns by position: id, unit, qty, price, cprice,
	''' min_price.
	''' </summary>
	Dim unitTable As New DataTable
    Dim ExpDT As New DataTable
	Private unitID As Integer = -1
	Public qoh As Decimal = 0
	Public UnexpQoh As Decimal = 0
	''' <summary>
	''' Combo index restored when a unit change is refused for stock. It stays -1 until a choice is
	''' accepted.
	''' </summary>
	Public selectedUnit As Integer = -1
    Public Has_Expiry_date As Boolean = False
	Dim exdchanged As Boolean = True
	''' <summary>
	''' Set to tomorrow when the control is created, and used as the earliest expiry date the picker
	''' keeps.
	''' </summary>
	Dim expMin As Date = Today.AddDays(1)
	Public Sub New(ByVal sp As Object)
		' This call is required by the designer.
		InitializeComponent()
        salePanel = sp
		AddHandler qty.KeyPress, AddressOf DecimalKeyPress
		AddHandler UP.KeyPress, AddressOf DecimalKeyPress
        ' The row starts compact, with the text box standing in for the unit combo.
        ' SitemSizeChanged swaps the two by height.
        textBox1.Location = New Point(438, 9)
        textBox1.Visible = true
        unit.Visible = False
        ' Mono's picker throws on a keyed or picked date before its MinDate, which Windows refuses: there
        ' ExpDateValueChanged refuses it.
        If Type.GetType("Mono.Runtime") Is Nothing Then ExpDate.MinDate = expMin Else ExpDate.Value = expMin
        Item_Description.Text = ""
		button5.Enabled = SecurityVal(4)
		button2.Enabled = SecurityVal(6)
	End Sub
	''' <summary>
	''' Hides all five action buttons and makes every input read-only or disabled. Nothing in this
	''' class reverses it.
	''' </summary>
	Sub setreadonly
		button1.Visible = False
		button2.Visible = False
		button3.Visible = False
		button4.Visible = False
		button5.Visible = False
		Code.ReadOnly = True
		description.ReadOnly = True
		qty.ReadOnly = True
		unit.Enabled = False
		textBox1.ReadOnly = True
		UP.ReadOnly = True
		Amount.ReadOnly = True
		ExpDate.Enabled = False
		button6.Enabled = False
		button7.Enabled = False
	End Sub
	Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
		Dim cnf As New confirm("Are you sure you want to remove the item from the list?")
		cnf.button1.Text = "Yes"
		cnf.button2.Text = "No"
		ShowPlexiglass(cnf, mForm)
		' Ok is read after ShowPlexiglass returns, so the row removes itself from its parent's
		' controls only when Yes was chosen.
		if cnf.Ok Then
			Me.Parent.Controls.Remove(Me)
		End If
		cnf.Dispose()
	End Sub
	Sub SitemEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Enter
		' 128 px is above the 70 px threshold in SitemSizeChanged, so entering the row brings the
		' unit combo back. The new colour reaches the child boxes through SitemBackColorChanged.
		Me.Height = 128
        Me.BackColor = Color.FromArgb(255, 255, 150)
	End Sub

	Sub SitemMouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseHover
	End Sub
	Sub SitemMouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
		
	End Sub
	Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        ' Decreasing stops at 1: "3" becomes "2", while "1" or any value at or below 1 is left as
        ' it is.
        If xVal(qty.Text) > 1 Then
            qty.Text = xVal(qty.Text) - 1
        End If


  	End Sub
	Sub Button4Click(ByVal sender As Object, ByVal e As EventArgs) Handles button4.Click
        If saleItem And CheckQty Then
			' Another unit is allowed only while the panel's cart quantity for this ID is below
			' qoh. With qoh 5 and 5 already in the cart, the alert is shown instead.
			If salePanel.QtyInCart(ID) < qoh Then
				qty.Text = xVal(qty.Text) + 1
			Else
				QAlert(description.Text + " is only " + qoh.ToString + " in stock. More quantity cannot be added.")
			End If
		Else
			' When the item isn't a sale or CheckQty is off, the quantity rises without any stock
			' check.
			qty.Text = xVal(qty.Text) + 1
        End If
	End Sub
	Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        ' Toggles returnItem. The red text and the button caption mirror the flag.
        If returnItem Then
            returnItem = False
            Code.ForeColor = Color.Black
            description.ForeColor = Color.Black
            qty.ForeColor = Color.Black
            unit.ForeColor = Color.Black
            UP.ForeColor = Color.Black
            Amount.ForeColor = Color.Black
            textBox1.ForeColor = Color.Black
            button2.Text = "Make Item a Return"
        Else
            returnItem = True
            Code.ForeColor = Color.Red
            description.ForeColor = Color.Red
            qty.ForeColor = Color.Red
            unit.ForeColor = Color.Red
            UP.ForeColor = Color.Red
            Amount.ForeColor = Color.Red
            textBox1.ForeColor = Color.Red
            button2.Text = "Make Item a Sale"
        End If
	End Sub
    Sub UPTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UP.TextChanged
        FindAmount()
    End Sub

    Sub QtyTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles qty.TextChanged
        FindAmount()
    End Sub
    ''' <summary>
    ''' Worked example with UP 12, qty 3, StandardUnitPrice 15, qty_per_unit 6 and cp 1.5. Amount is
    ''' 36, Discount is (15-12)*3 = 9, Ext_qty is 18, and profit is 18*(12/6-1.5) = 9. If
    ''' qty_per_unit is 0, the division throws and is swallowed, so Amount, Discount and Ext_qty
    ''' change but profit keeps its old value.
    ''' </summary>
    Sub FindAmount()
        Try
            Amount.Text = Money(xVal(UP.Text) * xVal(qty.Text))
            ' Positive when the entered price is below the standard price, negative when above.
            Discount = (StandardUnitPrice - xVal(UP.Text)) * xVal(qty.Text)
            Ext_qty = xVal(qty.Text) * qty_per_unit
            profit = Ext_qty * ((xVal(UP.Text) / qty_per_unit) - cp)
        Catch ex As Exception

        End Try

    End Sub
    Sub UPEnter(ByVal sender As Object, ByVal e As EventArgs) Handles UP.Enter
        Try
            Dim price = xVal(UP.Text)
            ' Only sale items are clamped. With min_price 10, an entered 8 brings up the message
            ' and becomes 10.
            If price < min_price And saleItem Then
                MsgBox("Unit Price for this Item is " + Money(min_price) + " " + vbNewLine + "You are not Allowed to enter a smaller price.")
                price = min_price
            End If
            ' A zero price clears the box so a new value can be typed rather than edited.
            If price = 0 Then
                UP.Text = ""
            Else
                UP.Text = price
            End If
        Catch ex As Exception

        End Try
    End Sub
    Sub UPLeave(ByVal sender As Object, ByVal e As EventArgs) Handles UP.Leave
        Try
            ' Runs the same minimum-price clamp on leaving, so a price typed while focused is
            ' checked before Money formats it. Each UP.Text change fires UPTextChanged and so
            ' FindAmount.
            UPEnter(Nothing, Nothing)
            UP.Text = Money(UP.Text)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' ID, saleItem and Has_Expiry_date must be set first, because LoadExpDates queries by ID.
    ''' </summary>
    Sub CheckExpDate()
        If Has_Expiry_date Then
            label3.Visible = True
            If saleItem Then
                ExpDate.Visible = False
                button6.Visible = True
                button7.Visible = True
                LoadExpDates()
            Else
                button6.Visible = False
                button7.Visible = False
                ExpDate.Visible = True
            End If
        Else
            label3.Visible = False
            button6.Visible = False
            button7.Visible = False
            ExpDate.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' When bu isn't a positive number, no rows are added and the combo is bound to an empty table.
    ''' Otherwise row 0 holds the base unit, with up in both price columns.
    ''' </summary>
    Public Sub populateUnits(ByVal Iid As Integer, ByVal bu As String, ByVal up As Decimal, Optional ByVal min_up As Decimal = 0)
        unitTable.Columns.Add("id")
        unitTable.Columns.Add("unit")
        unitTable.Columns.Add("qty")
        unitTable.Columns.Add("price")
        unitTable.Columns.Add("cprice")
        unitTable.Columns.Add("min_price")
        unitTable.Rows.Clear()
        If Val(bu) > 0 Then
            unitTable.Rows.Add()
            unitTable.Rows(0)(0) = bu
            unitTable.Rows(0)(1) = Dlookup("unit", "units", "id=" & Val(bu))
            unitTable.Rows(0)(2) = 1
            unitTable.Rows(0)(3) = up
            unitTable.Rows(0)(4) = up
            unitTable.Rows(0)(5) = min_up
            Using db As New LNBase
            With db
                Try
                    .SQL = "SELECT id, unit, qty, price, p_price, min_price FROM prices, units WHERE id=units_id AND items_id=" & Iid & " order by qty;"
                    .InitializeCommand()
                    .OpenConnection()
                    .DataReader = .Command.ExecuteReader
                    ' Starts at 1 because row 0 already holds the base unit, so each reader row
                    ' goes into the row just added.
                    Dim i As Integer = 1
                    If .DataReader.HasRows Then
                        Do While .DataReader.Read
                            unitTable.Rows.Add()
                            unitTable.Rows(i)(0) = .DataReader(0)
                            unitTable.Rows(i)(1) = .DataReader(1)
                            unitTable.Rows(i)(2) = .DataReader(2)
                            unitTable.Rows(i)(3) = .DataReader(3)
                            unitTable.Rows(i)(4) = .DataReader(4)
                            unitTable.Rows(i)(5) = .DataReader(5)
                            i += 1
                        Loop
                    End If
                    .DataReader.Close()
                    .CloseConnection()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Load Units Error")
                End Try
            End With
            End Using
        End If
        ' ValueMember id is what UnitSelectionChangeCommitted compares against the table's first
        ' column.
        unit.DataSource = unitTable
        unit.ValueMember = "id"
        unit.DisplayMember = "unit"

    End Sub
    Sub Button5Click(ByVal sender As Object, ByVal e As EventArgs) Handles button5.Click
        Try

            ' Opens the Inventory form in edit mode for this item's ID. Nothing here reloads this
            ' row's fields afterwards.
            Dim editForm As New Inventory
            editForm.ID = ID
            editForm.Edit = True
            ShowPlexiglass(editForm, mForm)
            editForm.Dispose()
            Threading.Thread.Sleep(200)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lists only batches with stock that expire more than ExpExtention days from today, earliest
    ''' first. With batches of 4 and 6, "&lt;All Valid&gt;" is tagged 10, each date is tagged with
    ''' its own qty, qoh becomes 4 and button6 shows the earliest date. With no rows the menu stays
    ''' empty, the button reads "&lt;Empty&gt;" and qoh is untouched.
    ''' </summary>
    Sub LoadExpDates()
        button6.Text = "<Empty>"
        ExpDates.Items.Clear()
        ' Reset so that reloading does not add to an earlier total.
        UnexpQoh = 0
        Using db As New LNBase
        With db
            Try
                .SQL = "SELECT * FROM item_expiry WHERE qty > 0 AND item_id=" & ID & " AND exp_date > DATE_ADD(DATE(now()), INTERVAL " & ExpExtention & " DAY) ORDER by exp_date ASC;"
                .InitializeCommand()
                .OpenConnection()
                .DataReader = .Command.ExecuteReader
                Dim i As Integer = 0
                If .DataReader.HasRows Then
                    button6.Text = "Unknown"
                    ExpDates.Items.Add("<All Valid>")
                    AddHandler ExpDates.Items(0).Click, AddressOf Exp_Click
                    Do While .DataReader.Read
                        Dim exdate As String = Format(.DataReader("exp_date"), "yyyy-MM-dd")
                        If i = 0 Then
                            button6.Text = exdate
                            qoh = .DataReader("qty")
                        End If

                        ExpDates.Items.Add(exdate)
                        ExpDates.Items(i + 1).Tag = .DataReader("qty")
                        UnexpQoh += .DataReader("qty")
                        AddHandler ExpDates.Items(i + 1).Click, AddressOf Exp_Click
                        i += 1
                    Loop
                    ExpDates.Items(0).Tag = UnexpQoh
                    ExpDates.Items(0).Select()
                End If
                .DataReader.Close()
                .CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Load Expiry dates Error")
            End Try
        End With
        End Using
    End Sub
	''' <summary>
	''' Compares the required base units with the clicked batch's tag. For qty 2 of a 6-unit pack
	''' against a tag of 10, 12 exceeds 10 and the batch is refused. Otherwise qoh takes the tag and
	''' button6 shows the batch text.
	''' </summary>
	Private Sub Exp_Click(sender As Object, e As EventArgs)
        Try
            Dim oldQoh = qoh
            Dim batch As ToolStripItem = sender
            Dim batchQoh As Decimal = batch.Tag
            If xVal(qty.Text) * qty_per_unit > batchQoh And saleItem And CheckQty Then
                QAlert(description.Text + " With the selected Expiry dates are either out of stock or Expired.")
                qoh = oldQoh
            Else
                qoh = batchQoh
                button6.Text = batch.Text
                batch.Select()
            End If
            ' The label shows qoh whether the batch was accepted or refused.
            QuatityOnHand.Text = qoh
        Catch ex As Exception

        End Try

	End Sub
	Sub QAlert(str As String)
		Dim wrn As New Limited_Item_Quantity
		wrn.label1.Text = str
		wrn.ShowDialog()
		wrn.Dispose()
	End Sub
	''' <summary>
	''' Finds the unitTable row whose id matches the committed value. When CheckQty and saleItem are
	''' on and ki is off, a unit holding more base units than qoh is refused. For example, qoh 5
	''' with a 6-unit pack reverts to selectedUnit and leaves price and qty_per_unit as they were.
	''' </summary>
	Sub UnitSelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles unit.SelectionChangeCommitted
		For i As Integer = 0 To unitTable.Rows.Count - 1
			If unitTable.Rows(i)(0) = unit.SelectedValue Then
				If CheckQty And Not ki And saleItem Then
					If qoh < unitTable.Rows(i)(2) Then
                        unit.SelectedIndex = selectedUnit
                        QAlert(description.Text + " is NOT enough for the selected unit.")
						Exit For
					Else
						selectedUnit = unit.SelectedIndex
					End If
				Else
					selectedUnit = unit.SelectedIndex
				End If
                qty_per_unit = unitTable.Rows(i)(2)
                min_price = unitTable.Rows(i)(5)
                ' Sale items take the price column and other items the cprice column.
                ' StandardUnitPrice follows, so Discount is measured against it, and setting
                ' UP.Text triggers FindAmount.
                If saleItem Then
                    StandardUnitPrice = unitTable.Rows(i)(3)
                    UP.Text = Money(unitTable.Rows(i)(3))
                Else
                    StandardUnitPrice = unitTable.Rows(i)(4)
                    UP.Text = Money(unitTable.Rows(i)(4))
                End If
                Exit For
			End If
		Next
	End Sub

	Sub SitemBackColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.BackColorChanged
		Code.BackColor = Me.BackColor
		description.BackColor = Me.BackColor
		qty.BackColor = Me.BackColor
		unit.BackColor = Me.BackColor
		UP.BackColor = Me.BackColor
		Amount.BackColor = Me.BackColor
		textBox1.BackColor = Me.BackColor
	End Sub
    Sub UnitSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles unit.SelectedIndexChanged

    End Sub
    Sub TextBox1Enter(ByVal sender As Object, ByVal e As EventArgs) Handles textBox1.Enter

    End Sub
    Sub UnitLeave(ByVal sender As Object, ByVal e As EventArgs) Handles unit.Leave

    End Sub

    Sub SitemSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' Below 70 px the text box copies the combo's text and replaces it. At 70 px or more the
        ' combo comes back, except in ReadOnlyMode, where the read-only text box stays.
        If Me.Height < 70 Then
            textBox1.Text = unit.Text
            textBox1.Visible = True
            unit.Visible = False
        Else
            If Not ReadOnlyMode Then
                unit.Visible = True
                textBox1.Visible = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Draws a red rounded outline inside the bounds, then clips the button to a slightly larger
    ''' rounded path so the corners outside it aren't drawn. The region is rebuilt on every paint.
    ''' </summary>
    Sub Button1Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles button1.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, (button1.Width - 1), (button1.Height - 1))
        Dim gp As Drawing2D.GraphicsPath = GetRoundedPath(rect, 15)
        e.Graphics.DrawPath(New Pen(Brushes.Red, 1), gp)
        rect = New Rectangle(-1, -1, button1.Width + 1, button1.Height + 1)
        gp = GetRoundedPath(rect, 15)
        button1.Region = New Region(gp)
    End Sub
    Sub QtyKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles qty.KeyPress
    End Sub
    Sub ExpDateValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ExpDate.ValueChanged
        If ExpDate.Value < expMin Then ExpDate.Value = expMin
    End Sub
    ''' <summary>
    ''' Both buttons open the same batch menu, placed just below button6.
    ''' </summary>
    Sub Button6Click(ByVal sender As Object, ByVal e As EventArgs) Handles button6.Click, button7.Click
        ExpDates.Show(button6, New Point(0, button6.Height + 1))
    End Sub
    Sub Item_DescriptionClick(ByVal sender As Object, ByVal e As EventArgs) Handles Item_Description.Click
        ' Only ItemType 4 opens the variant picker.
        If ItemType = 4 Then
            Dim finder As New Savevarients(VDT, description.Text)
            finder.ProdVar = ItemVar
            finder.itemID = ID
            finder.ShowDialog()
            If finder.OK Then

                Using db As New LNBase
                With db
                    Try
                        ' On OK the variant row chosen by ProdVar replaces ItemVar, qoh, the
                        ' description, UP and min_price. StandardUnitPrice is left as it was. If
                        ' no row matches, every field stays unchanged.
                        .SQL = "SELECT * FROM product_variant WHERE pv_id = " + finder.ProdVar.ToString + ";"
                        .InitializeCommand()
                        .OpenConnection()
                        .DataReader = .Command.ExecuteReader
                        If .DataReader.HasRows Then
                            .DataReader.Read()
                            ItemVar = .DataReader("pv_id")
                            qoh = .DataReader("qoh")
                            Item_Description.Text = .DataReader("description").ToString
                            UP.Text = Money(.DataReader("up"))
                            min_price = .DataReader("min_price")
                        End If
                        .DataReader.Close()
                        .CloseConnection()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error Selecting Varient Item")
                    End Try
                End With
                End Using
                FindAmount()
            Else
                ' Cancel disposes the picker and leaves. The OK path disposes it after
                ' recalculating.
                finder.Dispose()
                Exit Sub
            End If
            finder.Dispose()
        End If
    End Sub
End Class
End Namespace
