' Lets a user choose which store locations apply to an employee by listing every location in a
' grid with a tick column. The caller must set Locs before the form loads, because each row's tick
' is taken from whether that row's id is in Locs. Rows whose id is not in the comma-separated
' DB_Module.Locations list are greyed and their tick cell is locked. Clicking a row flips its
' tick, and the confirm button writes the ticked ids back into Locs and sets OK. The caller should
' read OK and Locs once the form closes.
Namespace POS5
Public Class AddEmployeeLocations
    ''' <summary>
    ''' Stays False on cancel and when nothing is ticked, so the caller can tell a confirmed choice
    ''' from a dismissed form.
    ''' </summary>
    Public OK As Boolean = False
    ''' <summary>
    ''' Holds the ids used for the initial ticks, and is replaced by the ticked ids on confirm.
    ''' </summary>
    Public Locs As List(Of Integer)

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Trims each comma-separated entry and compares it as a string, so with Locations "1, 3,7",
    ''' lid "3" gives True and lid "2" gives False.
    ''' </summary>
    Function HasAccess(ByVal lid As String) As Boolean
        Dim arr() As String = DB_Module.Locations.Split(","c)
        For x As Integer = 0 To arr.Length - 1
            If Trim(arr(x)) = lid Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Public, so the grid can be rebuilt from the current Locs after the form is open.
    ''' </summary>
    Public Sub LoadLocations()
        ' Clearing first keeps row index n in step with Rows.Add.
        MetroDatagridview1.Rows.Clear()
        Using LN As New LNBase
            Try
                LN.SQL = "SELECT * FROM locations LEFT JOIN employee_locations ON (locid = id AND empid=" & EmpID & ")"
                LN.InitializeCommand()
                LN.OpenConnection()
                LN.DataReader = LN.Command.ExecuteReader

                If LN.DataReader.HasRows Then
                    Dim n As Integer = 0
                    While LN.DataReader.Read
                        MetroDatagridview1.Rows.Add()
                        ' The ticked state is restored from Locs by matching the numeric id.
                        If Not Locs.Contains(CInt(LN.DataReader.Item("id"))) Then
                            MetroDatagridview1.Rows(n).Cells(0).Value = False
                        Else
                            MetroDatagridview1.Rows(n).Cells(0).Value = True
                        End If

                        ' A locked row keeps whatever tick Locs gave it, and that tick is still
                        ' collected on confirm.
                        If Not HasAccess(LN.DataReader.Item("id").ToString) Then
                            MetroDatagridview1.Rows(n).DefaultCellStyle.BackColor = Drawing.Color.Gray
                            MetroDatagridview1.Rows(n).Cells(0).ReadOnly = True
                        Else
                            MetroDatagridview1.Rows(n).Cells(0).ReadOnly = False
                        End If

                        MetroDatagridview1.Rows(n).Cells(1).Value = LN.DataReader.Item("storename").ToString
                        MetroDatagridview1.Rows(n).Cells(2).Value = LN.DataReader.Item("address").ToString
                        ' Column 3 carries the id that Button1_Click reads back.
                        MetroDatagridview1.Rows(n).Cells(3).Value = LN.DataReader.Item("id") 'hidden column
                        MetroDatagridview1.Rows(n).Height = 29
                        n = n + 1
                    End While
                End If
                LN.DataReader.Close()
                LN.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error looking up store locations")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Fills the grid at open with the same query and row rules as LoadLocations.
    ''' </summary>
    Private Sub AddEmployeeLocations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MetroDatagridview1.Rows.Clear()

        Using LN As New LNBase
            Try
                LN.SQL = "SELECT * FROM locations LEFT JOIN employee_locations ON (locid = id AND empid=" & EmpID & ")"
                LN.InitializeCommand()
                LN.OpenConnection()
                LN.DataReader = LN.Command.ExecuteReader

                If LN.DataReader.HasRows Then
                    Dim n As Integer = 0
                    While LN.DataReader.Read
                        MetroDatagridview1.Rows.Add()
                        If Not Locs.Contains(CInt(LN.DataReader.Item("id"))) Then
                            MetroDatagridview1.Rows(n).Cells(0).Value = False
                        Else
                            MetroDatagridview1.Rows(n).Cells(0).Value = True
                        End If

                        If Not HasAccess(LN.DataReader.Item("id").ToString) Then
                            MetroDatagridview1.Rows(n).DefaultCellStyle.BackColor = Drawing.Color.Gray
                            MetroDatagridview1.Rows(n).Cells(0).ReadOnly = True
                        Else
                            MetroDatagridview1.Rows(n).Cells(0).ReadOnly = False
                        End If

                        MetroDatagridview1.Rows(n).Cells(1).Value = LN.DataReader.Item("storename").ToString
                        MetroDatagridview1.Rows(n).Cells(2).Value = LN.DataReader.Item("address").ToString
                        MetroDatagridview1.Rows(n).Cells(3).Value = LN.DataReader.Item("id") 'hidden column
                        MetroDatagridview1.Rows(n).Height = 29
                        n = n + 1
                    End While
                End If
                LN.DataReader.Close()
                LN.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error looking up store locations")
            End Try
        End Using


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim selectedLocs As New List(Of Integer)

        For x As Integer = 0 To MetroDatagridview1.Rows.Count - 1
            ' Only rows whose tick cell holds True are collected, including locked rows ticked at
            ' load.
            If MetroDatagridview1.Rows(x).Cells(0).Value = True Then
                selectedLocs.Add(CInt(MetroDatagridview1.Rows(x).Cells(3).Value))
            End If
        Next

        ' With no ticks, Locs and OK are left unchanged and the form stays open.
        If selectedLocs.Count > 0 Then
            Locs = selectedLocs
            OK = True
            Me.Close()
        Else
            MsgBox("Please select at least one location")
        End If
    End Sub


    Public Sub MetroDatagridview1CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MetroDatagridview1.CellClick
        ' A click on the header row has index -1, so it is ignored.
        If e.RowIndex < 0 Then Return
        If MetroDatagridview1.Rows(e.RowIndex).Cells(0).ReadOnly = False Then
            ' A click anywhere in the row flips the tick, not only a click on the check box, and
            ' read-only rows are skipped.
            MetroDatagridview1.Rows(e.RowIndex).Cells(0).Value = Not MetroDatagridview1.Rows(e.RowIndex).Cells(0).Value
        End If
    End Sub

    Private Sub MetroDatagridview1CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MetroDatagridview1.CellContentClick
        ' Mono's check box turns its tick over again after CellClick has turned Value, and paints
        ' that turn; the tick painted is Value, as on Windows.
        If e.ColumnIndex = 0 AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            CType(MetroDatagridview1.Rows(e.RowIndex).Cells(0), DataGridViewCheckBoxCell).EditingCellValueChanged = False
        End If
    End Sub
End Class
End Namespace
