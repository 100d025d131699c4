Namespace POS5
''' <summary>
''' One transaction of a contact's history (Person_history's View Detail): the order ID of the kind
''' transType names ("purchase" in purchase_orders / purchases, else sales_orders / sales) with its
''' lines.
''' </summary>
Public Class SaleHistory
    Public ID As Integer
    Public transType As String
    ''' <summary>The lines shown.</summary>
    Public Rows As New DataTable
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub LoadDetail()
        Dim purchase As Boolean = LCase(transType) = "purchase"
        Dim header As DataTable = QueryTable("SELECT `date`, total, amt_paid, to_acct FROM " & If(purchase, "purchase_orders", "sales_orders") & " WHERE id = @0;", ID)
        If header IsNot Nothing AndAlso header.Rows.Count > 0 Then
            label1.Text = transType & " #" & ID & "   " & Format(header.Rows(0)("date"), "yyyy-MM-dd HH:mm") & "   Total " & Money(header.Rows(0)("total")) & "   Paid " & Money(header.Rows(0)("amt_paid")) & "   Tax " & Money(header.Rows(0)("to_acct"))
        End If
        Dim lines As DataTable = QueryTable("SELECT l.description, l.qty, u.unit, l." & If(purchase, "cp", "up") & " AS price, l.amount FROM " & If(purchase, "purchases", "sales") & " l LEFT JOIN units u ON u.id = l.unit WHERE l.rec_id = @0 ORDER BY l.id;", ID)
        If lines Is Nothing Then lines = New DataTable
        Rows = lines
        dataGridView1.DataSource = Rows
    End Sub

    Sub SaleHistoryLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadDetail()
    End Sub

    Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        Me.Close()
    End Sub
End Class
End Namespace
