Namespace POS5
''' <summary>
''' The Purchases module, as SalesHolder holds the Sales one: page 1 the purchase page, page 3 the
''' saved purchases (or, with move, the moves in), page 4 the held purchases (the sale pages' HeldSales
''' list on purchase_orders), page 5 the receiving side of a move between stores (MoveOut(False)).
''' </summary>
Public Class PurchaseHolder
    Public _purchase As New purchase
    Public _held As New HeldSales
    Public _MoveOut As New MoveOut(False)
    Private currentPage As Integer = 1

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        _held.IsPurchase = True
        _held.Visible = False
        Me.Controls.Add(_held)
        _held.menuPage = Me
        _held.Dock = DockStyle.Fill
        _held.BringToFront()

        Host(_purchase)
        _MoveOut.Visible = False
        Host(_MoveOut)
    End Sub

    ''' <summary>Adds a page (purchase or MoveOut) filling the holder; clicks beside its scan box hide its suggestions.</summary>
    Private Sub Host(ByVal page As Object)
        Me.Controls.Add(page)
        page.menuPage = Me
        page.Dock = DockStyle.Fill
        page.BringToFront()
        page.SetHideOnClick(label1)
        page.SetHideOnClick(panel1)
        page.SetHideOnClick(Me)
    End Sub

    ''' <summary>Hides the page buttons while the purchase has lines.</summary>
    Public Sub ShowMenu(Optional ByVal hidebtn As Boolean = False)
        button1.Visible = Not hidebtn And currentPage <> 3
        button3.Visible = Not hidebtn And currentPage <> 4
        button4.Visible = Not hidebtn And currentPage <> 1
        button5.Visible = Not hidebtn And currentPage <> 5 And SecurityVal(28)
    End Sub

    Public Sub Switch(ByVal page As Integer, Optional ByVal id As Integer = -1, Optional ByVal move As Boolean = False)
        currentPage = page
        _MoveOut.Visible = (page = 5)
        Select Case page
            Case 1
                _held.Visible = False
                _purchase.Visible = True
                label1.Text = "Purchases"
                If id > 0 Then _purchase.LoadRec(id)
            Case 3
                _purchase.Visible = False
                _held.Visible = True
                label1.Text = If(move, "Inventory-In List", "Purchase Receipts")
                _held.LoadSales(False, move)
            Case 4
                _purchase.Visible = False
                _held.Visible = True
                label1.Text = "Held Purchases"
                _held.LoadSales(True, False)
            Case 5
                _purchase.Visible = False
                _held.Visible = False
                _MoveOut.LoadStores()
                label1.Text = "Item Movement"
                If id > 0 Then _MoveOut.LoadRec(id, False)
        End Select
        ShowMenu(False)
    End Sub

    Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        Switch(3)
    End Sub
    Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        Switch(4)
    End Sub
    Sub Button4Click(ByVal sender As Object, ByVal e As EventArgs) Handles button4.Click
        Switch(1)
    End Sub
    Sub Button5Click(ByVal sender As Object, ByVal e As EventArgs) Handles button5.Click
        Switch(5)
    End Sub
End Class
End Namespace
