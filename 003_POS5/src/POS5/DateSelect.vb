' Dialog that lets the user pick a report date range, either from preset periods or as a custom
' span. On load both pickers default to the day of myTime, and the preset and employee combos are
' filled. Choosing a preset recomputes dt1 and dt2 and pushes them into the pickers, whose
' ValueChanged handlers keep each picker's Min/Max tied to the other so the start cannot pass the
' end. After the form closes the caller reads dt1, dt2 and OK.
Namespace POS5
Public Class DateSelect

    Public reportType As String
    Public dt1 As DateTime
    Public dt2 As DateTime
    ''' <summary>
    ''' Stays False unless button2 is clicked, so the caller can tell an accepted range from a plain
    ''' close.
    ''' </summary>
    Public OK As Boolean = False

    Public Sub New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()
    End Sub
    Public Sub Button1Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles button1.Click
        ' Closes without copying the pickers into dt1/dt2 and without setting OK.
        Me.Close()

    End Sub
    Public Sub DateSelectLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Midnight to 23:59:59 of myTime's date, the same span that preset 1 produces.
        dt1 = New DateTime(myTime.Year, myTime.Month, myTime.Day, 0, 0, 0)
        dt2 = New DateTime(myTime.Year, myTime.Month, myTime.Day, 23, 59, 59)
        dateTimePicker1.Value = dt1
        dateTimePicker2.Value = dt2

        LoadDateRange()
    End Sub
    ''' <summary>
    ''' Row order fixes the vm values 1 to 9, which the Select Case in
    ''' ComboBox1SelectionChangeCommitted matches, so inserting or reordering rows changes which
    ''' range each label yields.
    ''' </summary>
    Private Sub LoadDateRange()
        Dim ctr As Integer = 0
        Dim t1 As New DataTable
        t1.Columns.Add("vm")
        t1.Columns.Add("dm")

        t1.Rows.Clear()
        t1.Rows.Add()
        ' vm is the position plus one, so the first row is 1 with the label "Today".
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "Today"

        ctr += 1
        t1.Rows.Add()
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "Yesterday"

        ctr += 1
        t1.Rows.Add()
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "This Week"

        ctr += 1
        t1.Rows.Add()
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "Last Week"

        ctr += 1
        t1.Rows.Add()
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "This Month"

        ctr += 1
        t1.Rows.Add()
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "Last Month"

        ctr += 1
        t1.Rows.Add()
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "This Year"

        ctr += 1
        t1.Rows.Add()
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "Last Year"

        ctr += 1
        t1.Rows.Add()
        t1.Rows(ctr)(0) = ctr + 1
        t1.Rows(ctr)(1) = "<Custom Range>"

        Me.comboBox1.DataSource = t1
        Me.comboBox1.ValueMember = "vm"
        Me.comboBox1.DisplayMember = "dm"

        LoadCombo(Me.comboBox2, "employee", "empname", "id", -1, "", "", "<All>", "")

    End Sub
    Public Sub ComboBox1SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles comboBox1.SelectionChangeCommitted

        ' Presets lock both pickers, and only case 9 unlocks them for manual entry.
        dateTimePicker1.Enabled = False
        dateTimePicker2.Enabled = False
        Try
            Select Case CInt(Me.comboBox1.SelectedValue)
                Case 1
                    dt1 = New DateTime(myTime.Year, myTime.Month, myTime.Day, 0, 0, 0)
                    dt2 = New DateTime(myTime.Year, myTime.Month, myTime.Day, 23, 59, 59)
                Case 2
                    dt1 = New DateTime(myTime.AddDays(-1).Year, myTime.AddDays(-1).Month, myTime.AddDays(-1).Day, 0, 0, 0)
                    dt2 = New DateTime(myTime.AddDays(-1).Year, myTime.AddDays(-1).Month, myTime.AddDays(-1).Day, 23, 59, 59)

                Case 3
                    ' Sunday's DayOfWeek of 0 becomes 7, so the week runs Monday to Sunday. For a
                    ' Wednesday, dow is 3: AddDays(-2) gives Monday and AddDays(4) gives Sunday.
                    ' For a Sunday, AddDays(-6) gives the Monday before.
                    Dim dow As Integer = CInt(myTime.DayOfWeek)
                    If dow = 0 Then dow = 7
                    dt1 = New DateTime(myTime.AddDays(1 - dow).Year, myTime.AddDays(1 - dow).Month, myTime.AddDays(1 - dow).Day, 0, 0, 0)
                    dt2 = New DateTime(myTime.AddDays(1 - dow + 6).Year, myTime.AddDays(1 - dow + 6).Month, myTime.AddDays(1 - dow + 6).Day, 23, 59, 59)

                Case 4
                    Dim dow As Integer = CInt(myTime.DayOfWeek)
                    If dow = 0 Then dow = 7
                    dt1 = New DateTime(myTime.AddDays(1 - dow).Year, myTime.AddDays(1 - dow).Month, myTime.AddDays(1 - dow).Day, 0, 0, 0)
                    dt2 = New DateTime(myTime.AddDays(1 - dow + 6).Year, myTime.AddDays(1 - dow + 6).Month, myTime.AddDays(1 - dow + 6).Day, 23, 59, 59)
                    ' Last week is this week's Monday to Sunday moved back seven days, keeping the
                    ' times of day.
                    dt1 = dt1.AddDays(-7)
                    dt2 = dt2.AddDays(-7)

                Case 5
                    dt1 = New DateTime(myTime.Year, myTime.Month, 1, 0, 0, 0)
                    ' DaysInMonth gives the last day, for example 29 for February 2024.
                    dt2 = New DateTime(myTime.Year, myTime.Month, DateTime.DaysInMonth(myTime.Year, myTime.Month), 23, 59, 59)
                Case 6
                    ' AddMonths(-1) crosses the year boundary, so January yields December of the
                    ' previous year.
                    dt1 = New DateTime(myTime.AddMonths(-1).Year, myTime.AddMonths(-1).Month, 1, 0, 0, 0)
                    dt2 = New DateTime(myTime.AddMonths(-1).Year, myTime.AddMonths(-1).Month, DateTime.DaysInMonth(myTime.AddMonths(-1).Year, myTime.AddMonths(-1).Month), 23, 59, 59)
                Case 7
                    dt1 = New DateTime(myTime.Year, 1, 1, 0, 0, 0)
                    dt2 = New DateTime(myTime.Year, 12, 31, 23, 59, 59)
                Case 8
                    dt1 = New DateTime(myTime.Year - 1, 1, 1, 0, 0, 0)
                    dt2 = New DateTime(myTime.Year - 1, 12, 31, 23, 59, 59)
                ' dt1 and dt2 keep their previous values as the starting point for the custom
                ' edit.
                Case 9
                    dateTimePicker1.Enabled = True
                    dateTimePicker2.Enabled = True
            End Select
            ' Bounds are widened first so that assigning the new Values does not fall outside the
            ' old Min/Max and throw. The pickers' ValueChanged handlers also run on these
            ' assignments, and the last two lines then narrow the bounds to the new range.
            dateTimePicker1.MaxDate = myTime.AddYears(5)
            dateTimePicker2.MinDate = myTime.AddYears(-5)
            dateTimePicker1.Value = dt1
            dateTimePicker2.Value = dt2
            dateTimePicker1.MaxDate = dt2
            dateTimePicker2.MinDate = dt1
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Setting date range")
        End Try

    End Sub
    Public Sub Button2Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles button2.Click
        ' The pickers are read rather than the preset fields, so a custom edit is kept.
        dt1 = dateTimePicker1.Value
        dt2 = dateTimePicker2.Value
        OK = True
        Me.Close()

    End Sub

    Private Sub panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panel1.Paint

    End Sub

    Private Sub dateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles dateTimePicker1.ValueChanged
        ' Keeps the end picker from going earlier than the start.
        dateTimePicker2.MinDate = dateTimePicker1.Value

    End Sub

    Private Sub dateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles dateTimePicker2.ValueChanged
        ' Keeps the start picker from going later than the end.
        dateTimePicker1.MaxDate = dateTimePicker2.Value

    End Sub
End Class
End Namespace
