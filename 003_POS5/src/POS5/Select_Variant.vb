' Shows every variant from the database in a grid with a tick column and hands the ticked ones
' back to the caller. LoadFrm clears the grid and starts a background thread running LoadData,
' which reads each variant row and calls LoadVals for its values, then sets complete. timer1 polls
' that flag and fills the grid on the UI thread. Grid row i always holds Items(i), so ticking, the
' no-values check and the final selection all index Items by row number. Context menu actions pick
' their row from the last hovered cell and rebuild the list after a successful add, edit or
' delete.
Imports MySql.Data.MySqlClient
Namespace POS5
Public Class Select_Variant
    Public Sub New()

        InitializeComponent()
        RowMenus(dataGridView1)
    End Sub

    ''' <summary>
    ''' Only Button1Click sets this to True, so closing with Button2 or the window frame leaves it
    ''' False.
    ''' </summary>
    Public OK As Boolean = False
    ''' <summary>
    ''' A caller may fill this before showing the form, and Timer1Tick ticks each row whose ID
    ''' matches an entry here.
    ''' </summary>
    Public SelItems As List (Of variants.VariantClass)
    Private Items As List (Of variants.VariantClass)
    ''' <summary>
    ''' This flag passes control from the loading thread to timer1, and LoadFrm resets it before
    ''' starting the thread.
    ''' </summary>
    Private complete As Boolean = False
    Public Sub Select_VariantLoad(ByVal sender As Object, ByVal e As EventArgs)
        LoadFrm
    End Sub

    Public Sub LoadFrm()
        ' The ticks shown are kept when the list is built again after a variant is added or edited.
        If Items IsNot Nothing AndAlso dataGridView1.Rows.Count = Items.Count Then SelItems = Items.Where(Function(v, i) dataGridView1.Rows(i).Cells(1).Value = True).ToList()
        dataGridView1.Rows.Clear
        complete = false
        ' The queries run on a background thread, and timer1 does the grid work once complete
        ' turns True.
        Dim t As New Threading.Thread(AddressOf LoadData)
        t.IsBackground = true
        t.Start
        timer1.Enabled = true
    End Sub

    Public Sub LoadData()
        Items = New List(Of variants.VariantClass)
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT * FROM variant;"
                cn.InitializeCommand
                cn.OpenConnection
                cn.DataReader = cn.Command.ExecuteReader
                if cn.DataReader.HasRows then
                    While cn.DataReader.Read = true
                        Dim Item As New variants.VariantClass
                        Item.ID = cn.DataReader("var_id")
                        Item.Name = cn.DataReader("var_name").ToString
                        ' Each variant opens its own connection for its values, so a list of n
                        ' variants runs n+1 queries.
                        Item.Values = LoadVals(Item.ID)
                        Items.Add(Item)
                    End While
                End If
                cn.DataReader.Close
                cn.CloseConnection
            catch ex as exception
                messagebox.Show(ex.Message,"Error Loading transaction details")
            End Try
        End Using
        ' This is reached even after a caught error, so the timer then shows whatever was read
        ' before the failure.
        complete = true
    End Sub

    ''' <summary>
    ''' Value rows reuse VariantClass, with ID taken from val_id and Name from value. The list comes
    ''' back empty when there are no rows or a query fails.
    ''' </summary>
    Public Function LoadVals(byVal varID as integer)
        Dim values As New List(Of variants.VariantClass)
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT * FROM variant_value WHERE variant_var_id="+varID.tostring+";"
                cn.InitializeCommand
                cn.OpenConnection
                cn.DataReader = cn.Command.ExecuteReader
                if cn.DataReader.HasRows then
                    While cn.DataReader.Read = true
                        Dim Item As New variants.VariantClass
                        Item.ID = cn.DataReader("val_id")
                        Item.Name = cn.DataReader("value").ToString
                        values.Add(Item)
                    End While
                End If
                cn.DataReader.Close
                cn.CloseConnection
            catch ex as exception
                messagebox.Show(ex.Message,"Error Loading transaction details")
            End Try
        End Using
        return values
    End Function

    Public Sub Timer1Tick(ByVal sender As Object, ByVal e As EventArgs)
        if complete = true then
            timer1.Enabled = false
            ' Rows are added in Items order, which keeps each row index equal to its Items index.
            For i = 0 To Items.Count - 1
                dataGridView1.Rows.Add
                dataGridView1.Rows(i).Cells(0).Value = Items(i).ID
                if not SelItems Is Nothing Then
                    For s = 0 To SelItems.Count - 1
                        ' The match is by ID because LoadData builds new objects on every load.
                        if Items(i).ID = SelItems(s).ID Then
                            dataGridView1.Rows(i).Cells(1).Value = True
                        End If
                    Next
                End If
                dataGridView1.Rows(i).Cells(2).Value = Items(i).Name
                ' A variant with values S, M and L shows "S, M, L", and one with no values shows
                ' an empty string.
                dim vals as String = ""
                for r = 0 to Items(i).Values.Count - 1
                    If r =0 Then
                       vals = Items(i).Values(r).Name
                    else
	                   vals = vals+", "+Items(i).Values(r).Name
                    end if
                Next
                dataGridView1.Rows(i).Cells(3).Value = vals
                dataGridView1.Rows(i).contextmenustrip = contextMenuStrip1
            Next
        end if
    End Sub

    Public Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs)
        ' SelItems also changes when the list is built again. Callers should check OK before reading it.
        SelItems = New List (Of variants.VariantClass)
        For i = 0 To dataGridView1.Rows.Count - 1
            ' Row i maps to Items(i) because of the order Timer1Tick adds rows in.
            if dataGridView1.Rows(i).Cells(1).Value = True Then _
            	SelItems.Add(Items(i))
        Next
        OK = True
        close
    End Sub

    Public Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs)
        Close
    End Sub

    Public Sub DataGridView1CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Column 1 is the tick column, and a RowIndex of -1 means the header was clicked.
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
            if Items(e.rowIndex).values.count = 0 then
                MsgBox("Variant cannot be selected. Variant has no values.")
                exit sub
            end if
            ' Toggling here, rather than letting the cell edit itself, lets the no-values check
            ' above block the tick.
            dataGridView1.Rows(e.RowIndex).Cells(1).Value = Not dataGridView1.Rows(e.RowIndex).Cells(1).Value
        End If
    End Sub
	
    ''' <summary>
    ''' The menu handlers below act on this cell's row, which is the row the mouse last entered
    ''' before the menu opened.
    ''' </summary>
    Private hoverCell as DataGridViewCellEventArgs
    Public Sub DataGridView1CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        hoverCell = e
    End Sub
	
    Public Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm as New Add_Variant
        frm.ShowDialog
        ' The list is rebuilt only when the dialog reports a change, and the current ticks are
        ' carried across.
        if frm.OK = true then LoadFrm
        frm.Dispose
    End Sub
	
    Public Sub EditVariantValuesToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim fmr as New variant_values
        ' Column 0 holds the variant ID and column 2 its name.
        fmr.varID = dataGridView1.Rows(hoverCell.RowIndex).Cells(0).Value
        fmr.label1.Text = dataGridView1.Rows(hoverCell.RowIndex).Cells(2).Value
        fmr.ShowDialog
        if fmr.OK = true then LoadFrm
        fmr.Dispose
    End Sub
	
    Public Sub EditVariantToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim ff as new Add_Variant
        ff.Edit = True
        ff.ID = dataGridView1.Rows(hoverCell.RowIndex).Cells(0).Value
        ff.textBox1.Text = dataGridView1.Rows(hoverCell.RowIndex).Cells(2).Value
        ff.ShowDialog
        if ff.OK = true then LoadFrm
        ff.Dispose()
    End Sub

    ''' <summary>Deletes the variant under the mouse with its values, once confirmed.</summary>
    Public Sub DeleteVariantToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        If MsgBox("Are you sure you want to delete '" & dataGridView1.Rows(hoverCell.RowIndex).Cells(2).Value & "' and its values?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Using cn As New LNBase
            Try
                ' Both statements share the one @1 ID, and the values are deleted before their
                ' variant.
                cn.SQL = "DELETE FROM variant_value WHERE variant_var_id=@1; DELETE FROM variant WHERE var_id=@1;"
                cn.AddParameter("@1", MySqlDbType.Int32, 11, dataGridView1.Rows(hoverCell.RowIndex).Cells(0).Value)
                cn.OpenConnection()
                cn.Command.ExecuteNonQuery()
                cn.CloseConnection()
                LoadFrm()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Deleting variant")
            End Try
        End Using
    End Sub
End Class
End Namespace
