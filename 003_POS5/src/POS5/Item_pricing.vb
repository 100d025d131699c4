' Edits one item's units of sale and their prices for each price profile. PriceList is the
' in-memory model: row 0 holds the base unit's prices, row n+1 mirrors row n of
' metroDatagridview1, and each profile in Profile_List order has its own mupN/upN column pair.
' LoadProfiles adds those columns and fills OPL from the database through GetNewProfileValues.
' LoadUnitsofMeasure then fills the grid and copies OPL values into PriceList, so ID must be set
' and profiles loaded first. CacheProfile writes the text boxes and grid into the selected
' profile's columns, SaveUoM writes one row and profile back with parameterized inserts, and
' several handlers work around Mono's combo-box cell behavior.
Imports MySql.Data.MySqlClient
Namespace POS5
Public Class Item_pricing
    ''' <summary>
    ''' One profile's prices for one unit: up is the unit price and mup the minimum price, read from
    ''' the up and min_price columns.
    ''' </summary>
    Public Class OtherPriceItems
        Public up As Decimal
        Public mup As Decimal
    End Class
    ''' <summary>
    ''' The unit column's cell. Mono parses the chosen unit's shown name with the converter of the cell's
    ''' value, a unit id, and the failed commit held the cell open. There it looks the name ("" for none)
    ''' up in its list, as .NET does.
    ''' </summary>
    Public Class UnitCell
        Inherits DataGridViewComboBoxCell
        Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As System.ComponentModel.TypeConverter, valueTypeConverter As System.ComponentModel.TypeConverter) As Object
            ' Mono is detected by the presence of the Mono.Runtime type; elsewhere the base
            ' parsing is used unchanged.
            If Type.GetType("Mono.Runtime") Is Nothing Then Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
            ' Single quotes in the shown name are doubled so a unit name containing an apostrophe
            ' still forms a valid Select filter on the dm column.
            Dim u As DataRow() = DirectCast(DataSource, DataTable).Select("dm='" & formattedValue.ToString.Replace("'", "''") & "'")
            ' The first matching row's vm, the unit id, becomes the cell value; a name with no
            ' match gives DBNull, which leaves the cell empty.
            Return If(u.Length > 0, u(0)("vm"), DBNull.Value)
        End Function
    End Class
    ''' <summary>
    ''' Keys are Point(profile id, unit id), with unit 0 standing for the base unit. Because Point
    ''' is a value type, a newly built Point with the same two numbers finds the stored entry.
    ''' </summary>
    Dim OPL As New Hashtable
    ''' <summary>
    ''' Row 0 is the base unit and no code here removes it; row k+1 belongs to grid row k, so every
    ''' add or remove on the grid is matched here.
    ''' </summary>
    Public PriceList As New DataTable
    ''' <summary>
    ''' Unit list for the grid's unit column: id 0 "&lt;Add New Unit&gt;" first, then every unit
    ''' except the base. vm is typed Int32 so it compares equal to the grid's integer unit ids.
    ''' </summary>
    Dim CDT As New DataTable
    ''' <summary>
    ''' Item whose prices are loaded and saved. It is concatenated into the queries, so it must be
    ''' set before LoadProfiles and LoadUnitsofMeasure run.
    ''' </summary>
    Public ID As Integer = 0
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' mup1/up1 belong to the first profile, and LoadProfiles adds the pairs for the rest. The
        ' defaults make new rows start with qty 1 and zero prices rather than nulls.
        PriceList.Columns.Add("uom", GetType(Integer))
        PriceList.Columns.Add("qty", GetType(Decimal))
        PriceList.Columns.Add("mup1", GetType(Decimal))
        PriceList.Columns.Add("up1", GetType(Decimal))
        PriceList.Columns("uom").DefaultValue = DBNull.Value
        PriceList.Columns("qty").DefaultValue = 1
        PriceList.Columns("mup1").DefaultValue = 0
        PriceList.Columns("up1").DefaultValue = 0
        ' Base-unit row 0, created before any grid row exists so that the offset of one holds.
        PriceList.Rows.Add()


    End Sub
    Public Sub Item_pricingLoad(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Public Sub MetroDatagridview1CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles metroDatagridview1.CellContentClick

    End Sub

    Public Sub MetroDatagridview1CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles metroDatagridview1.CellClick
        ' Column 0 acts as the delete button for a data row.
        If e.RowIndex >= 0 And e.ColumnIndex = 0 Then
            ' PriceList is offset by one from the grid, so grid row 2 removes PriceList row 3.
            PriceList.Rows.RemoveAt(e.RowIndex + 1)
            metroDatagridview1.Rows.RemoveAt(e.RowIndex)
        End If
        ' Runs on every click: a blank row may be added if all remaining rows are filled, and the
        ' selected profile's values are stored.
        CheckCreate()
        CacheProfile()
    End Sub
    ''' <summary>
    ''' Builds the list for the default-unit combos: the base unit plus every unit already chosen in
    ''' the grid, after a blank first entry.
    ''' </summary>
    Public Sub LoadUnits(ByVal DT As DataTable, ByVal unit As String)
        DT.Rows.Clear()
        DT.Columns.Clear()
        DT.Columns.Add("vm")
        DT.Columns.Add("dm")
        DT.Rows.Clear()
        DT.Rows.Add()
        ' Row 0 is the blank "no unit" entry. Its vm is the text "Null" because these columns are
        ' untyped.
        DT.Rows(0)(0) = "Null"
        DT.Rows(0)(1) = ""
        Using ObjData As New LNBase
            Try
                Dim Q As String = unit
                For j As Integer = 0 To metroDatagridview1.Rows.Count - 1
                    Try
                        ' Cells whose value cannot be read are skipped by the empty Catch, so one
                        ' bad cell does not stop the list.
                        If metroDatagridview1.Rows(j).Cells(1).Value IsNot DBNull.Value Then
                            If metroDatagridview1.Rows(j).Cells(1).Value.ToString <> "" Then
                                Q &= ", " & metroDatagridview1.Rows(j).Cells(1).Value.ToString
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                Next

                ' Example: unit "3" with grid units 5 and 7 gives "Select id, unit from units
                ' where id IN (3, 5, 7);".
                ObjData.SQL = "Select id, unit from units where id IN (" & Q & ");"
                ObjData.InitializeCommand()
                ObjData.OpenConnection()
                ObjData.DataReader = ObjData.Command.ExecuteReader()
                ' Starts at 1 because row 0 is the blank entry.
                Dim i As Integer = 1
                If ObjData.DataReader.HasRows Then
                    Do While ObjData.DataReader.Read()
                        DT.Rows.Add()
                        DT.Rows(i)(0) = ObjData.DataReader(0)
                        DT.Rows(i)(1) = ObjData.DataReader(1).ToString
                        i += 1
                    Loop
                End If
                ObjData.DataReader.Close()
                ObjData.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading default Units")
            End Try
        End Using
    End Sub
    Public Sub LoadDefaultUnits()
        Dim DT As New DataTable
        ' Val turns the selected value's text into a number, so the blank entry's "Null" gives 0
        ' and the query then matches only the grid's units.
        LoadUnits(DT, CStr(Val(comboBox1.SelectedValue.ToString)))

        comboBox2.DataSource = Nothing
        ' Each combo gets its own copy. Two combos bound to one table share a currency manager and
        ' would change selection together.
        comboBox2.DataSource = DT.Copy
        comboBox2.ValueMember = "vm"
        comboBox2.DisplayMember = "dm"
        comboBox3.DataSource = Nothing
        comboBox3.DataSource = DT.Copy
        comboBox3.ValueMember = "vm"
        comboBox3.DisplayMember = "dm"
    End Sub
    ''' <summary>
    ''' Fills CDT for the grid's unit column, leaving out the base unit so a row cannot repeat it.
    ''' </summary>
    Public Sub LoadUnits(ByVal unit As Integer)
        CDT.Rows.Clear()
        CDT.Columns.Clear()
        CDT.Columns.Add("vm", System.Type.GetType("System.Int32"))
        CDT.Columns.Add("dm")
        CDT.Rows.Clear()
        CDT.Rows.Add()
        ' Id 0 marks "<Add New Unit>"; EC_SelectedValueChangeCommitted treats index 0 as that
        ' entry.
        CDT.Rows(0)(0) = 0
        CDT.Rows(0)(1) = "<Add New Unit>"
        Using ObjData As New LNBase
            Try

                ObjData.SQL = "Select id, unit from units where id <> " & unit & ";"
                ObjData.InitializeCommand()
                ObjData.OpenConnection()
                ObjData.DataReader = ObjData.Command.ExecuteReader()
                Dim i As Integer = 1
                If ObjData.DataReader.HasRows Then
                    Do While ObjData.DataReader.Read()
                        CDT.Rows.Add()
                        CDT.Rows(i)(0) = ObjData.DataReader(0)
                        CDT.Rows(i)(1) = ObjData.DataReader(1).ToString
                        i += 1
                    Loop
                End If
                ObjData.DataReader.Close()
                ObjData.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Units")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' comboBox1 layout: index 0 is blank ("Null"), index 1 is "&lt;Add New Unit&gt;" with id 0,
    ''' and real units start at index 2. ComboBox1SelectionChangeCommitted relies on these
    ''' positions.
    ''' </summary>
    Public Sub LoadAllUnits()
        Dim DT As New DataTable
        DT.Columns.Add("vm")
        DT.Columns.Add("dm")
        DT.Rows.Clear()
        DT.Rows.Add()
        DT.Rows(0)(0) = "Null"
        DT.Rows(0)(1) = ""
        DT.Rows.Add()
        DT.Rows(1)(0) = 0
        DT.Rows(1)(1) = "<Add New Unit>"
        Using ObjData As New LNBase
            Try

                ObjData.SQL = "Select id, unit from units;"
                ObjData.InitializeCommand()
                ObjData.OpenConnection()
                ObjData.DataReader = ObjData.Command.ExecuteReader()
                Dim i As Integer = 2
                If ObjData.DataReader.HasRows Then
                    Do While ObjData.DataReader.Read()
                        DT.Rows.Add()
                        DT.Rows(i)(0) = ObjData.DataReader(0)
                        DT.Rows(i)(1) = ObjData.DataReader(1).ToString
                        i += 1
                    Loop
                End If
                ObjData.DataReader.Close()
                ObjData.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Units")
            End Try
        End Using
        comboBox1.DataSource = DT
        comboBox1.ValueMember = "vm"
        comboBox1.DisplayMember = "dm"
    End Sub
    Public Sub LoadProfiles()
        ' SecurityVal results hide textBox6 and disable textBox1 and textBox7, the base
        ' minimum-price and unit-price boxes read by CacheProfile.
        If Not SecurityVal(36) Then textBox6.Visible = False
        If Not SecurityVal(37) Then textBox1.Enabled = False
        If Not SecurityVal(38) Then textBox7.Enabled = False
        Profile_List.Rows.Clear()
        Using ObjData As New LNBase
            Try
                ObjData.SQL = "Select * FROM price_profile;"
                ObjData.InitializeCommand()
                ObjData.OpenConnection()
                ObjData.DataReader = ObjData.Command.ExecuteReader()
                If ObjData.DataReader.HasRows Then
                    Dim i As Integer = 0
                    Do While ObjData.DataReader.Read()
                        Profile_List.Rows.Add()
                        Profile_List.Rows(i).Height = 30
                        Profile_List.Rows(i).Cells(0).Value = ObjData.DataReader.Item("id")
                        Profile_List.Rows(i).Cells(1).Value = ObjData.DataReader.Item("profile").ToString
                        ' i counts profiles read so far. The first profile uses mup1/up1 from the
                        ' constructor, so columns are added from the second onward; the third
                        ' profile, for example, gets mup3/up3, matching the suffix pprofile + 1.
                        i += 1
                        If i > 1 Then
                            PriceList.Columns.Add("mup" & i, GetType(Decimal))
                            PriceList.Columns.Add("up" & i, GetType(Decimal))
                            PriceList.Columns("mup" & i).DefaultValue = 0
                            PriceList.Columns("up" & i).DefaultValue = 0
                        End If

                        ' Each profile's stored prices go into OPL through a separate LNBase
                        ' instance while this reader is still open.
                        GetNewProfileValues(CInt(ObjData.DataReader.Item("id")))
                    Loop
                End If
                ObjData.DataReader.Close()
                ObjData.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Price Profiles")
            End Try
        End Using
        fp = False
    End Sub
    Private pprofile As Integer = 0
    Public Sub Profile_ListCellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Profile_List.CellClick

    End Sub
    Public Sub LoadUnitsofMeasure()
        Using ObjData As New LNBase
            Try
                ' Each prices row adds grid row i and PriceList row i+1 together, keeping the
                ' offset of one.
                ObjData.SQL = "SELECT * FROM prices WHERE items_id=" & ID & ";"
                ObjData.InitializeCommand()
                ObjData.OpenConnection()
                ObjData.DataReader = ObjData.Command.ExecuteReader()
                If ObjData.DataReader.HasRows Then
                    Dim i As Integer = 0
                    Do While ObjData.DataReader.Read
                        metroDatagridview1.Rows.Add()
                        PriceList.Rows.Add()
                        PriceList.Rows(i + 1).Item("uom") = ObjData.DataReader.Item("units_id")
                        PriceList.Rows(i + 1).Item("qty") = ObjData.DataReader.Item("qty")
                        PriceList.Rows(i + 1).Item("mup1") = ObjData.DataReader.Item("min_price")
                        PriceList.Rows(i + 1).Item("up1") = ObjData.DataReader.Item("price")
                        metroDatagridview1.Rows(i).Cells(1).Value = ObjData.DataReader.Item("units_id")
                        metroDatagridview1.Rows(i).Cells(2).Value = ObjData.DataReader.Item("qty")
                        metroDatagridview1.Rows(i).Cells(3).Value = ObjData.DataReader.Item("price")
                        metroDatagridview1.Rows(i).Cells(4).Value = ObjData.DataReader.Item("min_price")
                        i += 1
                    Loop
                End If
                ObjData.DataReader.Close()
                ObjData.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "UoM Load Error")
            End Try
        End Using
        ' For profile row f, OPL prices fill the columns with suffix f + 1; & binds looser than +,
        ' so f = 0 gives "mup1". Row 0 is looked up with unit 0, other rows with their uom. Rows
        ' with an empty uom, and pairs with no stored entry, keep their defaults.
        For f As Integer = 0 To Profile_List.Rows.Count - 1
            For j As Integer = 0 To PriceList.Rows.Count - 1
                If PriceList.Rows(j).Item("uom") IsNot DBNull.Value AndAlso PriceList.Rows(j).Item("uom").ToString <> "" Then
                    Dim P As Point
                    If j = 0 Then
                        P = New Point(CInt(Profile_List.Rows(f).Cells(0).Value), 0)
                    Else
                        P = New Point(CInt(Profile_List.Rows(f).Cells(0).Value), CInt(PriceList.Rows(j).Item("uom")))
                    End If
                    ' Example: profile id 4 and uom 7 look up Point(4, 7).
                    If OPL.ContainsKey(P) Then
                        Dim O As OtherPriceItems = OPL(P)
                        PriceList.Rows(j).Item("mup" & f + 1) = O.mup
                        PriceList.Rows(j).Item("up" & f + 1) = O.up
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Adds a grid row and its PriceList row together so the offset of one holds.
    ''' </summary>
    Public Sub CreateRow()
        Try
            metroDatagridview1.Rows.Add()
            PriceList.Rows.Add()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Creating New Unit of Sale Item")
        End Try
    End Sub
    Public Sub ComboBox1SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles comboBox1.SelectionChangeCommitted
        ' Indexes 0 and 1 are the blank and "<Add New Unit>" entries. Without a base unit no other
        ' units apply, so the grid is emptied and disabled.
        If comboBox1.SelectedIndex < 2 Then
            metroDatagridview1.Rows.Clear()
            ' Only row 0, the base unit, stays in PriceList, in step with the empty grid.
            While PriceList.Rows.Count > 1 : PriceList.Rows.RemoveAt(1) : End While
            metroDatagridview1.Enabled = False
            If comboBox1.SelectedIndex = 1 Then
                ' Selection goes back to blank before the dialog, so "<Add New Unit>" is never
                ' left as the base unit. On OK the list is rebuilt to include the new unit.
                comboBox1.SelectedIndex = 0
                Dim NU As New New_Unit
                NU.ShowDialog()
                If NU.OK Then LoadAllUnits()
                NU.Dispose()
            End If
        Else
            ' For a real unit, the grid's list is rebuilt without it, the default-unit combos are
            ' refreshed, and a first blank row is supplied if the grid is empty.
            UpdateCombos()
            LoadDefaultUnits()
            metroDatagridview1.Enabled = True
            If metroDatagridview1.Rows.Count = 0 Then CreateRow()
        End If
    End Sub
    Public Sub MetroDatagridview1CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles metroDatagridview1.CellEndEdit
        ' After an edit, a blank row may be appended, and the edit is stored under the selected
        ' profile.
        CheckCreate()
        CacheProfile()
    End Sub
    Public Sub CheckCreate()
        Dim allFilled As Boolean = True
        ' A new blank row is added only when every cell from column 1 on, in every row, is
        ' non-empty. Column 0 is the delete marker and is skipped. With no rows at all, allFilled
        ' stays True and a row is created.
        For i As Integer = 0 To metroDatagridview1.Rows.Count - 1
            For j As Integer = 1 To metroDatagridview1.Columns.Count - 1
                If allFilled Then
                    Try
                        If metroDatagridview1.Rows(i).Cells(j).Value IsNot DBNull.Value Then
                            If Trim(metroDatagridview1.Rows(i).Cells(j).Value.ToString).Length = 0 Then
                                allFilled = False
                            End If
                        Else
                            allFilled = False
                        End If
                    Catch ex As Exception
                        allFilled = False
                    End Try
                End If

            Next
        Next
        If allFilled Then CreateRow()
    End Sub
    Public Sub UpdateCombos()
        LoadUnits(CInt(comboBox1.SelectedValue))
        ' Column 1 is the unit combo column; it gets its own copy of CDT.
        Dim C As DataGridViewComboBoxColumn = DirectCast(metroDatagridview1.Columns(1), DataGridViewComboBoxColumn)
        C.DataSource = CDT.Copy
        C.ValueMember = "vm"
        C.DisplayMember = "dm"
        ' Mono gives the list only to rows added later; .NET gives it to every cell of the column.
        For Each r As DataGridViewRow In metroDatagridview1.Rows
            Dim cc As DataGridViewComboBoxCell = DirectCast(r.Cells(1), DataGridViewComboBoxCell)
            cc.DataSource = C.DataSource
            cc.ValueMember = "vm"
            cc.DisplayMember = "dm"
        Next
    End Sub
    Public Sub MetroDatagridview1CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles metroDatagridview1.CellFormatting
        ' Mono's combo cell shows its value, the unit id; .NET has already put the unit's name here.
        If e.ColumnIndex <> 1 Then Return
        ' The match depends on CDT's vm being Int32 and the cell holding an Integer, because
        ' Equals between differently typed boxed numbers is False.
        For Each r As DataRow In CDT.Rows
            If r("vm").Equals(e.Value) Then
                e.Value = r("dm")
                e.FormattingApplied = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Attached to the grid's editing combo by MetroDatagridview1EditingControlShowing.
    ''' </summary>
    Public Sub EC_SelectedValueChangeCommitted(sender As System.Object, e As System.EventArgs)
        Try
            Dim c As ComboBox = sender
            ' Index 0 is "<Add New Unit>". Clearing the selection keeps id 0 out of the cell, and
            ' after the dialog the unit lists are rebuilt.
            If c.SelectedIndex = 0 Then
                c.SelectedIndex = -1
                Dim NU As New New_Unit
                NU.ShowDialog()
                If NU.OK Then UpdateCombos()
                NU.Dispose()
            Else
                ' The value is written into the cell at once, so LoadDefaultUnits and CheckCreate
                ' see it before the edit ends.
                metroDatagridview1.CurrentCell.Value = c.SelectedValue
                LoadDefaultUnits()
                CheckCreate()

            End If
            ' Mono leaves the keys with the control that had them when the list was opened from outside the
            ' grid, or with the closed New_Unit dialog's box, so Tab and Enter went there; .NET has them in the grid.
            If Not metroDatagridview1.ContainsFocus Then metroDatagridview1.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Selecting Unit")
        End Try
    End Sub

    Public Sub MetroDatagridview1EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles metroDatagridview1.EditingControlShowing
        Try
            If metroDatagridview1.CurrentCell.RowIndex > -1 And metroDatagridview1.CurrentCell.ColumnIndex = 1 Then
                Dim combo As ComboBox = TryCast(e.Control, ComboBox)
                ' The grid reuses its editing combo, so removing before adding keeps a single
                ' subscription; VB matches a new delegate to the same method and target.
                RemoveHandler combo.SelectionChangeCommitted, New EventHandler(AddressOf EC_SelectedValueChangeCommitted)
                AddHandler combo.SelectionChangeCommitted, New EventHandler(AddressOf EC_SelectedValueChangeCommitted)
                ' Mono does not select the cell's unit (or none) in the list it opens; .NET already has.
                If TypeOf metroDatagridview1.CurrentCell.Value Is Integer Then combo.SelectedValue = metroDatagridview1.CurrentCell.Value Else combo.SelectedIndex = -1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub MetroDatagridview1DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles metroDatagridview1.DataError
        ' Whatever column raised the error, that row's unit cell is cleared. Handling the event
        ' also stops the grid's default error dialog.
        metroDatagridview1.Rows.Item(e.RowIndex).Cells(1).Value = DBNull.Value
        '  ignore error
    End Sub
    ''' <summary>
    ''' Set to False by LoadProfiles.
    ''' </summary>
    Dim fp As Boolean = True
    Public Sub Profile_ListSelectionChanged(sender As System.Object, e As System.EventArgs) Handles Profile_List.SelectionChanged
        ' Acts only when a different profile is selected; pprofile starts at 0, the first row.
        If pprofile <> Profile_List.CurrentRow.Index Then
            ' The edits are cached before pprofile changes, so they are saved under the profile
            ' being left. In the reverse order they would land in the new profile's columns.
            CacheProfile()
            pprofile = Profile_List.CurrentRow.Index
            ' Example: selecting the third profile (pprofile 2) shows up3 in textBox7 and mup3 in
            ' textBox1, and columns 3 and 4 of each unit row get that row's up3/mup3.
            textBox7.Text = PriceList.Rows(0)("up" & pprofile + 1).ToString
            textBox1.Text = PriceList.Rows(0)("mup" & pprofile + 1).ToString
            For idx As Integer = 0 To metroDatagridview1.Rows.Count - 1
                If Not (metroDatagridview1.Rows(idx).Cells(1).Value Is DBNull.Value Or metroDatagridview1.Rows(idx).Cells(1).Value Is Nothing) Then
                    If metroDatagridview1.Rows(idx).Cells(1).Value.ToString <> "" Then
                        metroDatagridview1.Rows(idx).Cells(3).Value = PriceList.Rows(idx + 1)("up" & pprofile + 1).ToString
                        metroDatagridview1.Rows(idx).Cells(4).Value = PriceList.Rows(idx + 1)("mup" & pprofile + 1).ToString
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Stores the text boxes and grid into the selected profile's columns. With pprofile 1, prices
    ''' go to up2/mup2, while uom and qty are shared by all profiles. Rows with no unit chosen are
    ''' skipped and keep their old PriceList values.
    ''' </summary>
    Public Sub CacheProfile()
        Try
            PriceList.Rows(0)("up" & pprofile + 1) = xVal(textBox7.Text)
            PriceList.Rows(0)("mup" & pprofile + 1) = xVal(textBox1.Text)
            For idx As Integer = 0 To metroDatagridview1.Rows.Count - 1
                If Not metroDatagridview1.Rows(idx).Cells(1).Value Is Nothing AndAlso Not metroDatagridview1.Rows(idx).Cells(1).Value Is DBNull.Value Then
                    If metroDatagridview1.Rows(idx).Cells(1).Value Is DBNull.Value Then
                        PriceList.Rows(idx + 1)("uom") = DBNull.Value
                    Else
                        PriceList.Rows(idx + 1)("uom") = metroDatagridview1.Rows(idx).Cells(1).Value
                    End If
                    PriceList.Rows(idx + 1)("qty") = GetVals(metroDatagridview1.Rows(idx).Cells(2).Value)
                    PriceList.Rows(idx + 1)("up" & pprofile + 1) = GetVals(metroDatagridview1.Rows(idx).Cells(3).Value)
                    PriceList.Rows(idx + 1)("mup" & pprofile + 1) = GetVals(metroDatagridview1.Rows(idx).Cells(4).Value)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, "Error Caching data")
        End Try
    End Sub
    ''' <summary>
    ''' Reads one profile's prices for item ID into OPL: the base price under Point(profile, 0) and
    ''' each unit's price under Point(profile, units_id). Hashtable.Add throws on an existing key,
    ''' which is caught, shown as a message, and ends that query.
    ''' </summary>
    Public Sub GetNewProfileValues(ByVal ProfileID As Integer)
        Using ObjData As New LNBase
            Try
                ObjData.SQL = "SELECT * FROM profile_basic WHERE items_id=" & ID & " AND price_profile_id=" & ProfileID & ";"
                ObjData.InitializeCommand()
                ObjData.OpenConnection()
                ObjData.DataReader = ObjData.Command.ExecuteReader()
                If ObjData.DataReader.HasRows Then
                    ObjData.DataReader.Read()
                    Dim OP As New OtherPriceItems
                    OP.up = CDec(ObjData.DataReader.Item("up"))
                    OP.mup = CDec(ObjData.DataReader.Item("min_price"))
                    OPL.Add(New Point(ProfileID, 0), OP)
                End If
                ObjData.DataReader.Close()
                ObjData.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Basic Price Load Error")
            End Try
        End Using
        Using ObjData As New LNBase
            Try
                ObjData.SQL = "SELECT * FROM profile_prices WHERE items_id=" & ID & " AND price_profile_id=" & ProfileID & ";"
                ObjData.InitializeCommand()
                ObjData.OpenConnection()
                ObjData.DataReader = ObjData.Command.ExecuteReader()
                If ObjData.DataReader.HasRows Then
                    Dim OP As OtherPriceItems
                    Do While ObjData.DataReader.Read
                        OP = New OtherPriceItems
                        OP.up = CDec(ObjData.DataReader.Item("up"))
                        OP.mup = CDec(ObjData.DataReader.Item("min_price"))
                        OPL.Add(New Point(ProfileID, CInt(ObjData.DataReader.Item("units_id"))), OP)
                    Loop
                End If
                ObjData.DataReader.Close()
                ObjData.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "UoM Price Load Error")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Null and DBNull give 0; any other value is converted through xVal of its text.
    ''' </summary>
    Public Function GetVals(ByVal obj As Object) As Decimal
        GetVals = 0
        If Not (obj Is DBNull.Value Or obj Is Nothing) Then
            GetVals = xVal(obj.ToString)
        End If
    End Function
    ''' <summary>
    ''' profileNo is the 1-based profile number, matching the column suffix, and the profile id comes from
    ''' Profile_List row profileNo - 1. row = 0 saves the base unit to profile_basic. row &gt; 0 saves to
    ''' profile_prices, but only when a unit id is set. ObjData.Command must already be prepared by
    ''' the caller.
    ''' </summary>
    Public Sub SaveUoM(ByVal ObjData As LNBase, ByVal ID As Integer, ByVal row As Integer, Optional ByVal profileNo As Integer = 0)
        ' Profile_List row profileNo - 1 holds this profile's id in cell 0.
        Dim profile As Integer = CInt(Profile_List.Rows(profileNo - 1).Cells(0).Value)
        Dim minp As Decimal = 0
        Dim prcp As Decimal = 0
        Dim uoMid As Integer = 0
        Try
            If PriceList.Rows(row)("mup" & profileNo) IsNot DBNull.Value Then
                minp = xVal(CStr(PriceList.Rows(row)("mup" & profileNo)))
            End If
            If PriceList.Rows(row)("up" & profileNo) IsNot DBNull.Value Then
                prcp = xVal(CStr(PriceList.Rows(row)("up" & profileNo)))
            End If
            ' The unit id is read only for unit rows; the base row keeps 0 and goes to
            ' profile_basic.
            If row > 0 Then
                If PriceList.Rows(row)("uom") IsNot DBNull.Value Then
                    uoMid = CInt(PriceList.Rows(row)("uom"))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving UoM")
            ' A value that cannot be read shows a message and returns before any insert is made.
            Exit Sub
        End Try
        If row = 0 Then 'base unit
            ObjData.Command.CommandText = "INSERT INTO profile_basic (items_id, price_profile_id, min_price, up) VALUES(@1,@2,@3,@4);"
            ObjData.AddParameter("@1", MySqlDbType.Int16, 10, ID)
            ObjData.AddParameter("@2", MySqlDbType.Int16, 10, profile)
            ObjData.AddParameter("@3", MySqlDbType.Decimal, 15, minp)
            ObjData.AddParameter("@4", MySqlDbType.Decimal, 15, prcp)
            ObjData.Command.ExecuteNonQuery()
            ' Parameters are cleared after each insert so the caller can reuse the same command
            ' for the next row or profile without duplicate names.
            ObjData.Command.Parameters.Clear()
        Else
            ' Unit rows with no unit id are not saved.
            If uoMid > 0 Then
                ObjData.Command.CommandText = "INSERT INTO profile_prices (units_id, items_id, price_profile_id, min_price, up) VALUES(@1,@2,@3,@4,@5);"
                ObjData.AddParameter("@1", MySqlDbType.Int16, 10, PriceList.Rows(row)("uom"))
                ObjData.AddParameter("@2", MySqlDbType.Int16, 10, ID)
                ObjData.AddParameter("@3", MySqlDbType.Int16, 10, profile)
                ObjData.AddParameter("@4", MySqlDbType.Decimal, 15, minp)
                ObjData.AddParameter("@5", MySqlDbType.Decimal, 15, prcp)
                ObjData.Command.ExecuteNonQuery()
                ObjData.Command.Parameters.Clear()
            End If
        End If
    End Sub

End Class
End Namespace
