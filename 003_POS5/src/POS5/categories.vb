Imports System.ComponentModel
Namespace POS5
Partial Public Class categories
	
	Public Sub New()
		InitializeComponent()
		' RowMenus is applied to the grid once, right after the designer controls exist, so it
		' runs before any rows are loaded.
		RowMenus(dataGridView1)
	End Sub
	
	Public Sub CategoriesLoad(sender As Object, e As EventArgs)
	  ' Hands the pager a reference to this form, so the pager has a link back to it.
	  pagination1.myParent = Me
    End Sub
	
    ''' <summary>
    ''' Refreshes the add, edit and delete control states from SecurityVal, then reloads the
    ''' requested page with whatever search text is in the box. This keeps the filter when paging.
    ''' </summary>
    Public Sub Reload(ByVal page As Integer)
        addCategoryToolStripMenuItem.Enabled = DB_Module.SecurityVal(16)
        addCategoryToolStripMenuItem1.Enabled = DB_Module.SecurityVal(16)
        button1.Enabled = DB_Module.SecurityVal(16)
        editCategoryToolStripMenuItem.Enabled = DB_Module.SecurityVal(17)
        deleteCategoryToolStripMenuItem.Enabled = DB_Module.SecurityVal(18)
        ItemLoad(textBox1.Text, page)
    End Sub
    ''' <summary>
    ''' Counts the matching categories first so the pager knows the total, then fetches one page.
    ''' The same filter is used for the count and for the fetch, so the two stay consistent. Edit
    ''' and delete are hidden here, while Reload only disables them.
    ''' </summary>
    Public Sub ItemLoad(Optional ByVal search As String = "", Optional page As Integer = 0)
        button1.Enabled = DB_Module.SecurityVal(16)
        addCategoryToolStripMenuItem.Enabled = button1.Enabled
        editCategoryToolStripMenuItem.Visible = DB_Module.SecurityVal(17)
        deleteCategoryToolStripMenuItem.Visible = DB_Module.SecurityVal(18)
        Dim tcount As Integer = 0
        If search = "" Then
            ' An empty criteria string counts every row in categories.
            tcount = DB_Module.Dcount("categories", "", "*", False)
        Else
            ' The search is lowercased to match the lcase() columns. Backslashes and quotes are
            ' doubled before being placed in the LIKE literal. Because search itself is
            ' reassigned, the escaped form is what the SELECT below reuses.
            search = LCase(search)
            search = search.Replace("\", "\\").Replace("'", "''")
            Dim srch As String = "lcase(id) Like '%" & search & "%'"
            srch &= " Or lcase(category) Like '%" & search & "%'"
            tcount = DB_Module.Dcount("categories", srch, "*", False)
        End If
        pagination1.Paginate(tcount)
        ' The default page of 0 from a text change becomes page 1. The offset is (page - 1) *
        ' ItemsPerPage, so page 3 with 20 per page gives LIMIT 40, 20.
        If page < 1 Then page = 1
        ' Clearing the grid first lets count double as the index of each newly added row.
        dataGridView1.Rows.Clear()
        Using cn As New LNBase
            Try
                Dim sr As String = ""
                If search = "" Then
                    cn.SQL = "SELECT * FROM categories ORDER BY lcase(category) LIMIT " & CInt((page - 1) * ItemsPerPage) & ", " & ItemsPerPage & ";"
                Else
                    sr = " WHERE lcase(id) Like '%" & search & "%'"
                    sr &= " Or lcase(category) Like '%" & search & "%'"
                    sr &= " ORDER BY lcase(category)"
                    cn.SQL = "SELECT * FROM categories" & sr & " LIMIT " & CInt((page - 1) * ItemsPerPage) & ", " & ItemsPerPage & ";"
                End If
                cn.InitializeCommand()
                cn.OpenConnection()
                cn.DataReader = cn.Command.ExecuteReader
                Dim count As Integer = 0
                ' With results, the grid-wide menu is removed and each row carries
                ' contextMenuStrip1. With no results, the grid itself gets contextMenuStrip2.
                If cn.DataReader.HasRows Then
                    dataGridView1.ContextMenuStrip = Nothing
                    While cn.DataReader.Read
                        dataGridView1.Rows.Add()
                        dataGridView1.Rows(count).Height = 30
                        dataGridView1.Rows(count).Cells(0).Value = cn.DataReader("id")
                        dataGridView1.Rows(count).Cells(1).Value = cn.DataReader("deptcode").ToString
                        dataGridView1.Rows(count).Cells(2).Value = cn.DataReader("category").ToString
                        dataGridView1.Rows(count).Cells(3).Value = cn.DataReader("itemprefix").ToString
                        dataGridView1.Rows(count).ContextMenuStrip = contextMenuStrip1
                        count += 1
                    End While
                Else
                    dataGridView1.ContextMenuStrip = contextMenuStrip2
                End If
                ' Tells the pager how many rows this page actually shows, which can be fewer than
                ' ItemsPerPage on the last page.
                pagination1.ItemsCount(count, page)
                cn.DataReader.Close()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Categories")
            End Try
        End Using
    End Sub

    Public Sub Button1Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As New category
        ShowPlexiglass(c, mForm)
        ' The list returns to page 1 only when the dialog reports OK.
        If c.OK Then
            Reload(1)
        End If
        c.Dispose()
        System.Threading.Thread.Sleep(200)
    End Sub
	
    Public Sub TextBox1TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ItemLoad(textBox1.Text)
    End Sub
	
    ''' <summary>
    ''' Acts on the first selected row, and only when SecurityVal(17) holds. Sender and e are never
    ''' read, which is why the menu handler can pass Nothing.
    ''' </summary>
    Public Sub DataGridView1CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        For MyRow As Integer = 0 To dataGridView1.Rows.Count - 1
            If dataGridView1.Rows(MyRow).Selected And SecurityVal(17) Then
                Dim c As New category
                c.edit = True
                c.ID = dataGridView1.Rows(MyRow).Cells(0).Value
                ' The dialog is prefilled with the category name from column 2, and column 0
                ' supplies the id it edits.
                c.textBox1.Text = dataGridView1.Rows(MyRow).Cells(2).Value
                ShowPlexiglass(c, mForm)
                If c.OK Then
                    Reload(1)
                End If
                c.Dispose()
                System.Threading.Thread.Sleep(200)
                ' Reload may have changed the rows; the one selected row is edited.
                Exit For
            End If
        Next
    End Sub
	
    Public Sub EditCategoryToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DataGridView1CellDoubleClick(Nothing, Nothing)
    End Sub
	
    Public Sub DeleteCategoryToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Walks the rows to the first selected one, asks for confirmation, then applies the guards
        ' in order. The two blocking messages use Continue For, which lets a later selected row be
        ' tried. The validation and permission failures end the loop.
        For MyRow As Integer = 0 To dataGridView1.Rows.Count - 1
            If dataGridView1.Rows(MyRow).Selected Then
                Dim d As New confirm("Are you sure you want to delete '" & dataGridView1.Rows(MyRow).Cells(2).Value & "' form the list?")
                ShowPlexiglass(d, mForm)
                If d.Ok Then
                    ' A category with id 1 is treated as a system category and is never deleted.
                    If dataGridView1.Rows(MyRow).Cells(0).Value = 1 Then
                        Dim x As New Limited_Item_Quantity
                        x.Label2.Text = "Disallowed Operation"
                        x.Label1.Text = "Category cannot be deleted. It is a System Category."
                        ShowPlexiglass(x, d)
                        x.Dispose()
                        d.Dispose()
                        System.Threading.Thread.Sleep(200)
                        Continue For
                    End If
                    Dim n As Integer = 0

                    ' Counts the items whose category_id points at this row. Any count above zero
                    ' blocks the delete.
                    n = DB_Module.Dcount("items", "category_id=" & dataGridView1.Rows(MyRow).Cells(0).Value, "*", False)
                    If n > 0 Then
                        Dim x As New Limited_Item_Quantity
                        x.Label2.Text = "Disallowed Operation"
                        x.Label1.Text = "Category cannot be deleted. It contains " & n & " item(s)."
                        ShowPlexiglass(x, d)
                        x.Dispose()
                        d.Dispose()
                        System.Threading.Thread.Sleep(200)
                        Continue For
                    End If
                    ' These checks run only after confirmation and after both guards have passed,
                    ' so a user can be told about items before being refused.
                    If Not DB_Module.ValidCode() Then
                        MsgBox("Code validation failed. Transaction not completed")
                        d.Dispose()
                        Exit For
                    End If
                    If Not SecurityVal(2) Then
                        MsgBox("This transaction cannot be completed with this account, Transaction aborted")
                        d.Dispose()
                        Exit For
                    End If
                    ' RunQuery reports success as a Boolean. Only then does the success message
                    ' appear and the list reload at page 1.
                    If RunQuery("DELETE FROM categories WHERE id=" & dataGridView1.Rows(MyRow).Cells(0).Value, False) Then
                        XMessagebox("Category Deleted successfully.", 1)
                        Reload(1)
                    End If
                End If
                d.Dispose()
                System.Threading.Thread.Sleep(200)
                ' After one row has been confirmed or declined the loop stops, so each click
                ' deletes at most one category.
                Exit For
            End If
        Next
    End Sub
	
End Class
End Namespace
