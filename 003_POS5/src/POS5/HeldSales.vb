Namespace POS5
''' <summary>
''' The list of held sales, of paid receipts, or of saved moves (SalesHolder pages 4 and 3); with
''' IsPurchase, of held and saved purchases or of moves in (PurchaseHolder; in multistore only those
''' into location 1, which receiving credits). Opening a row goes back to its page
''' with menuPage.Switch(page, id); a draft move can also be finalized (MoveOut.LoadRec, then Finalize or Receive).
''' </summary>
Public Class HeldSales
    Public menuPage
    Public IsPurchase As Boolean = False
    ''' <summary>The rows listed last.</summary>
    Public Rows As New DataTable
    Private isMove As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub LoadSales(ByVal held As Boolean, ByVal move As Boolean)
        isMove = move
        button2.Visible = move
        Dim orders As String = If(IsPurchase, "purchase_orders", "sales_orders")
        Dim t As DataTable
        If move Then
            t = QueryTable("SELECT o.id, o.`date`, l.storename AS store, o.total, IF(o.held, 'Draft', 'Finalized') AS status FROM " & orders & " o LEFT JOIN locations l ON l.id = o." & If(IsPurchase, "supp_id", "cust_id") &
                           " WHERE o.trans_type = 'move'" & If(IsPurchase And MultiStore, " AND o.locid = @0", "") & " ORDER BY o.`date` DESC, o.id DESC LIMIT 500;", 1)
        Else
            t = QueryTable("SELECT o.id, o.`date`, c.cname AS " & If(IsPurchase, "supplier", "customer") & ", o.total, o.amt_paid AS paid FROM " & orders & " o LEFT JOIN contacts c ON c.id = o." & If(IsPurchase, "supp_id", "cust_id") &
                           " WHERE o.held = @0 AND IFNULL(o.trans_type, '') <> 'move' ORDER BY o.`date` DESC, o.id DESC LIMIT 500;", held)
        End If
        If t Is Nothing Then t = New DataTable
        Rows = t
        dataGridView1.DataSource = Rows
        label1.Text = Rows.Rows.Count & If(move, " moves", If(held, " held", " receipts"))
    End Sub

    Private Function SelectedID() As Integer
        If dataGridView1.CurrentRow Is Nothing Then Return 0
        Return CInt(dataGridView1.CurrentRow.Cells(0).Value)
    End Function

    ''' <summary>Open: the sale (purchase) page, or the move page, with the chosen record.</summary>
    Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click, dataGridView1.CellDoubleClick
        Dim id As Integer = SelectedID()
        If id <= 0 Then Return
        menuPage.Switch(If(isMove, 5, 1), id)
    End Sub

    ''' <summary>Finalize (receive) a saved move: MoveOut opens it to confirm; a move in opens as saved, from purchase_orders.</summary>
    Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        Dim id As Integer = SelectedID()
        If id <= 0 Then Return
        menuPage.Switch(5)
        menuPage._MoveOut.LoadRec(id, Not IsPurchase)
    End Sub

    Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        menuPage.Switch(If(isMove, 5, 1))
    End Sub
End Class
End Namespace
