Imports MySql.Data.MySqlClient
Namespace POS5
''' <summary>
''' Starts a stock-count session (itemcount: countdate, employee, comment, locid), or edits the
''' header of session ID when Edit is set. The store is asked for only when MultiStore is on.
''' </summary>
Public Class AddCountList
    ''' <summary>
    ''' When Edit is set, ID is the session to change; after an insert it holds the new session's
    ''' id.
    ''' </summary>
    Public ID As Integer
    Public Edit As Boolean = False
    ''' <summary>
    ''' Set only after a successful save, so the caller knows whether anything was written.
    ''' </summary>
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub AddCountListLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        FlatBtn(button1, btnStyle.OK)
        FlatBtn(button2, btnStyle.Cancel)
        LoadCombo(comboBox1, "locations", "storename", "id", 1, "", "id", "", "")
        label3.Visible = MultiStore
        comboBox1.Visible = MultiStore
        If Edit Then
            Me.Text = "Edit Count"
            Dim dt As DataTable = getDatatable("SELECT countdate, comment, locid FROM itemcount WHERE id=" & CInt(ID))
            If dt.Rows.Count > 0 Then
                ' A null countdate leaves the picker's value as it is.
                If dt.Rows(0)("countdate") IsNot DBNull.Value Then dateTimePicker1.Value = dt.Rows(0)("countdate")
                textBox1.Text = dt.Rows(0)("comment").ToString
                comboBox1.SelectedValue = dt.Rows(0)("locid")
            End If
        Else
            Me.Text = "New Count"
            dateTimePicker1.Value = Date.Now
        End If
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        ' Store 1 is used when MultiStore is off or no store is picked.
        Dim loc As Integer = 1
        If MultiStore AndAlso comboBox1.SelectedValue IsNot Nothing Then loc = CInt(comboBox1.SelectedValue)
        Using cn As New LNBase
            Try
                If Edit Then
                    ' Only sessions with status FALSE are updated; for any other session no row
                    ' changes, no error is raised, and OK is still set.
                    cn.SQL = "UPDATE itemcount SET countdate=@1, comment=@2, locid=@4 WHERE id=@5 AND status=FALSE;"
                Else
                    cn.SQL = "INSERT INTO itemcount (countdate, comment, employee, locid, status) VALUES (@1, @2, @3, @4, FALSE);"
                End If
                ' All five parameters are added whichever statement runs: the update has no @3 and
                ' the insert has no @5.
                cn.InitializeCommand()
                cn.AddParameter("@1", MySqlDbType.DateTime, 0, dateTimePicker1.Value)
                cn.AddParameter("@2", MySqlDbType.VarChar, 255, textBox1.Text)
                cn.AddParameter("@3", MySqlDbType.Int32, 11, EmpID)
                cn.AddParameter("@4", MySqlDbType.Int32, 11, loc)
                cn.AddParameter("@5", MySqlDbType.Int32, 11, ID)
                cn.OpenConnection()
                cn.Command.ExecuteNonQuery()
                ' LastInsertedId gives the new row's key, which the audit line and the caller then
                ' use.
                If Not Edit Then ID = CInt(cn.Command.LastInsertedId)
                cn.CloseConnection()
                OK = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Saving Count")
                Exit Sub
            End Try
        End Using
        ' Written after the connection's Using block has ended.
        AuditLog("Inventory Item Count Session #" & ID & If(Edit, " Edited.", " Started."))
        Me.Close()
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
