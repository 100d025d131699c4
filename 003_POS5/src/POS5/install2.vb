Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' Controls and layout live in the designer half of this partial class.
''' The first administrator of a new database (LogIn's "New Database / Create"): Next takes the
''' administrator's name, then (the same box) the password, and writes employee 1 with role 1;
''' the name is also the user name. OK is True only then.
''' </summary>
Public Class install2
    Public OK As Boolean = False
    Public AdminName As String = ""
    Private stepNo As Integer = 1

    Private Sub install2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "New Database"
        AcceptButton = Button2
        CancelButton = Button1
    End Sub

    ''' <summary>Next: first the name, then the password; an empty one is refused.</summary>
    Public Sub Button2Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox1.Text.Trim = "" Then
            TextBox1.Focus()
            Exit Sub
        End If
        If stepNo = 1 Then
            AdminName = TextBox1.Text.Trim
            stepNo = 2
            Label1.Text = "Password"
            TextBox1.Clear()
            TextBox1.UseSystemPasswordChar = True
            TextBox1.Focus()
            Exit Sub
        End If
        Using cn As New LNBase
            Try
                cn.SQL = "INSERT INTO employee (id, empname, username, password, role) VALUES (1, @1, @1, @2, 1);"
                cn.InitializeCommand()
                cn.AddParameter("@1", MySqlDbType.VarChar, 100, AdminName)
                cn.AddParameter("@2", MySqlDbType.VarChar, 64, Encryption.GetMd5Hash(TextBox1.Text))
                cn.OpenConnection()
                cn.Command.ExecuteNonQuery()
                cn.CloseConnection()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Saving Administrator")
                Exit Sub
            End Try
        End Using
        OK = True
        Close()
    End Sub

    Private Sub Button1Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
End Namespace
