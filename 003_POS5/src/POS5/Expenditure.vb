Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' Cash Out: the expenses paid from the till (table expense), newest first, and a new one recorded
''' with its date, amount, what it was for and the signed-in employee. In multistore only the
''' employee's locations are listed, and a new expense goes to the first of them.
''' </summary>
Public Class Expenditure
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Key presses in the amount box go through DecimalKeyPress; the handler is attached once
        ' here, so it applies for the whole life of the form.
        AddHandler textBox1.KeyPress, AddressOf DecimalKeyPress

    End Sub
    ''' <summary>
    ''' Resets the entry fields and then rebuilds the grid from scratch, so it can be called again
    ''' after each save without leaving duplicate rows.
    ''' </summary>
    Public Sub LoadExpenses()
        dateTimePicker1.Value = myTime
        textBox1.Text = ""
        textBox2.Text = ""
        ' The location column only means something in multistore, so it is shown only then.
        Column5.Visible = MultiStore
        dataGridView1.Rows.Clear()
        Using cn As New LNBase
            Try
                Dim locstring As String = ""
                ' Locations is pasted into the SQL text as the body of the IN list, so it must
                ' already hold comma-separated location ids; outside multistore every expense is
                ' listed.
                If MultiStore Then locstring = " WHERE expense.locid IN (" & Locations & ")"
                ' The LEFT JOINs keep an expense whose employee or location row is missing, and
                ' ToString below turns those NULL names into empty text; id DESC orders expenses
                ' that share a timestamp.
                cn.SQL = "SELECT expense.id, expense.`date`, expense.description, expense.amount, employee.empname, locations.storename FROM (expense LEFT JOIN employee ON employee.id=expense.empid) LEFT JOIN locations ON locations.id=expense.locid" & locstring & " ORDER BY expense.`date` DESC, expense.id DESC;"
                cn.InitializeCommand()
                cn.OpenConnection()
                cn.DataReader = cn.Command.ExecuteReader
                ' The row index i follows Rows.Add because the grid was cleared before the loop.
                Dim i As Integer = 0
                Dim total As Decimal = 0
                While cn.DataReader.Read
                    dataGridView1.Rows.Add()
                    dataGridView1.Rows(i).Cells(0).Value = cn.DataReader("id")
                    ' A NULL date leaves the cell blank rather than failing in Format.
                    If cn.DataReader("date") IsNot DBNull.Value Then dataGridView1.Rows(i).Cells(1).Value = Format(cn.DataReader("date"), "yyyy-MM-dd HH:mm")
                    dataGridView1.Rows(i).Cells(2).Value = cn.DataReader("description").ToString
                    dataGridView1.Rows(i).Cells(3).Value = Money(cn.DataReader("amount"))
                    dataGridView1.Rows(i).Cells(4).Value = cn.DataReader("empname").ToString
                    dataGridView1.Rows(i).Cells(5).Value = cn.DataReader("storename").ToString
                    ' Sums the raw amounts, not the formatted cells; for example, 12.50 and 7.50
                    ' give a total of 20.00.
                    total += xVal(cn.DataReader("amount"))
                    i += 1
                End While
                label5.Text = "Total: " & Trim(Currency & " " & Money(total))
                cn.DataReader.Close()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Expenses")
            End Try
        End Using
    End Sub

    ''' <summary>Save: records the expense typed in, then lists again.</summary>
    Public Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        Dim amount As Decimal = xVal(textBox1.Text)
        ' Rejects an amount of zero or less, or a blank description, before anything is written.
        If amount <= 0 Or textBox2.Text.Trim = "" Then
            MessageBox.Show("Enter the amount and what it was for.", "Cash Out")
            Exit Sub
        End If
        Using cn As New LNBase
            Try
                cn.SQL = "INSERT INTO expense (`date`, amount, description, empid, locid) VALUES (@date, @amount, @description, @empid, @locid);"
                cn.InitializeCommand()
                cn.AddParameter("@date", MySqlDbType.DateTime, 0, dateTimePicker1.Value)
                cn.AddParameter("@amount", MySqlDbType.Decimal, 0, amount)
                cn.AddParameter("@description", MySqlDbType.VarChar, 255, textBox2.Text.Trim)
                cn.AddParameter("@empid", MySqlDbType.Int32, 0, EmpID)
                cn.AddParameter("@locid", MySqlDbType.Int32, 0, StoreID())
                cn.OpenConnection()
                cn.Command.ExecuteNonQuery()
                cn.CloseConnection()
                ' Written only after the insert succeeded, so a failed save leaves no audit entry.
                AuditLog("Cash Out " & Money(amount) & ": " & textBox2.Text.Trim)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Saving Expense")
                ' Leaves without reloading, so the typed amount and description stay on screen for
                ' another try.
                Exit Sub
            End Try
        End Using
        ' Reloading also clears the fields and resets the date to the current time.
        LoadExpenses()
    End Sub
End Class
End Namespace
