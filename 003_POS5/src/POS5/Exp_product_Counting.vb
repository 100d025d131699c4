' Lets the user count stock per expiry date for one item. The load handler fills a grid with the
' item's non-zero item_expiry rows and merges in earlier counts passed through Result. The confirm
' button writes the counted rows back into Result and Total and sets OK. Callers set ID, view and
' optionally Result before showing the form, then read OK, Result and Total after it closes.
' Column 0 holds the expiry date as yyyy-MM-dd, column 1 the stored quantity, column 2 the counted
' quantity and column 3 a flag.
Imports MySql.Data.MySqlClient
Namespace POS5
Public Partial Class Exp_product_Counting
    ''' <summary>
    ''' Becomes True only when the confirm button builds a non-empty Result; closing with button1
    ''' leaves it False.
    ''' </summary>
    Public OK As Boolean = False
    Public Total As Decimal = 0
    Public ID As Integer = 0
    Public Result As String = ""
    ''' <summary>
    ''' When True the grid is read-only, no blank row is offered and date cells do not open the
    ''' picker.
    ''' </summary>
    Public view As Boolean = False
    ''' <summary>
    ''' A single picker is reused for every row; its Tag holds the index of the row being edited.
    ''' </summary>
    Private DT As DateTimePicker = New DateTimePicker
    Public Sub New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()
        
        ' Closing the dropdown or leaving the picker hides it, while every text change writes the
        ' date back to the row in Tag.
        AddHandler DT.CloseUp, AddressOf GetDate
        AddHandler DT.TextChanged, AddressOf GetChange
        AddHandler DT.Leave, AddressOf pLeave
    End Sub
    
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        Me.Close
    End Sub
    
    
    
    Sub DataGridView1CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView1.CellClick
        Try
            ' Only the date column opens the picker, and only outside view mode.
            If e.ColumnIndex = 0 And Not view Then
                Dim oCell As DataGridViewCell = dataGridView1.Rows(e.RowIndex).Cells(0)
                DT.Format = DateTimePickerFormat.Custom
                DT.CustomFormat = "dd-MMM-yyyy"
                dataGridView1.Controls.Add(DT)
                DT.Font = oCell.Style.Font
                DT.Tag = e.RowIndex
                ' Cells hold yyyy-MM-dd, so the split yields year, month and day in that order; a
                ' blank cell keeps the picker's previous value.
                Dim szDate As String = TryCast(oCell.Value, String)
                If Not String.IsNullOrEmpty(szDate) Then
                    Dim arDate = szDate.Split("-"c)
                    DT.Value = New Date(CInt(arDate(0)), CInt(arDate(1)), CInt(arDate(2)))
                End If
                ' Matching the cell's display rectangle makes the picker sit over the cell like an
                ' inline editor.
                Dim oRect As Rectangle = dataGridView1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                DT.Size = oRect.Size
                DT.Location = oRect.Location
                DT.Focus
                DT.Visible = True
            End If
        Catch ex As Exception
            ' Any failure, such as a date that does not parse, just hides the picker.
            DT.Visible = False
        End Try
        
       
    End Sub
    Sub pLeave(sender As Object, e As EventArgs)
        Dim DT As DateTimePicker = DirectCast(sender, DateTimePicker)
        DT.Visible = False
    End Sub
    Sub GetDate(sender As Object, e As EventArgs)
        Dim DT As DateTimePicker = DirectCast(sender, DateTimePicker)
        DT.Visible = False
    End Sub
    Sub GetChange(sender As Object, e As EventArgs)

        Dim DT As DateTimePicker = DirectCast(sender, DateTimePicker) 
        ' Stores the date in the same yyyy-MM-dd form the load handler uses, then refreshes column
        ' 1 with the summed qty in item_expiry for that date and this item.
        dataGridView1.Rows(DT.Tag).Cells(0).Value = Format(DT.Value,"yyyy-MM-dd")
        dataGridView1.Rows(DT.Tag).Cells(1).Value = DB_Module.DSum("item_expiry", "qty", "exp_date='" & dataGridView1.Rows(DT.Tag).Cells(0).Value & "' AND item_id=" & ID)
        
    End Sub

    Public Sub DataGridView1Paint(sender As Object, e As PaintEventArgs) Handles dataGridView1.Paint
        For I As Integer = 0 To dataGridView1.Rows.Count - 1
            ' Forces each row to 30 pixels on every paint; the check avoids re-setting rows that
            ' already have that height.
            If dataGridView1.Rows(I).Height <> 30 Then
                dataGridView1.Rows(I).Height = 30
            End If
        Next
    End Sub
    Public Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Result = ""
        Total = 0
        For I As Integer = 0 To dataGridView1.Rows.Count - 1
            Dim szDate As String = TryCast(dataGridView1.Rows(I).Cells(0).Value, String) 
            Dim szTOT As String = TryCast(dataGridView1.Rows(I).Cells(2).Value, String)
            
            ' Rows missing either a date or a count are left out of Result and Total.
            If Not ( String.IsNullOrEmpty(szDate) Or String.IsNullOrEmpty(szTOT)) Then
                
                If Result <> "" Then Result &= "|"
                ' Entries are date:stored:counted:flag joined by "|"; for example, two rows
                ' counted 3 and 2 give two entries and Total 5.
                Result &= szDate & ":" & dataGridView1.Rows(I).Cells(1).Value & ":" & szTOT & ":" & dataGridView1.Rows(I).Cells(3).Value
                Total += DB_Module.xVal(dataGridView1.Rows(I).Cells(2).Value.ToString)
                
            End If
        Next
        
        If Result <> "" Then OK = True

        Me.Close
    End Sub

    Public Sub Exp_product_CountingLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If view = True Then
                dataGridView1.AllowUserToAddRows = False
                dataGridView1.ReadOnly = True
            End If
        
            Dim index As Integer = 0
            
            Dim dat As DataTable = New DataTable
            ' Fetches exp_date and qty for this item where qty is non-zero; these rows are marked
            ' with flag 1 below.
            DB_Module.LoadDatatable(dat,"item_expiry","qty <> 0 AND item_id=" & ID,"","exp_date, qty")
               
            For I As Integer = 0 To dat.Rows.Count - 1
                dataGridView1.Rows.Add()
                dataGridView1.Rows(index).Cells(0).Value = Format(dat.Rows(I)(0),"yyyy-MM-dd")
                 dataGridView1.Rows(index).Cells(1).Value =  dat.Rows(I)(1).ToString
                 dataGridView1.Rows(index).Cells(3).Value = 1
                 index +=1
            Next

            ' Merges a previous Result into the grid; an empty Result splits into one empty entry,
            ' which the field-count check skips.
            Dim entries() As String = Result.Split("|"c)
            If entries.Length > 0 Then
                For I As Integer = 0 To entries.Length - 1
                    Dim fields() As String = entries(I).Split(":"c)
                    ' Entries need at least date, stored and counted fields; shorter ones are
                    ' ignored.
                    If fields.Length > 2 Then
                        
                                Dim found As Boolean = False
                                For x As Integer = 0 To dataGridView1.Rows.Count - 1
                                    Dim szDate As String = TryCast(dataGridView1.Rows(x).Cells(0).Value, String) 
                                    If Not String.IsNullOrEmpty(szDate) Then
                                        If szDate=fields(0) Then
                                            Dim szTOT As String = TryCast(dataGridView1.Rows(x).Cells(2).Value, String) 
                                            If String.IsNullOrEmpty(szTOT) Then
                                                dataGridView1.Rows(x).Cells(2).Value = fields(2)
                                            Else
                                                ' A date already on the grid gets the entry's count
                                                ' added to any existing one, so an existing 3 plus
                                                ' an entry of 2 gives 5.
                                                dataGridView1.Rows(x).Cells(2).Value = (DB_Module.xVal(szTOT) + DB_Module.xVal(fields(2))).ToString
                                            End If
                                            found = True
                                            Exit For
                                        End If
                                    
                                    End If 
                                Next
                                ' A date not present in the database rows is appended with the
                                ' entry's own stored quantity and flag 0.
                                If found = False Then
                                    dataGridView1.Rows.Add()
                                     dataGridView1.Rows(index).Cells(0).Value = fields(0)
                                     dataGridView1.Rows(index).Cells(1).Value = fields(1)
                                     dataGridView1.Rows(index).Cells(2).Value = fields(2)
                                     dataGridView1.Rows(index).Cells(3).Value = 0
                                     index +=1 
                                End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' Load errors are only reported; rows added before the failure stay in the grid.
            MessageBox.Show(ex.Message, "Error Loading")
        End Try
    End Sub
End Class
End Namespace
