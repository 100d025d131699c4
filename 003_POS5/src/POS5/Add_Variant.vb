Imports MySql.Data.MySqlClient
Namespace POS5
''' <summary>
''' Adds a variant type (variant.var_name), or renames variant ID when Edit is set.
''' </summary>
Public Class Add_Variant
    ''' <summary>
    ''' Id of the variant row: it is read when Edit renames a variant, and after an insert it is set
    ''' to the new row's id so the caller can pick it.
    ''' </summary>
    Public ID As Integer
    Public Edit As Boolean = False
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub Add_VariantLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        FlatBtn(button1, btnStyle.OK)
        FlatBtn(button2, btnStyle.Cancel)
        If Edit Then Me.Text = "Rename Variant" Else Me.Text = "New Variant"
    End Sub
    ''' <summary>
    ''' A blank or all-space name is refused before any database work, and the name is stored
    ''' trimmed.
    ''' </summary>
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        If Trim(textBox1.Text) = "" Then
            MessageBox.Show("Enter the name of the variant.", "Variant")
            Exit Sub
        End If
        Using cn As New LNBase
            Try
                If Edit Then
                    cn.SQL = "UPDATE variant SET var_name=@1 WHERE var_id=@2;"
                Else
                    cn.SQL = "INSERT INTO variant (var_name) VALUES (@1);"
                End If
                cn.InitializeCommand()
                cn.AddParameter("@1", MySqlDbType.VarChar, 45, Trim(textBox1.Text))
                ' @2 is bound in both modes; only the UPDATE text refers to it.
                cn.AddParameter("@2", MySqlDbType.Int32, 11, ID)
                cn.OpenConnection()
                cn.Command.ExecuteNonQuery()
                ' LastInsertedId is the auto-increment id of the INSERT just run on this command.
                If Not Edit Then ID = CInt(cn.Command.LastInsertedId)
                cn.CloseConnection()
                ' OK turns True only after the statement succeeds; on an error the message is
                ' shown and Exit Sub keeps the form open.
                OK = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Saving Variant")
                Exit Sub
            End Try
        End Using
        Me.Close()
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
