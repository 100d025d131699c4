Imports MySql.Data.MySqlClient
Namespace POS5
''' <summary>
''' Adds a category, or renames category ID when edit is set (categories fills textBox1 first).
''' </summary>
Public Class category
    ''' <summary>
    ''' The category being renamed; after an insert it holds the new row's id, which the database
    ''' assigns.
    ''' </summary>
    Public ID As Integer
    Public edit As Boolean = False
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub CategoryLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        FlatBtn(button1, btnStyle.OK)
        FlatBtn(button2, btnStyle.Cancel)
        If edit Then Me.Text = "Edit Category" Else Me.Text = "New Category"
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        ' A name of only spaces is rejected, and the saved name is trimmed the same way.
        If Trim(textBox1.Text) = "" Then
            MessageBox.Show("Enter the name of the category.", "Category")
            Exit Sub
        End If
        Using cn As New LNBase
            Try
                If edit Then
                    cn.SQL = "UPDATE categories SET category=@1 WHERE id=@2;"
                Else
                    cn.SQL = "INSERT INTO categories (category) VALUES (@1);"
                End If
                cn.InitializeCommand()
                cn.AddParameter("@1", MySqlDbType.VarChar, 255, Trim(textBox1.Text))
                ' Both parameters are added whichever statement was chosen; the INSERT names only
                ' @1.
                cn.AddParameter("@2", MySqlDbType.Int32, 11, ID)
                cn.OpenConnection()
                cn.Command.ExecuteNonQuery()
                ' The INSERT supplies no id, so the new id is read back from the command; on an
                ' edit, ID is already known.
                If Not edit Then ID = CInt(cn.Command.LastInsertedId)
                cn.CloseConnection()
                ' OK is set last in the Try block, so any failure above leaves it False. Exit Sub
                ' then keeps the dialog open with the typed name for another try.
                OK = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Saving Category")
                Exit Sub
            End Try
        End Using
        ' MainForm keeps the categories in its cache for the item pages.
        LoadData("categories", "", "category")
        Me.Close()
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        ' Closing here leaves OK False.
        Me.Close()
    End Sub
End Class
End Namespace
