' Lets the user search the items table and pick one item, returning its id to the caller through
' the public fields. On load and on each key press the search text is counted against items, the
' pagination control is told the total, and one page of matches is fetched with LIMIT and written
' to the grid. The saleSearch flag chooses between all items and only those with item_type below
' 2. Choosing a row by button or double-click stores its id, sets OK and closes the form.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Namespace POS5
Public Partial Class Search_item
	''' <summary>
	''' Initial search text, copied into the search box and used for the first load.
	''' </summary>
	Public crit As String = ""
	''' <summary>
	''' Left at 0 unless a row is picked; callers should check OK before using it.
	''' </summary>
	Public itemID As Integer = 0
	Public OK As Boolean = False
	
	''' <summary>
	''' True searches every item; False adds the item_type &lt; 2 filter to both the count and the
	''' page query.
	''' </summary>
	Public saleSearch As Boolean = True
	
	
	Public Sub New()
		' The Me.InitializeComponent call is required for Windows Forms designer support.
		Me.InitializeComponent()
	End Sub
	
	
	Sub Search_itemLoad(sender As Object, e As EventArgs)
		' The add-item button is available only to users who pass this security check.
		button3.Enabled = DB_Module.SecurityVal(3) ' check the security privilege to see if this user is authorized to add items to Inventory
		
		pagination1.myParent = Me
		FlatBtn(button1, btnStyle.Cancel)
		FlatBtn(button2, btnStyle.OK)
		FlatBtn(button3, btnStyle.Other)
		
		textBox1.Text = crit
		ItemLoad(crit)
	End Sub
	
	Sub Button1Click(sender As Object, e As EventArgs)
		Me.Close
	End Sub
	
	Sub Button2Click(sender As Object, e As EventArgs)
		For i As Integer = 0 To dataGridView1.Rows.Count - 1
			If dataGridView1.Rows.Item(i).Selected Then
				' Column 0 holds the item id written by ItemLoad.
				itemID = dataGridView1.Rows.Item(i).Cells(0).Value
				OK = True
				Close
				Exit For
			End If
		Next
	End Sub
	
	''' <summary>
	''' The OK button is enabled only while some row is selected.
	''' </summary>
	Sub DataGridView1SelectionChanged(sender As Object, e As EventArgs)
		Dim selected As Boolean = False
		For i As Integer = 0 To dataGridView1.Rows.Count - 1
			If dataGridView1.Rows.Item(i).Selected Then
				selected = True
				Exit For
			End If
		Next
		If selected Then
			button2.Enabled = True
		Else
			button2.Enabled = False
		End If
	End Sub
	
	''' <summary>
	''' Re-runs the current search text for a given page number.
	''' </summary>
	Public Sub Reload(page As Integer)
		ItemLoad(textBox1.Text, page)
	End Sub
	
	Public Sub ItemLoad(Optional search As String = "", Optional page As Integer = 0)
		Dim c As Integer = 0
		If saleSearch Then
			If search = "" Then
				c = DB_Module.Dcount("items")
			Else
				' Search is lowercased and escaped once and stored back into the same variable, so
				' the later SELECT reuses the escaped text.
				search = MySqlHelper.EscapeString(lcase(search))
				c = DB_Module.Dcount("items", "lcase(id) Like '%" & search & "%' Or lcase(i_name) Like '%" & search & "%' Or lcase(description) Like '%" & search & "%' Or lcase(code) Like '%" & search & "%'")
			End If
		Else
			If search = "" Then
				c = DB_Module.Dcount("items", "item_type < 2 ")
			Else
				search = MySqlHelper.EscapeString(lcase(search))
				c = DB_Module.Dcount("items", "item_type < 2 AND (lcase(id) Like '%" & search & "%' Or lcase(i_name) Like '%" & search & "%' Or lcase(description) Like '%" & search & "%' Or lcase(code) Like '%" & search & "%')")
			End If
		End If
		
		' The pagination control gets the total match count before any page is fetched.
		pagination1.Paginate(c)
		' The default page of 0 becomes 1, which keeps the LIMIT offset from going negative.
		If page < 1 Then
			page = 1
		End If
		' Rows are cleared first, so the counter i below matches the index of each newly added
		' row.
		dataGridView1.Rows.Clear()
		
		Using LN As New LNBase
			Try
				
				If saleSearch Then
					If search = "" Then
						LN.SQL = "SELECT * FROM items LIMIT " & (page - 1) * DB_Module.ItemsPerPage & ", " & DB_Module.ItemsPerPage & ";"
					Else
						Dim whereClause As String = ""
						whereClause = " WHERE lcase(id) Like '%" & search & "%'"
						whereClause &= " Or lcase(i_name) Like '%" & search & "%'"
						whereClause &= " Or lcase(description) Like '%" & search & "%'"
						whereClause &= " Or lcase(code) Like '%" & search & "%'"
						' Offset is (page - 1) * ItemsPerPage; if ItemsPerPage were 20, page 3
						' gives "LIMIT 40, 20".
						whereClause &= " LIMIT " & (page - 1) * DB_Module.ItemsPerPage & ", " & DB_Module.ItemsPerPage
						LN.SQL = "SELECT * FROM items" & whereClause
					End If
				Else
					If search = "" Then
						LN.SQL = "SELECT * FROM items WHERE item_type < 2 LIMIT " & (page - 1) * DB_Module.ItemsPerPage & ", " & DB_Module.ItemsPerPage & ";"
					Else
						Dim whereClause As String = ""
						whereClause = " WHERE item_type < 2 AND (lcase(id) Like '%" & search & "%'"
						whereClause &= " Or lcase(i_name) Like '%" & search & "%'"
						whereClause &= " Or lcase(description) Like '%" & search & "%'"
						whereClause &= " Or lcase(code) Like '%" & search & "%')"
						whereClause &= " LIMIT " & (page - 1) * DB_Module.ItemsPerPage & ", " & DB_Module.ItemsPerPage
						LN.SQL = "SELECT * FROM items" & whereClause
					End If
				End If
				
				LN.InitializeCommand
				LN.OpenConnection
				LN.DataReader = LN.Command.ExecuteReader
				Dim i As Integer = 0
				If LN.DataReader.HasRows Then
					Do While LN.DataReader.Read
						dataGridView1.Rows.Add
						dataGridView1.Rows(i).Cells(0).Value = LN.DataReader.Item("id")
						dataGridView1.Rows(i).Cells(1).Value = LN.DataReader.Item("i_name").ToString()
						dataGridView1.Rows(i).Cells(2).Value = LN.DataReader.Item("description").ToString()
						dataGridView1.Rows(i).Cells(3).Value = Money(LN.DataReader.Item("up"))
						dataGridView1.Rows(i).Height = 30
						i += 1
					Loop
				End If
				' i is the number of rows shown on this page.
				pagination1.ItemsCount(i, page)
				LN.DataReader.Close
				LN.CloseConnection
			Catch ex As Exception
				MessageBox.Show(ex.Message, "Error Loading Inventory Items")
			End Try
		End Using
	End Sub
	
	Sub TextBox1KeyUp(sender As Object, e As KeyEventArgs)
		' Each key release re-runs the search from page 1.
		ItemLoad(textBox1.Text)
	End Sub
	
	Sub DataGridView1CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
		For i As Integer = 0 To dataGridView1.Rows.Count - 1
			If dataGridView1.Rows.Item(i).Selected Then
				itemID = dataGridView1.Rows.Item(i).Cells(0).Value
				OK = True
				Close
				Exit For
			End If
		Next
	End Sub
	
	Sub Button3Click(sender As Object, e As EventArgs)
		Dim f As New Inventory
		
		f.ShowDialog
		If f.OK Then
			' After an item is added, the full list is reloaded with no search text.
			ItemLoad()
		End If
		f.Dispose
	End Sub
	
End Class
End Namespace
