Imports MySql.Data.MySqlClient

Namespace POS5
''' <summary>
''' Changes the signed-in employee's password: the current one must match, the new one is typed
''' twice and kept as Encryption.GetMd5Hash gives it. OK is True only after a change (MainForm then
''' logs out).
''' </summary>
Public Class ChangePassword
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        label4.Text = ""
        If textBox2.Text = "" Then
            label4.Text = "Enter the new password."
            Exit Sub
        End If
        If textBox2.Text <> textBox3.Text Then
            label4.Text = "The new passwords do not match."
            Exit Sub
        End If
        Using cn As New LNBase
            Try
                cn.SQL = "UPDATE employee SET password = @1 WHERE id = @2 AND password = @3;"
                cn.InitializeCommand()
                cn.AddParameter("@1", MySqlDbType.VarChar, 64, Encryption.GetMd5Hash(textBox2.Text))
                cn.AddParameter("@2", MySqlDbType.Int32, 0, EmpID)
                cn.AddParameter("@3", MySqlDbType.VarChar, 64, Encryption.GetMd5Hash(textBox1.Text))
                cn.OpenConnection()
                Dim n As Integer = cn.Command.ExecuteNonQuery()
                cn.CloseConnection()
                If n = 0 Then
                    label4.Text = "The current password is wrong."
                    textBox1.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Changing Password")
                Exit Sub
            End Try
        End Using
        AuditLog("Changed password")
        OK = True
        Close()
    End Sub

    Private Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Close()
    End Sub
End Class
End Namespace
