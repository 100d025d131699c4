Imports System.IO
Imports MySql.Data.MySqlClient

Namespace POS5
Public Partial Class MoveOut
    Inherits UserControl
    ''' <summary>
    ''' Set to True only by comboButton1_ClickConfirm and by LoadRec with IsConfirm, and back to
    ''' False by ComboButton1ClickX. While True, moveItems finalizes the record, builds the matching
    ''' purchase side for an out move, and changes stock quantities and expiry batches. While False
    ''' it only stores lines.
    ''' </summary>
    Private confirm As Boolean = False

    ''' <summary>
    ''' Written by LoadStore for whichever labels it fills, so after a source is chosen it holds the
    ''' source id. moveItems reads the store ids back from label4.Tag and Label7.Tag before it
    ''' writes them.
    ''' </summary>
    Public StoreID_to As Integer = 0
    Public StoreID_from As Integer = 0
    ''' <summary>
    ''' True sends saves to sales_orders/sales and False to purchase_orders/purchases. It also swaps
    ''' which locations LoadStores offers as destination and as source.
    ''' </summary>
    Public IsOut As Boolean
    ''' <summary>
    ''' Zero marks a move not yet saved, and moveItems then inserts a new header. A positive value
    ''' makes it update that header and replace its lines. NewMove resets it.
    ''' </summary>
    Public recID As Integer = 0
    Public Edit As Boolean = False
    Public holding As Boolean = False
    ''' <summary>
    ''' Late-bound object that receives Switch and ShowMenu calls. CheckBtn calls ShowMenu whenever
    ''' a line is added to or removed from panel1, so this must be assigned before any line exists.
    ''' </summary>
    Public menuPage
    ''' <summary>
    ''' Last cell the mouse entered in the suggestion grid. ItemClick takes its row from here
    ''' because the grid's Click event carries no cell.
    ''' </summary>
    Dim mouseLocation As System.Windows.Forms.DataGridViewCellEventArgs
    ''' <summary>
    ''' Suggestion dropdown under textBox1. suggest fills its columns 0 to 3 with id, name, cost
    ''' price and quantity on hand.
    ''' </summary>
    Dim DG As New DataGridView
    Private _salesHeader As saleHeader

    ''' <summary>
    ''' IsOut is assigned before anything else so that comboButton1.LoadDropDown receives the
    ''' direction. The grid handlers give the list its hide-on-leave, click-to-scan and
    ''' hover-tracking behaviour.
    ''' </summary>
    Public Sub New(MoveOut As Boolean)

        ' This call is required by the designer.
        IsOut = MoveOut
        InitializeComponent()
        SetupSuggestGrid(Me, DG, textBox1, Me.label1.Font, 200)
        AddHandler DG.Leave, AddressOf TextBox1Leave
        AddHandler DG.Click, AddressOf ItemClick
        AddHandler DG.CellMouseEnter, AddressOf ItemMouseEnter
        label1.Text = "Scan Barcode/Item Code/Description"


        ' The shared line header is reused with its price column relabelled, because cart lines
        ' here show cost price rather than selling price.
        _salesHeader = New saleHeader
        _salesHeader.label6.Text = "Unit Cost"
        panel3.Controls.Add(_salesHeader)
        _salesHeader.Dock = DockStyle.Fill
        _salesHeader.BringToFront()
        _salesHeader.FontColor = Color.Black
        _salesHeader.Visible = True

        Label7.Text = ""


        comboButton1.LoadDropDown(IsOut)
        ' Both directions use the same captions. Direction matters only in LoadStores, which
        ' decides which locations each menu lists.
        If IsOut Then
            label5.Text = "Destination"
            Label9.Text = "Source"

        Else
            label5.Text = "Destination"
            Label9.Text = "Source"

        End If

    End Sub
    Sub SetHideOnClick(ctrl As Control)
        HideOnClick(ctrl, AddressOf OutClick)
    End Sub
    Sub OutClick(sender As Object, e As EventArgs)
        DG.Visible = False
    End Sub
    Sub Label1Click(sender As Object, e As EventArgs) Handles label1.Click
        textBox1.Focus()
    End Sub
    ''' <summary>
    ''' Builds the destination and source drop-down menus from locations. For an out move the
    ''' destination list holds every location except id 1 and the source holds id 1; for an in move
    ''' the two are reversed. A list with exactly one entry is preselected into its name label (with
    ''' the id in Tag) and its address label, so the user need not open the menu.
    ''' </summary>
    Public Sub LoadStores()

        ' The store pickers show only in multi-store mode, yet the menus are filled either way.
        panel4.Visible = MultiStore
        DestinationCMS.Items.Clear()
        Dim LocTable As New DataTable
        If IsOut Then
            LoadDatatable(LocTable, "locations", "id <> 1", "", "*")
        Else
            LoadDatatable(LocTable, "locations", "id = 1", "", "*")
        End If

        For i As Integer = 0 To LocTable.Rows.Count - 1
            DestinationCMS.Items.Add(LocTable.Rows(i)("storename").ToString)
            ' The location id travels in Tag, and the click handlers read it back from there.
            DestinationCMS.Items(i).Tag = LocTable.Rows(i)("id")
            DestinationCMS.Items(i).Padding = New System.Windows.Forms.Padding(0)
            AddHandler DestinationCMS.Items(i).Click, AddressOf DestinationToolstripItemCLick
        Next
        ' With zero or several locations the labels keep their current text and Tag.
        If LocTable.Rows.Count = 1 Then
            label4.Tag = LocTable.Rows(0)("id")
            label4.Text = LocTable.Rows(0)("storename").ToString
            Label11.Text = LocTable.Rows(0)("address").ToString
        End If

        ' Clearing keeps the column schema, so the source rows start at index 0 again and line up
        ' with SourceCMS.Items(i) in the loop below.
        LocTable.Rows.Clear()
        SourceCMS.Items.Clear()
        If IsOut Then
            LoadDatatable(LocTable, "locations", "id = 1", "", "*")
        Else
            LoadDatatable(LocTable, "locations", "id <> 1", "", "*")
        End If

        For i As Integer = 0 To LocTable.Rows.Count - 1
            SourceCMS.Items.Add(LocTable.Rows(i)("storename").ToString)
            SourceCMS.Items(i).Tag = LocTable.Rows(i)("id")
            SourceCMS.Items(i).Padding = New System.Windows.Forms.Padding(0)
            AddHandler SourceCMS.Items(i).Click, AddressOf SourceToolstripItemCLick
        Next
        If LocTable.Rows.Count = 1 Then
            Label7.Tag = LocTable.Rows(0)("id")
            Label7.Text = LocTable.Rows(0)("storename").ToString
            Label10.Text = LocTable.Rows(0)("address").ToString
        End If

    End Sub

    ''' <summary>
    ''' Records the chosen source id and shows its name and address. LoadStore also stores the id in
    ''' Label7.Tag, which moveItems checks.
    ''' </summary>
    Private Sub SourceToolstripItemCLick(sender As System.Object, e As System.EventArgs)
        Dim tb As System.Windows.Forms.ToolStripMenuItem = DirectCast(sender, System.Windows.Forms.ToolStripMenuItem)
        StoreID_from = tb.Tag
        LoadStore(StoreID_from, Label7, Label10, False)

    End Sub
    ''' <summary>
    ''' Same as the source handler, but for the destination labels label4 and Label11.
    ''' </summary>
    Private Sub DestinationToolstripItemCLick(sender As System.Object, e As System.EventArgs)
        Dim tb As System.Windows.Forms.ToolStripMenuItem = DirectCast(sender, System.Windows.Forms.ToolStripMenuItem)
        StoreID_to = tb.Tag
        LoadStore(StoreID_to, label4, Label11, False)

    End Sub

    ''' <summary>
    ''' Runs on every non-arrow key release. Each space-separated word must match id, code, name or
    ''' description, so the words are ANDed together and the columns are ORed within each word. For
    ''' example, "red cup" needs "red" somewhere and "cup" somewhere. The text is escaped before
    ''' splitting, so quotes cannot end the LIKE literals.
    ''' </summary>
    Private Sub suggest()
        If textBox1.TextLength = 0 Then
            DG.Visible = False
            Return
        End If
        Using con As New LNBase
            Try
                Dim matches As New DataTable
                Dim tags() As String
                tags = MySqlHelper.EscapeString(textBox1.Text).Split(New Char() _
                    {" "c}, System.StringSplitOptions.RemoveEmptyEntries)
                Dim criteria = ""
                For z As Integer = 0 To tags.Length - 1
                    criteria &= " AND "
                    criteria &= "(id LIKE '%" & tags(z) & "%'"
                    criteria &= " OR code LIKE '%" & tags(z) & "%'"
                    criteria &= " OR i_name LIKE '%" & tags(z) & "%'"
                    criteria &= " OR description LIKE '%" & tags(z) & "%')"
                Next

                ' Only item types below 2 are suggested. Results are ordered by id and then name.
                con.SQL = "SELECT id, i_name, cp, qoh FROM items WHERE item_type < 2" & criteria & " ORDER BY id, i_name;"


                matches.Rows.Clear()
                con.FillDataTable(matches)
                DG.Rows.Clear()
                If matches.Rows.Count > 0 Then
                    ' Every row is copied from row 0, so all rows share the 28-pixel height. The
                    ' list is capped at 15 rows: 20 matches give 15 × 28 = 420 pixels with a
                    ' vertical scrollbar, while 3 matches give 84 pixels and no scrollbar.
                    Dim itemHeight As Integer = 28
                    DG.Rows.Add()
                    DG.Rows(0).Height = itemHeight
                    If matches.Rows.count > 1 Then
                        DG.Rows.AddCopies(0, matches.Rows.count - 1)
                    End If
                    If matches.Rows.count > 15 Then
                        DG.Height = (15 * itemHeight)
                        DG.ScrollBars = ScrollBars.Vertical
                    Else
                        DG.Height = (matches.Rows.count * itemHeight)
                        DG.ScrollBars = ScrollBars.None
                    End If
                    DG.Visible = True
                Else
                    DG.Visible = False
                End If

                ' Cells are filled only after all the rows exist. With no matches this loop does
                ' nothing.
                For i As Integer = 0 To matches.Rows.Count - 1
                    DG.Rows(i).Cells(0).Value = matches.Rows(i)("id")
                    DG.Rows(i).Cells(1).Value = matches.Rows(i)("i_name")
                    DG.Rows(i).Cells(2).Value = matches.Rows(i)("cp")
                    DG.Rows(i).Cells(3).Value = matches.Rows(i)("qoh")
                Next

            Catch ex As Exception
                ' Any query failure is only shown. The grid keeps its previous rows and
                ' visibility.
                MessageBox.Show(ex.Message, "Read item suggestion List error")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' The list stays open when focus moved into the grid itself, so a click on a suggestion still
    ''' reaches ItemClick.
    ''' </summary>
    Sub TextBox1Leave(sender As Object, e As EventArgs) Handles textBox1.Leave
        If DG.Focused <> True Then DG.Visible = False

    End Sub

    ''' <summary>
    ''' Scans the id in column 0 of the row last hovered. This goes down ScanItem's IID path, which
    ''' matches id, code or barcode but not name.
    ''' </summary>
    Sub ItemClick(sender As Object, e As EventArgs)

        DG.Visible = False
        ScanItem(DG.Rows(mouseLocation.RowIndex).Cells(0).Value.ToString)
    End Sub
    Sub ItemMouseEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        mouseLocation = e
    End Sub

    Sub TextBox1TextChanged(sender As Object, e As EventArgs) Handles textBox1.TextChanged

        ' label1 lies over the empty textbox as a placeholder and is hidden once text is typed.
        If textBox1.TextLength > 0 Then
            label1.Visible = False
        Else
            label1.Visible = True
        End If

    End Sub

    Sub TextBox1KeyUp(sender As Object, e As KeyEventArgs) Handles textBox1.KeyUp
        ' Caret moves do not re-query. Every other key, Enter included, reruns suggest.
        If ((e.KeyCode = Keys.Left) Or (e.KeyCode = Keys.Right) Or (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Down)) Then
            Return
        End If
        suggest()

    End Sub

    Sub TextBox1KeyPress(sender As Object, e As KeyPressEventArgs) Handles textBox1.KeyPress
        ' Character 13 is Enter. It scans the typed text, and Handled stops the key from reaching
        ' the textbox.
        If e.KeyChar = Convert.ToChar(13) Then
            ScanItem()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Quantity of this item already in panel1's lines. ScanItem subtracts it so that repeated
    ''' scans of one item count against the same stock.
    ''' </summary>
    Public Function QtyInCart(id As Integer) As Decimal
        Return CartQty(panel1, id)
    End Function

    ''' <summary>
    ''' Adds one cart line for an item found by exact match. With IID given it matches id, code or
    ''' barcode; otherwise it also accepts an exact name. Only the first row by id then name is
    ''' used. For out moves with stock checking on, the item is refused when stock minus cart
    ''' quantity is below 1. When nothing matches, a search dialog opens and the chosen id is
    ''' scanned through this same method.
    ''' </summary>
    Private Sub ScanItem(Optional ByVal IID As String = "")

        ' Nothing to look up when both the textbox and IID are empty.
        If textBox1.TextLength = 0 And IID = "" Then Return

        Using con As New LNBase
            Try
                Dim searchTxt As String = textBox1.Text
                If IID <> "" Then
                    searchTxt = IID
                End If
                ' Escaping happens after the source is chosen, so typed text and a picked id are
                ' quoted the same way.
                searchTxt = MySqlHelper.EscapeString(searchTxt)

                If IID = "" Then
                    con.SQL = "SELECT * from items where item_type < 2 AND (id = '" & searchTxt & "' OR code = '" & searchTxt & "' OR barcode = '" & searchTxt & "' OR i_name = '" & searchTxt & "') order by id, i_name LIMIT 1;"
                Else
                    con.SQL = "SELECT * from items where item_type < 2 AND (id = '" & searchTxt & "' OR code = '" & searchTxt & "' OR barcode = '" & searchTxt & "') order by id, i_name LIMIT 1;"
                End If

                con.InitializeCommand()
                con.OpenConnection()
                con.DataReader = con.Command.ExecuteReader
                Dim qtyOK As Boolean = True
                If con.DataReader.HasRows Then

                    con.DataReader.Read()
                    Dim totalQty As Decimal = 0
                    ' Stock is checked only for out moves with CheckMoveQoH on, and only for items
                    ' whose type is not 2.
                    If ((IsOut) And (CheckMoveQoH And con.DataReader("item_type") <> 2)) Then
                        ' An empty qoh leaves totalQty at 0, so the item counts as having nothing
                        ' on hand.
                        If con.DataReader("qoh").ToString <> "" Then
                            totalQty = con.DataReader("qoh")
                            ' For items with expiry dates, only batches expiring more than
                            ' ExpExtention days after today count as available, and the plain qoh
                            ' is replaced by their total.
                            If (con.DataReader("has_exp_date")) Then
                                totalQty = DSum("item_expiry", "qty", "item_id=" & con.DataReader("id").ToString & " AND exp_date > DATE_ADD(DATE(now()), INTERVAL " & ExpExtention & " DAY)")
                            End If
                        End If
                        ' Example: 3 available and 2 already in the cart gives 1, so the item is
                        ' added. With 3 already in the cart the result is 0 and the item is
                        ' refused.
                        If totalQty - QtyInCart(con.DataReader("id")) < 1 Then
                            Dim nf As New Limited_Item_Quantity
                            Dim expiredNote = ""
                            If con.DataReader("has_exp_date") Then expiredNote = " or All Expired"
                            nf.label1.Text = con.DataReader("i_name").ToString & " is out of stock" & expiredNote & ". Item could not be added."
                            nf.ShowDialog()
                            nf.Dispose()
                            qtyOK = False

                        End If

                    End If
                    ' The cart is left unchanged, and the Using block still disposes the
                    ' connection.
                    If Not qtyOK Then Return

                    panel1.SuspendLayout()
                    Dim xitem As New sItem(Me)
                    ' Out lines are marked as sale lines and follow the stock-check setting. In
                    ' lines are not sale lines.
                    If IsOut Then
                        xitem.saleItem = True
                        xitem.CheckQty = CheckMoveQoH
                    Else
                        xitem.saleItem = False
                    End If


                    ' AddCartLine receives CloseItem and Sum as this line's callbacks, so removing
                    ' the line or changing its amount updates the cart.
                    AddCartLine(panel1, xitem, AddressOf CloseItem, AddressOf Sum)
                    xitem.Has_Expiry_date = con.DataReader("has_exp_date")

                    xitem.QuatityOnHand.Text = con.DataReader("qoh").ToString
                    xitem.qoh = xVal(con.DataReader("qoh"))

                    xitem.Code.Text = con.DataReader("code").ToString
                    ' Items without a code show their id in the code column instead.
                    If xitem.Code.TextLength = 0 Then xitem.Code.Text = con.DataReader("id").ToString
                    xitem.description.Text = con.DataReader("i_name").ToString
                    xitem.Item_Description.Text = con.DataReader("description").ToString
                    ' The quantity starts at 1, so unit price and amount are both the cost price.
                    xitem.qty.Text = 1
                    xitem.UP.Text = Money(con.DataReader("cp"))
                    xitem.Amount.Text = Money(con.DataReader("cp"))
                    xitem.ID = con.DataReader("id").ToString
                    xitem.button5.Visible = SecurityVal(4)
                    ' The return button follows the return allowance for the current direction.
                    If IsOut Then
                        xitem.button2.Visible = AllowOutReturn
                    Else
                        xitem.button2.Visible = AllowInReturn
                    End If

                    If con.DataReader("item_type") = 2 Then
                        xitem.ki = True
                    Else
                        xitem.ki = False
                    End If
                    ' Runs after Has_Expiry_date and ki are set, because the line's expiry check
                    ' may depend on both.
                    xitem.CheckExpDate()

                    Dim baseUnit As String = con.DataReader("base_unit").ToString
                    ' With a base unit, the unit list is filled. The selection is the item's dup
                    ' value when present, or else the base unit. The committed-change handler is
                    ' then called directly so the line recalculates for that unit.
                    If baseUnit <> "" Then
                        xitem.populateUnits(xitem.ID, baseUnit, con.DataReader("cp"), 0)
                        If con.DataReader("dup").ToString = "" Then
                            xitem.unit.SelectedValue = baseUnit
                        Else
                            xitem.unit.SelectedValue = con.DataReader("dup")
                        End If
                        xitem.UnitSelectionChangeCommitted(Nothing, Nothing)
                    End If

                    'Load picture
                    ShowItemPicture(xitem, con.DataReader("img"))

                    xitem.Dock = DockStyle.Top
                    xitem.BringToFront()
                    xitem.Visible = True
                    ' The yellow background marks lines scanned in this session. LoadItems paints
                    ' loaded lines white.
                    xitem.BackColor = Color.FromArgb(255, 255, 150)
                    textBox1.Clear()
                    textBox1.Focus()
                    panel1.ResumeLayout()

                Else
                    ' No exact match: the dialog opens prefilled with the typed text, and a
                    ' confirmed pick re-enters ScanItem by id.
                    DG.Visible = False
                    Dim sfm As New Search_item
                    sfm.saleSearch = False
                    sfm.crit = textBox1.Text
                    sfm.ShowDialog()
                    If sfm.OK Then
                        ScanItem(sfm.itemID)
                    End If
                    sfm.Dispose()

                End If
                con.DataReader.Close()
                con.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading sale item")
            End Try
        End Using


    End Sub

    ''' <summary>
    ''' Used as the close callback from AddCartLine and, in LoadItems, as the Enter handler of
    ''' loaded lines. Both pass panel1 and the sender to CollapseLines.
    ''' </summary>
    Public Sub CloseItem(sender As Object, e As EventArgs)
        CollapseLines(panel1, sender)

    End Sub

    ''' <summary>
    ''' Recomputes the cart total into label2. RightPad is visible only while panel1's vertical
    ''' scrollbar is.
    ''' </summary>
    Private Sub Sum(sender As Object, e As EventArgs)
        Dim amount As Decimal = CartTotal(panel1)

        label2.Text = Money(amount, False)
        If panel1.VerticalScroll.Visible = True Then
            RightPad.Visible = True
        Else
            RightPad.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Opens the destination menu just below label4, offset one pixel left. label6 opens it too.
    ''' </summary>
    Sub Label4Click(sender As Object, e As EventArgs) Handles label4.Click, label6.Click
        DestinationCMS.Show(label4, New Point(-1, label4.Height))
    End Sub


    ''' <summary>
    ''' With an empty cart this leaves the page. Otherwise the user must confirm before NewMove
    ''' discards the lines.
    ''' </summary>
    Sub Button6Click(sender As Object, e As EventArgs) Handles button6.Click
        If panel1.Controls.Count = 0 Then
            menuPage.Switch(1)
        Else
            Dim con As New confirm("Are you sure you want to discard the List?")

            con.button1.Text = "Yes"
            con.button2.Text = "No"
            con.ShowDialog()
            If con.Ok Then
                NewMove()


            End If
            con.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Returns the form to a blank unsaved move. Clearing panel1 fires Panel1ControlRemoved, so
    ''' CheckBtn also resets the buttons and the total.
    ''' </summary>
    Public Sub NewMove()
        label4.Text = ""
        Label7.Text = ""
        label4.Tag = Nothing
        Label7.Tag = Nothing
        textBox1.Enabled = True
        button2.Enabled = True
        Label10.Text = ""
        Label11.Text = ""
        panel1.Controls.Clear()
        StoreID_to = 0
        recID = 0
        button6.Text = "Close"


    End Sub
    Sub ComboButton1Click(sender As Object, e As EventArgs) Handles comboButton1.Click

    End Sub
    ''' <summary>
    ''' Saves the cart as a held move, without confirmation and without touching stock.
    ''' </summary>
    Sub ComboButton1ClickX(sender As Object, e As EventArgs) Handles comboButton1.ClickX
        confirm = False
        moveItems(0)
    End Sub
    ''' <summary>
    ''' Saves or finalizes a move inside one database transaction. x = 0 stores the header with held
    ''' TRUE. x = 1 stores held FALSE and posts the PostSales statements; it is forced on when
    ''' confirm is set and the record already exists. Steps, in order: validate the stores, take
    ''' payment when x starts at 1, check record state and permissions, write the header, write the
    ''' lines, apply stock and expiry changes when confirming, then commit, log, and clear the form.
    ''' </summary>
    Sub moveItems(x As Integer)
        Dim payment As String = "Null"
        ' Without the payment dialog, given, change and tax go into the SQL as the literal 0.
        Dim given As String = "0"
        Dim change As String = "0"
        Dim tax As String = "0"
        Dim toStore As String = ""
        Dim print As Boolean = False
        Dim pRecID As Integer = 0
        Dim PrintPreview As Boolean = False

        ' Both stores must be picked and must differ before anything is written.
        If MultiStore Then 'Validate Store ID

            If label4.Tag Is Nothing Then
                MsgBox("Please Select Destination store.")
                Exit Sub
            End If

            If Label7.Tag Is Nothing Then
                MsgBox("Please Select Source store.")
                Exit Sub
            End If

            If label4.Tag = Label7.Tag Then
                MsgBox("Destination and Source of goods cannot be thesame.")
                Exit Sub
            End If

        End If

        ' The payment path runs only when a caller passes 1. A cancelled dialog leaves without
        ' saving.
        If x = 1 Then
            If label4.Tag Is Nothing Then
                MsgBox("Please Select Store Location to complete the transaction.")
                Exit Sub
            Else
                StoreID_to = label4.Tag
            End If

            Dim addtax As Boolean = False
            If IsOut Then
                If Val(DBSetting(20, "")) = 1 Then 'Tax Goods out
                    addtax = True
                End If
            Else
                If Val(DBSetting(22, "")) = 1 Then 'Tax Goods Recpt
                    addtax = True
                End If
            End If
            ' The destination id doubles as the customer id for the payment dialog, and the cart
            ' total comes from label2.
            toStore = StoreID_to
            Dim frmpm As New Accept_Pament(addtax, True)
            frmpm.Climit = 0
            frmpm.Gtotal = xVal(label2.Text)
            frmpm.custID = xVal(toStore)
            frmpm.ShowDialog()

            print = frmpm.printRec
            If frmpm.OK Then
                PrintPreview = frmpm.PrintPreview
                payment = DBVAL(label2.Text, "")
                If frmpm.textBox3.Text <> "" Then tax = DBVAL(frmpm.textBox3.Text, "")
                If frmpm.textBox2.Text <> "" Then given = DBVAL(frmpm.textBox2.Text, "")
                If frmpm.textBox4.Text <> "" Then change = DBVAL(frmpm.textBox4.Text, "")
            Else
                Exit Sub
            End If
            frmpm.Dispose()
        End If


        ' Confirming needs a held record that already exists, so a move never saved cannot be
        ' confirmed in one step.
        If confirm And recID = 0 Then
            MsgBox("Please Save the move before finalizing it.")
            Exit Sub
        End If
        ' A header with held FALSE in this direction's table is already final and cannot be saved
        ' again.
        If recID > 0 AndAlso Dcount(If(IsOut, "sales_orders", "purchase_orders"), "held = FALSE AND id=" & recID) > 0 Then
            MsgBox("This move is already finalized.")
            Exit Sub
        End If

        If Not ValidCode() Then
            MsgBox("Code validation failed. Transaction not completed")
            Exit Sub
        End If

        ' Both security checks must pass.
        If (Not SecurityVal(28) Or Not SecurityVal(29)) Then 'To Acct or from account set between 1 to max allowed
            MsgBox("This transaction cannot be completed with this account, Transaction aborted")
            Exit Sub
        End If

        Dim SQL As String = ""
        Dim Success As Boolean = False
        Using con As New LNBase

            Try
                ' Every statement from here to CommitTransaction is in one transaction. Any
                ' exception rolls all of them back.
                con.InitializeTransaction()
                Dim IUpd As Boolean = False
                Dim PUpd As Boolean = False
                If IsOut Then
                    'Run sales Order saving here
                    StoreID_to = label4.Tag
                    ' A destination id of 0 is written as SQL NULL.
                    If StoreID_to = 0 Then
                        toStore = "NULL"
                    Else
                        toStore = StoreID_to
                    End If
                    ' The new id is the current maximum plus one. If DMax gives 41, recID becomes
                    ' 42. If its text does not parse, TryParse sets 0 and the id becomes 1.
                    If recID = 0 Then
                        Integer.TryParse(DMax("sales_orders", "id", "").ToString, recID)
                        recID += 1

                        IUpd = False
                        SQL = "INSERT INTO sales_orders (cust_id, date, total, amt, amt_paid, `change`, to_acct, id, held, employee_id, trans_type"
                        If MultiStore Then SQL &= ",locid"
                        ' held is TRUE for a plain save (x = 0) and FALSE for a finalized move.
                        SQL &= ") VALUES (" & toStore & ", Now(), " & DBVAL(label2.Text, "") & ", " & DBVAL(label2.Text, "") & ", " & given & ", " & change & ", " & tax & ", " & recID & ", " & IIf(x = 0, "TRUE", "FALSE") & ", " & EmpID & ", 'move'"
                        If MultiStore Then SQL &= "," & CInt(Label7.Tag)


                        SQL &= ");"

                        con.ExecuteTransaction(SQL)
                    Else

                        ' Confirming an existing out move finalizes it and creates the receiving
                        ' side as a finalized purchase order. That order takes the source as
                        ' supplier and the destination as its location, under its own id from the
                        ' same maximum-plus-one rule.
                        If confirm Then 'If Confirmation then create purchase
                            x = 1
                            Integer.TryParse(DMax("purchase_orders", "id", "").ToString, pRecID)
                            pRecID += 1


                            SQL = "INSERT INTO purchase_orders (supp_id, date, total, amt, amt_paid, `change`, to_acct, id, held, employee_id, trans_type, locid) VALUES (" & Label7.Tag & ", Now(), " & DBVAL(label2.Text, "") & ", " & DBVAL(label2.Text, "") & ", " & given & ", " & change & ", " & tax & ", " & pRecID & ", " & IIf(x = 0, "TRUE", "FALSE") & ", " & EmpID & ", 'move', " & label4.Tag & ");"


                            con.ExecuteTransaction(SQL)

                        End If
                        ' The header is updated in place and its old sales lines are deleted, so
                        ' the loop below writes the current cart as the full line set.
                        IUpd = True 'Already moved
                        SQL = "UPDATE sales_orders SET cust_id=" & StoreID_to & ", total=" & DBVAL(label2.Text, "") & ", amt=" & DBVAL(label2.Text, "") & ", amt_paid=" & given & ", `change`=" & change & ", to_acct=" & tax & ", held=" & IIf(x = 0, "TRUE", "FALSE") & ", employee_id=" & EmpID & ", momo=0 " & IIf(MultiStore, ", locid=" & Label7.Tag, "") & " WHERE id=" & recID & ";"

                        con.ExecuteTransaction(SQL)
                        con.ExecuteTransaction("DELETE FROM sales WHERE rec_id=" & recID & ";")

                    End If
                    ' Finalized out moves post the statements PostSales builds for the sales
                    ' record. When confirming, they also post the statements for the new purchase
                    ' record.
                    If x = 1 Then 'Post Item Transaction SoldItemList
                        Dim SList As List(Of String) = PostSales(1, recID, given, tax, DBVAL(label2.Text, ""))
                        For Si As Integer = 0 To SList.Count - 1
                            con.ExecuteTransaction(SList(Si))
                        Next

                        If confirm Then
                            Dim POList As List(Of String) = PostSales(2, pRecID, given, tax, DBVAL(label2.Text, ""))
                            For Si As Integer = 0 To POList.Count - 1
                                con.ExecuteTransaction(POList(Si))
                            Next
                        End If

                    End If

                Else
                    ' In multi-store mode the source label supplies the supplier id.
                    If MultiStore Then StoreID_to = Label7.Tag
                    If recID = 0 Then
                        Integer.TryParse(DMax("purchase_orders", "id", "").ToString, recID)
                        recID += 1
                        PUpd = False
                        ' toStore is still empty unless the payment path filled it. Then a 0 store
                        ' becomes NULL.
                        If toStore = "" Then toStore = IIf(StoreID_to = 0, "NULL", StoreID_to)

                        SQL = "INSERT INTO purchase_orders (supp_id, date, total, amt, amt_paid, `change`, to_acct, id, held, employee_id, trans_type, taxcode) VALUES (" & toStore & ", Now(), " & DBVAL(label2.Text, "") & ", " & DBVAL(label2.Text, "") & ", " & given & ", " & change & ", " & tax & ", " & recID & ", " & IIf(x = 0, "TRUE", "FALSE") & ", " & EmpID & ", 'move', 0);"


                        con.ExecuteTransaction(SQL)

                    Else
                        PUpd = True
                        ' Confirming an existing in record finalizes it by forcing x to 1.
                        If confirm Then x = 1

                        SQL = "UPDATE purchase_orders SET supp_id=" & StoreID_to & ", total=" & DBVAL(label2.Text, 0) & ", amt=" & DBVAL(label2.Text, 0) & ", amt_paid=" & given & ", `change`=" & change & ", to_acct=" & tax & ", held=" & IIf(x = 0, "TRUE", "FALSE") & ", employee_id=" & EmpID & " WHERE id=" & recID & ";"


                        con.ExecuteTransaction(SQL)
                        ' Old purchase lines are deleted so the loop below rewrites them from the
                        ' cart.
                        con.ExecuteTransaction("DELETE FROM purchases WHERE rec_id=" & recID & ";")
                    End If
                    If x = 1 Then 'Post Item Transaction
                        Dim SList As List(Of String) = PostSales(2, recID, given, tax, DBVAL(label2.Text, ""))
                        For Si As Integer = 0 To SList.Count - 1
                            con.ExecuteTransaction(SList(Si))
                        Next
                    End If


                End If

                Dim KITSQL = ""
                ' Every control in panel1 must be an sItem, because the loop variable's type casts
                ' each one.
                For Each itemz As sItem In panel1.Controls

                    Dim unt As String = ""
                    ' Any failure reading the unit is ignored. A missing selection (Nothing
                    ' compares equal to "" in VB) is then written as SQL null.
                    Try
                        unt = itemz.unit.SelectedValue
                    Catch ex As Exception

                    End Try
                    If unt = "" Then unt = "null"
                    Dim neg As String = ""
                    ' On out moves a return line is stored negative. For example, returning 2 at
                    ' 5.00 writes qty -2 and amount -10.00. The purchase copy and in-move lines
                    ' keep positive values.
                    If itemz.returnItem Then
                        neg = "-"
                    End If
                    If IsOut Then
                        SQL = "(" & itemz.ID & ", '" & MySqlHelper.EscapeString(itemz.description.Text) & "', " & neg & DBVAL(itemz.qty.Text, "") & "," & unt & ", " & DBVAL(itemz.UP.Text, "") & ", " & neg & DBVAL(itemz.Amount.Text, "") & ", " & recID & ", " & itemz.ki.ToString & ", " & neg & DBVAL(itemz.Ext_qty, "") & ", 0)"

                        SQL = "INSERT INTO sales(items_id, description, qty, unit, up, amount, rec_id, ki, ext_qty, taxcode) VALUES " & SQL

                        con.ExecuteTransaction(SQL)
                        ' When confirming, each out line is copied into the receiving purchase
                        ' record under pRecID.
                        If confirm Then
                            SQL = "(" & itemz.ID & ", '" & MySqlHelper.EscapeString(itemz.description.Text) & "', " & DBVAL(itemz.qty.Text, "") & "," & unt & ", " & DBVAL(itemz.UP.Text, "") & ", " & DBVAL(itemz.Amount.Text, "") & ", " & pRecID & ", " & itemz.ki.ToString & ", " & DBVAL(itemz.Ext_qty, "") & ", 0)"

                            SQL = "INSERT INTO purchases(items_id, description, qty, unit, cp, amount, rec_id, ki, ext_qty, taxcode) VALUES " & SQL
                            con.ExecuteTransaction(SQL)
                        End If
                    Else
                        SQL = "(" & itemz.ID & ", '" & MySqlHelper.EscapeString(itemz.description.Text) & "', " & DBVAL(itemz.qty.Text, "") & "," & unt & ", " & DBVAL(itemz.UP.Text, "") & ", " & DBVAL(itemz.Amount.Text, "") & ", " & recID & ", " & itemz.ki.ToString & ", " & DBVAL(itemz.Ext_qty, "") & ", 0)"

                        SQL = "INSERT INTO purchases(items_id, description, qty, unit, cp, amount, rec_id, ki, ext_qty, taxcode) VALUES " & SQL
                        con.ExecuteTransaction(SQL)

                    End If


                    ' For a kit, each component's stock changes by the line's Ext_qty times the
                    ' component quantity. Example: Ext_qty 3 and component qty 2 give "- 6" on an
                    ' out move. A return wraps this as "-(- 6)", which raises stock by 6.
                    If itemz.ki = True Then
                        Dim kitParts As New DataTable

                        LoadDatatable(kitParts, "kititem_items", "items_id=" & itemz.ID, "", "kititem_id, qty")

                        For part As Integer = 0 To kitParts.Rows.Count - 1
                            ' As for plain items below: a move out lowers the components, a move in raises them.
                            Dim kitQty As String = "+ " & DBVAL(itemz.Ext_qty * kitParts.Rows(part)(1), "")
                            If IsOut Then
                                kitQty = "- " & DBVAL(itemz.Ext_qty * kitParts.Rows(part)(1), "")
                            End If
                            If itemz.returnItem Then
                                kitQty = "-(" & kitQty & ")"
                            End If

                            ' Stock changes only when confirming. Plain saves leave quantities
                            ' alone.
                            If confirm Then
                                ' update inventory for the related KIT Items
                                KITSQL = "UPDATE items SET qoh=qoh" & kitQty & " WHERE id=" & kitParts.Rows(part)(0)
                                con.ExecuteTransaction(KITSQL)
                                If MultiStore Then
                                    ' Multi-store stock goes into the per-location row for
                                    ' location 1. A new row starts at the change itself, and an
                                    ' existing row adds it.
                                    KITSQL = "INSERT INTO items_qty (itemid, locid, lqoh) VALUES (" & kitParts.Rows(part)(0) & ", 1, " & kitQty & ") ON DUPLICATE KEY UPDATE lqoh=lqoh+" & kitQty
                                    con.ExecuteTransaction(KITSQL)
                                End If
                            End If
                        Next
                    Else
                        If confirm Then
                            ' Sign rules: an out line lowers stock and an out return raises it. An
                            ' in line raises stock and an in return lowers it. The rules are
                            ' encoded by comparing returnItem with IsOut.
                            Dim qohChange = " - " & DBVAL(itemz.Ext_qty, "")
                            If itemz.returnItem = IsOut Then
                                qohChange = " + " & DBVAL(itemz.Ext_qty, "")
                            End If
                            KITSQL = "UPDATE items SET qoh = qoh" & qohChange & " WHERE id=" & itemz.ID
                            con.ExecuteTransaction(KITSQL)

                            If MultiStore Then
                                ' Same location-1 upsert as for kit components, using the signed
                                ' change.
                                KITSQL = "INSERT INTO items_qty (itemid, locid, lqoh) VALUES (" & itemz.ID & ", 1, " & qohChange & ") ON DUPLICATE KEY UPDATE lqoh=lqoh" & qohChange
                                con.ExecuteTransaction(KITSQL)
                            End If
                        End If
                    End If
                    ' Out moves draw from batches with qty above 0, earliest expiry first. By
                    ' default, batches expiring within ExpExtention days are skipped. When
                    ' confirming, that filter is replaced by the source location. A line showing a
                    ' date (text containing "-") draws only from that date. Confirming also adds a
                    ' new batch at the destination under pRecID.
                    If itemz.Has_Expiry_date Then
                        If IsOut Then
                            ' get item Expiry date
                            Dim fefo As New DataTable
                            Dim cond As String = " AND exp_date > DATE_ADD(DATE(now()), INTERVAL " & ExpExtention & " DAY)"
                            If confirm Then
                                cond = " AND locid = " & Label7.Tag

                            End If

                            If itemz.button6.Text.Contains("-") Then
                                cond = " AND exp_date = '" & MySqlHelper.EscapeString(itemz.button6.Text) & "'"
                            End If
                            LoadDatatable(fefo, "item_expiry", "qty > 0 AND item_id=" & itemz.ID & cond, "exp_date ASC", "*")
                            Dim qtyLeft As Decimal = DBVAL(itemz.Ext_qty, "")
                            If confirm Then
                                SQL = "INSERT INTO item_expiry (item_id, exp_date, qty, purchase_id, locid) VALUES(" & itemz.ID & ", '" & Format(itemz.ExpDate.Value, "yyyy-MM-dd") & "', " & DBVAL(itemz.Ext_qty, "") & ", " & pRecID & ", " & label4.Tag & ");"
                                con.ExecuteTransaction(SQL)

                            End If
                            ' Example: batches of 4 and 5 and a need of 7 subtract 4, then 3, and
                            ' the loop exits at zero. Batches are only changed when confirming.
                            For fe As Integer = 0 To fefo.Rows.Count - 1
                                If confirm Then
                                    If qtyLeft > 0 Then
                                        If fefo.Rows(fe)("qty") > qtyLeft Then
                                            SQL = "UPDATE item_expiry SET qty = qty - " & qtyLeft & " WHERE trans_id=" & fefo.Rows(fe)("trans_id")
                                            qtyLeft = 0
                                        Else
                                            SQL = "UPDATE item_expiry SET qty = qty - " & fefo.Rows(fe)("qty") & " WHERE trans_id=" & fefo.Rows(fe)("trans_id")
                                            qtyLeft -= fefo.Rows(fe)("qty")
                                        End If
                                        con.ExecuteTransaction(SQL)
                                    Else
                                        Exit For
                                    End If

                                    ' When the batches run out, the remainder comes off the last
                                    ' one. Batches of 2 and 3 with a need of 7 leave the last
                                    ' batch at -2, and qtyLeft ends at 0.
                                    If fe = fefo.Rows.Count - 1 And qtyLeft > 0 Then
                                        'Remaining qty added to last fefo record, used when all on hand is expired.
                                        SQL = "UPDATE item_expiry SET qty = qty - " & qtyLeft & " WHERE trans_id=" & fefo.Rows(fe)("trans_id")
                                        con.ExecuteTransaction(SQL)
                                        qtyLeft = 0
                                    End If

                                End If

                            Next

                            ' After the rule above, a remainder can survive only when no batch
                            ' matched at all. The message reports this but the transaction still
                            ' commits.
                            If qtyLeft > 0 And confirm Then
                                MessageBox.Show("There was an error Updating sold Items for Items with Expiry Dates." & vbNewLine & "This may be caused by trying to sell items that are not in stock.", "Error Updating Sales")
                            End If

                        Else
                            ' In moves outside multi-store mode record one new batch per expiring
                            ' line under recID, whether or not the move is confirmed.
                            If Not MultiStore Then

                                SQL = "INSERT INTO item_expiry (item_id, exp_date, qty, purchase_id) VALUES(" & itemz.ID & ", '" & Format(itemz.ExpDate.Value, "yyyy-MM-dd") & "', " & DBVAL(itemz.Ext_qty, "") & ", " & recID & ");"
                                con.ExecuteTransaction(SQL)

                            End If 'not multistore
                        End If
                    End If
                Next

                con.CommitTransaction()
                ' Multi-store out moves are logged only on confirmation. Single-store moves log
                ' created or modified, and multi-store in moves log nothing.
                If IsOut Then
                    If MultiStore Then
                        If confirm Then
                            AuditLog("Move Out #" & recID & " Comfirmed")
                            AuditLog("Move In #" & pRecID & " Confirmed")
                        End If
                    Else


                        If IUpd = True Then
                            AuditLog("Move Out #" & recID & " Modified")
                        Else
                            AuditLog("Move Out #" & recID & " Created")
                        End If
                    End If
                Else
                    If MultiStore Then
                    Else
                        If PUpd = True Then
                            AuditLog("Move In #" & recID & " Modified")
                        Else
                            AuditLog("Move In #" & recID & " Created")
                        End If
                    End If

                End If


                ' Success is set only after the commit, so the form is cleared only when
                ' everything was written.
                Success = True

            Catch ex As Exception
                con.RollbackTransaction()
                MessageBox.Show(ex.Message & vbNewLine & ex.StackTrace, "Error Saving Data")
            End Try
        End Using

        If Success Then
            XMessagebox("Move saved successfully.", 1)
            NewMove()

        End If
    End Sub

    ''' <summary>
    ''' Adding or removing any line keeps the buttons and total in step with the cart.
    ''' </summary>
    Sub Panel1ControlAdded(sender As Object, e As ControlEventArgs) Handles panel1.ControlAdded
        CheckBtn()
    End Sub

    Sub Panel1ControlRemoved(sender As Object, e As ControlEventArgs) Handles panel1.ControlRemoved
        CheckBtn()
    End Sub
    ''' <summary>
    ''' A non-empty cart shows the save button and a Cancel caption, and an empty one restores
    ''' button4 and Close. The total is recomputed in both cases.
    ''' </summary>
    Sub CheckBtn()
        If panel1.Controls.Count > 0 Then
            comboButton1.Visible = True
            button4.Visible = False
            button6.Text = "Cancel"
            menuPage.ShowMenu(True)
        Else
            comboButton1.Visible = False
            button4.Visible = True
            button6.Text = "Close"
            menuPage.ShowMenu(False)
        End If
        Sum(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Fills the given name and address labels from locations and stores the id in sname.Tag. It
    ''' also sets StoreID_to to id, whichever labels are passed. An unknown id leaves both labels
    ''' blank, but the Tag still holds the id. deactivate disables both labels.
    ''' </summary>
    Sub LoadStore(id As Integer, sname As Label, saddress As Label, Optional deactivate As Boolean = False)
        StoreID_to = id
        sname.Tag = id
        sname.Text = ""
        saddress.Text = ""
        sname.Enabled = Not deactivate
        saddress.Enabled = sname.Enabled

        Using con As New LNBase

            Try

                con.SQL = "SELECT * from locations where id = " & id & ";"
                con.InitializeCommand()
                con.OpenConnection()
                con.DataReader = con.Command.ExecuteReader
                If con.DataReader.HasRows Then

                    con.DataReader.Read()
                    sname.Text = con.DataReader("storename").ToString
                    saddress.Text = con.DataReader("address").ToString

                End If

                con.DataReader.Close()
                con.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Location detail")
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Loads a saved move. Confirm mode disables scanning and searching. An in move being confirmed
    ''' reads the sender's sales_orders record and locks the store panels. The loc alias gives
    ''' cust_id and supp_id one name. Held records load editable lines; finalized ones load inactive
    ''' lines.
    ''' </summary>
    Sub LoadRec(id As Integer, Optional IsConfirm As Boolean = False)
        confirm = IsConfirm
        If IsConfirm Then
            textBox1.Enabled = False
            button2.Enabled = False
        Else
            textBox1.Enabled = True
            button2.Enabled = True
        End If
        panel4.Enabled = True
        Panel5.Enabled = True

        recID = id
        ' Clearing first makes the loaded lines replace the cart, and CheckBtn runs for each
        ' removal.
        panel1.Controls.Clear()

        Using con As New LNBase

            Try
                If IsOut Then
                    con.SQL = "SELECT * , cust_id as loc from sales_orders where id = " & id & ";"
                Else
                    If IsConfirm Then
                        panel4.Enabled = False
                        Panel5.Enabled = False
                        con.SQL = "SELECT * , cust_id as loc from sales_orders where id = " & id & ";"
                    Else
                        con.SQL = "SELECT * , supp_id as loc from purchase_orders where id = " & id & ";"
                    End If
                End If

                con.InitializeCommand()
                con.OpenConnection()
                con.DataReader = con.Command.ExecuteReader
                If con.DataReader.HasRows Then

                    con.DataReader.Read()
                    ' A NULL location becomes 0.
                    If con.DataReader("loc").ToString = "" Then
                        StoreID_to = 0
                    Else
                        StoreID_to = con.DataReader("loc")
                    End If
                    ' Confirm mode fills the destination from cust_id and the source from locid.
                    ' Because LoadStore runs twice, StoreID_to ends as the source id.
                    If IsConfirm Then
                        LoadStore(con.DataReader("cust_id"), label4, Label11)
                        LoadStore(con.DataReader("locid"), Label7, Label10)

                    Else
                        ' Outside confirm mode only one side is stored: the destination for out
                        ' moves, the source for in moves.
                        LoadStore(StoreID_to, If(IsOut, label4, Label7), If(IsOut, Label11, Label10))
                    End If

                    label2.Text = Money(con.DataReader("total"))
                    ' Held records load active lines, except in confirm mode. Finalized records
                    ' always load inactive lines.
                    If con.DataReader("held") Then

                        If IsConfirm Then
                            LoadItems(recID, False, True)
                        Else
                            LoadItems(recID)
                        End If

                    Else
                        LoadItems(recID, False)
                    End If

                End If

                con.DataReader.Close()
                con.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading transaction detail")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds cart lines from the saved line rows. The p alias gives up and cp one name. Each
    ''' line reads its item master on a second connection while the outer reader stays open, because
    ''' one MySQL connection serves one open reader at a time. Lines are wired by hand to CloseItem
    ''' and Sum instead of going through AddCartLine.
    ''' </summary>
    Sub LoadItems(xid As String, Optional active As Boolean = True, Optional IsConfirm As Boolean = False)
        Using con As New LNBase
            Try
                If IsOut Then
                    con.SQL = "SELECT *, up as p from sales where rec_id = " & xid & ";"
                Else
                    If IsConfirm Then
                        con.SQL = "SELECT *, up as p from sales where rec_id = " & xid & ";"
                    Else
                        con.SQL = "SELECT *, cp as p from purchases where rec_id = " & xid & ";"
                    End If

                End If
                con.InitializeCommand()
                con.OpenConnection()
                con.DataReader = con.Command.ExecuteReader
                If con.DataReader.HasRows Then
                    panel1.SuspendLayout()
                    While con.DataReader.Read
                        Using con2 As New LNBase
                            Try

                                con2.SQL = "SELECT * from items where id = " & con.DataReader("items_id").ToString & ";"

                                con2.InitializeCommand()
                                con2.OpenConnection()
                                con2.DataReader = con2.Command.ExecuteReader
                                If con2.DataReader.HasRows Then

                                    con2.DataReader.Read()

                                    ' CheckQty stays False while the fields are filled. It is set
                                    ' to CheckQoH only after the line is complete.
                                    Dim xitem As New sItem(Me)
                                    xitem.CheckQty = False
                                    xitem.saleItem = False
                                    xitem.button1.Visible = active
                                    xitem.Visible = False
                                    AddHandler xitem.Enter, AddressOf CloseItem
                                    AddHandler xitem.Amount.TextChanged, AddressOf Sum
                                    AddHandler xitem.Amount.ForeColorChanged, AddressOf Sum
                                    xitem.Width = panel1.Width
                                    panel1.Controls.Add(xitem)
                                    xitem.Code.Text = con2.DataReader("code").ToString
                                    If con2.DataReader("code").ToString = "" Then xitem.Code.Text = con2.DataReader("id").ToString

                                    xitem.description.Text = con.DataReader("description").ToString
                                    ' Quantity, description and unit price come from the saved
                                    ' line. Amount starts at the item's cost price, and FindAmount
                                    ' recomputes it after the unit is set.
                                    xitem.qty.Text = con.DataReader("qty")
                                    xitem.UP.Text = Money(con.DataReader("p"))
                                    xitem.Amount.Text = Money(con2.DataReader("cp"))
                                    xitem.ID = con2.DataReader("id").ToString
                                    ' Saved lines keep no batch: finalizing takes from the earliest ones (FEFO).
                                    xitem.Has_Expiry_date = con2.DataReader("has_exp_date")
                                    xitem.button6.Text = ""
                                    If con2.DataReader("item_type") = 2 Then
                                        xitem.ki = True
                                    Else
                                        xitem.ki = False
                                    End If

                                    Dim baseUnit As String = con2.DataReader("base_unit").ToString
                                    ' The saved unit is restored when present, otherwise the base
                                    ' unit, and it is applied the same way as in ScanItem.
                                    If baseUnit <> "" Then
                                        xitem.populateUnits(xitem.ID, baseUnit, con2.DataReader("cp"), 0)
                                        If con.DataReader("unit").ToString <> "" Then
                                            xitem.unit.SelectedValue = con.DataReader("unit").ToString
                                        Else
                                            xitem.unit.SelectedValue = baseUnit
                                        End If
                                        xitem.UnitSelectionChangeCommitted(Nothing, Nothing)
                                    End If

                                    xitem.FindAmount()
                                    'Load picture
                                    ShowItemPicture(xitem, con2.DataReader("img"))

                                    xitem.Dock = DockStyle.Top
                                    xitem.BringToFront()
                                    xitem.Visible = True
                                    xitem.BackColor = Color.White
                                    xitem.Height = 36
                                    xitem.CheckQty = CheckQoH
                                    ' Multi-store confirmation shows the lines read-only.
                                    ' Otherwise active decides whether they can be edited.
                                    If MultiStore And IsConfirm Then
                                        xitem.ReadOnlyMode = True
                                    Else
                                        xitem.Enabled = active
                                    End If

                                End If

                                con2.DataReader.Close()
                                con2.CloseConnection()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message, "Error Loading purchase item 2")
                            End Try
                        End Using
                    End While
                    panel1.ResumeLayout()
                End If

                con.DataReader.Close()
                con.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading purchase items")
            End Try
        End Using
    End Sub

    Sub Button4Click(sender As Object, e As EventArgs) Handles button4.Click
        menuPage.Switch(3, , True)
    End Sub

    ''' <summary>
    ''' Opens the item search in sale mode over mForm. A pick is scanned by id through ScanItem.
    ''' </summary>
    Sub Button2Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles button2.Click
        Dim sfm As New Search_item

        sfm.saleSearch = True
        ShowPlexiglass(sfm, mForm)
        If sfm.OK Then
            ScanItem(sfm.itemID)
        End If

        sfm.Dispose()


    End Sub

    ''' <summary>
    ''' Opens the source menu just below Label7. Label8 opens it too.
    ''' </summary>
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click, Label7.Click
        SourceCMS.Show(Label7, New Point(-1, Label7.Height))
    End Sub
    Private Sub MoveOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Finalizes the move. moveItems forces x to 1 for an existing record and refuses a record that
    ''' was never saved.
    ''' </summary>
    Private Sub comboButton1_ClickConfirm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboButton1.ClickConfirm
        confirm = True
        moveItems(0)
    End Sub
End Class
End Namespace
