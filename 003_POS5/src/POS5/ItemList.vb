Imports MySql.Data.MySqlClient
Namespace POS5
''' <summary>
''' ItemsHolder's item list: items searched by id, code, barcode, name or description, a page of
''' ItemsPerPage at a time (pagination calls Reload). Add and edit go through Inventory.
''' </summary>
Public Class ItemList
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub ItemListLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gives the pagination control the list to call back, through Reload.
        pagination1.myParent = Me
    End Sub
    ''' <summary>
    ''' Pagination calls this with a page number, and the current search text is reused.
    ''' </summary>
    Public Sub Reload(ByVal page As Integer)
        ItemLoad(textBox1.Text, page)
    End Sub
    Public Sub ItemLoad(Optional ByVal search As String = "", Optional ByVal page As Integer = 0)
        pagination1.myParent = Me
        button1.Enabled = SecurityVal(3)
        addItemToolStripMenuItem.Enabled = button1.Enabled
        editItemToolStripMenuItem.Enabled = SecurityVal(4)
        ' Page 0, the default, and any negative page become page 1.
        If page < 1 Then page = 1
        Dim cond As String = ""
        If search <> "" Then
            ' The same filter serves both the count and the page query, so the total matches the
            ' rows paged through. Matching id as text means "12" also finds 112 and 1205.
            cond = " WHERE (lcase(items.id) LIKE @s OR lcase(code) LIKE @s OR lcase(barcode) LIKE @s OR lcase(i_name) LIKE @s OR lcase(description) LIKE @s)"
        End If
        dataGridView1.Rows.Clear()
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT COUNT(*) FROM items" & cond & ";"
                cn.InitializeCommand()
                ' The search is lowercased and wrapped in % to match anywhere. The parameter is
                ' added even when no filter uses it.
                cn.Command.Parameters.AddWithValue("@s", "%" & LCase(search) & "%")
                cn.OpenConnection()
                ' The total is counted before the page is read, so pagination can size itself
                ' first.
                pagination1.Paginate(CInt(cn.Command.ExecuteScalar()))
                ' The offset is (page - 1) times ItemsPerPage. For example, page 3 with 20 per
                ' page gives LIMIT 40, 20.
                cn.Command.CommandText = "SELECT items.id, code, i_name, description, category, qoh, up FROM items LEFT JOIN categories ON categories.id=items.category_id" & cond & " ORDER BY i_name LIMIT " & CInt((page - 1) * ItemsPerPage) & ", " & ItemsPerPage & ";"
                cn.DataReader = cn.Command.ExecuteReader
                Dim i As Integer = 0
                While cn.DataReader.Read
                    dataGridView1.Rows.Add()
                    ' Indexing by i works because the grid was cleared above.
                    dataGridView1.Rows(i).Height = 30
                    dataGridView1.Rows(i).Cells(0).Value = cn.DataReader("id")
                    dataGridView1.Rows(i).Cells(1).Value = cn.DataReader("code").ToString
                    dataGridView1.Rows(i).Cells(2).Value = cn.DataReader("i_name").ToString
                    dataGridView1.Rows(i).Cells(3).Value = cn.DataReader("description").ToString
                    dataGridView1.Rows(i).Cells(4).Value = cn.DataReader("category").ToString
                    dataGridView1.Rows(i).Cells(5).Value = cn.DataReader("qoh").ToString
                    dataGridView1.Rows(i).Cells(6).Value = Money(cn.DataReader("up"))
                    i += 1
                End While
                pagination1.ItemsCount(i, page)
                cn.DataReader.Close()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Inventory Items")
            End Try
        End Using
    End Sub
    Sub TextBox1TextChanged(sender As Object, e As EventArgs) Handles textBox1.TextChanged
        ' Each change to the search restarts at page 1.
        ItemLoad(textBox1.Text, 1)
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click, addItemToolStripMenuItem.Click
        If Not SecurityVal(3) Then Exit Sub
        Dim f As New Inventory
        ShowPlexiglass(f, mForm)
        If f.OK Then ItemLoad(textBox1.Text, 1)
        f.Dispose()
        Threading.Thread.Sleep(200)
    End Sub
    Sub EditItem(sender As Object, e As EventArgs) Handles editItemToolStripMenuItem.Click, dataGridView1.CellDoubleClick
        ' Or does not short-circuit, so SecurityVal(4) is checked even when no row is selected.
        ' Either condition exits.
        If dataGridView1.CurrentRow Is Nothing Or Not SecurityVal(4) Then Exit Sub
        Dim f As New Inventory
        f.ID = CInt(dataGridView1.CurrentRow.Cells(0).Value)
        f.Edit = True
        ShowPlexiglass(f, mForm)
        ' After an edit the current page is kept, while an add in Button1Click returns to page 1.
        If f.OK Then ItemLoad(textBox1.Text, pagination1.page)
        f.Dispose()
        Threading.Thread.Sleep(200)
    End Sub
End Class
End Namespace
