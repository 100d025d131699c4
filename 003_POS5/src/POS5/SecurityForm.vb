Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' Adds a permission item under parentID (securityItem's "Add Item"), or renames item ID when edit
''' is set ("Edit"); textBox1 holds the item's label. OK is True only after a save.
''' </summary>
Public Class SecurityForm
    Public ID As Integer
    Public parentID As Integer = 0
    Public edit As Boolean = False
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub SecurityFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        If edit Then
            Text = "Edit Security Item"
            ' securityItem shows root users the label with "(id)" after it.
            Dim tail As String = "(" & ID & ")"
            If textBox1.Text.EndsWith(tail) Then textBox1.Text = textBox1.Text.Substring(0, textBox1.Text.Length - tail.Length)
        End If
    End Sub

    Private Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        If textBox1.Text.Trim = "" Then
            MessageBox.Show("Enter the item's name", "Security Item")
            Exit Sub
        End If
        Try
            Save(textBox1.Text.Trim)
            OK = True
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Security Item")
        End Try
    End Sub

    Private Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Close()
    End Sub

    ''' <summary>Renames item ID, or adds a new item under parentID with the next number below 1000.</summary>
    Public Sub Save(ByVal description As String)
        Using cn As New LNBase
            If edit Then
                cn.SQL = "UPDATE security_items SET description = @d WHERE itemid = @id;"
            Else
                cn.SQL = "INSERT INTO security_items (itemid, description, parent) SELECT COALESCE(MAX(itemid), 0) + 1, @d, @p FROM security_items WHERE itemid < 1000;"
            End If
            cn.InitializeCommand()
            cn.AddParameter("@d", MySqlDbType.VarChar, 255, description)
            cn.AddParameter("@id", MySqlDbType.Int32, 0, ID)
            cn.AddParameter("@p", MySqlDbType.Int32, 0, parentID)
            cn.OpenConnection()
            cn.Command.ExecuteNonQuery()
            cn.CloseConnection()
        End Using
    End Sub
End Class
End Namespace
