Namespace POS5
''' <summary>Sale Lines (SalesHolder page 2): every line of the paid sales, newest first.</summary>
Public Class All_Sales
    Public menuPage
    ''' <summary>The rows listed last.</summary>
    Public Rows As New DataTable
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub LoadSales()
        Dim t As DataTable = QueryTable("SELECT o.`date`, o.id AS receipt, l.description, l.qty, u.unit, l.up AS price, l.amount FROM sales l INNER JOIN sales_orders o ON o.id = l.rec_id LEFT JOIN units u ON u.id = l.unit" &
                                        " WHERE o.held = FALSE AND IFNULL(o.trans_type, '') <> 'move' ORDER BY o.`date` DESC, l.id DESC LIMIT 1000;")
        If t Is Nothing Then t = New DataTable
        Rows = t
        dataGridView1.DataSource = Rows
    End Sub

    ''' <summary>Opens the receipt of the chosen line.</summary>
    Sub DataGridView1CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Return
        menuPage.Switch(1, CInt(dataGridView1.Rows(e.RowIndex).Cells(1).Value))
    End Sub
End Class
End Namespace
