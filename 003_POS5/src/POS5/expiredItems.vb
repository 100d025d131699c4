Namespace POS5
''' <summary>
''' Lists the expiry batches with stock whose date has passed (the batches MainForm counts in
''' GetExpiredItemsNumber, in the employee's stores when MultiStore is on). OK tells MainForm to
''' count them again.
''' </summary>
Public Class expiredItems
    ''' <summary>
    ''' Set only by button1; closing the dialog any other way leaves it False.
    ''' </summary>
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub ExpiredItemsLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        FlatBtn(button1, btnStyle.Cancel)
        LoadItems()
    End Sub
    Public Sub LoadItems()
        ' Cleared first so that calling LoadItems again replaces the rows instead of appending;
        ' rows are then filled by index from 0.
        dataGridView1.Rows.Clear()
        Dim total As Decimal = 0
        Using cn As New LNBase
            Try
                Dim locstring As String = ""
                If MultiStore Then
                    locstring = " AND item_expiry.locid IN (" & Locations & ")"
                End If
                ' TIMESTAMPDIFF counts whole days from exp_date to now. On the expiry date itself
                ' the difference is 0 and the batch is not listed; at 10:00 the next day it is 1
                ' and the batch appears. The LEFT JOINs keep a batch whose item or location row is
                ' missing, showing blanks there.
                cn.SQL = "SELECT item_id, i_name, exp_date, item_expiry.qty, storename FROM (item_expiry LEFT JOIN items ON items.id=item_expiry.item_id) LEFT JOIN locations ON locations.id=item_expiry.locid WHERE item_expiry.qty > 0 AND TIMESTAMPDIFF(DAY, exp_date , NOW()) > 0" & locstring & " ORDER BY exp_date, i_name;"
                cn.InitializeCommand()
                cn.OpenConnection()
                cn.DataReader = cn.Command.ExecuteReader()
                Dim i As Integer = 0
                While cn.DataReader.Read
                    dataGridView1.Rows.Add()
                    dataGridView1.Rows(i).Height = 30
                    dataGridView1.Rows(i).Cells(0).Value = cn.DataReader("item_id")
                    dataGridView1.Rows(i).Cells(1).Value = cn.DataReader("i_name").ToString
                    dataGridView1.Rows(i).Cells(2).Value = Format(cn.DataReader("exp_date"), "yyyy-MM-dd")
                    dataGridView1.Rows(i).Cells(3).Value = cn.DataReader("qty")
                    dataGridView1.Rows(i).Cells(4).Value = cn.DataReader("storename").ToString
                    ' Sums quantities across batches, so an item in two batches counts in both.
                    ' For example, batches of 3 and 2.5 give "2 batch(es), 5.5 item(s) expired".
                    total += CDec(cn.DataReader("qty"))
                    i += 1
                End While
                cn.DataReader.Close()
                cn.CloseConnection()
                ' Written only when the query succeeds; on an error the rows already added stay
                ' and the label keeps its old text.
                label1.Text = i & " batch(es), " & total & " item(s) expired"
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Loading Expired Items")
            End Try
        End Using
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        OK = True
        Me.Close()
    End Sub
End Class
End Namespace
