Imports MySql.Data.MySqlClient
Namespace POS5
''' <summary>
''' Adds a unit of measure (units.unit); Item_pricing reloads its unit lists when OK is set.
''' </summary>
Public Class New_Unit
    Public OK As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Sub New_UnitLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        FlatBtn(button1, btnStyle.OK)
        FlatBtn(button2, btnStyle.Cancel)
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        Dim nm As String = Trim(textBox1.Text)
        If nm = "" Then
            MessageBox.Show("Enter the name of the unit.", "New Unit")
            Exit Sub
        End If
        Using cn As New LNBase
            Try
                cn.SQL = "SELECT COUNT(*) FROM units WHERE lcase(unit)=lcase(@1);"
                cn.InitializeCommand()
                cn.AddParameter("@1", MySqlDbType.VarChar, 100, nm)
                cn.OpenConnection()
                If CInt(cn.Command.ExecuteScalar()) > 0 Then
                    cn.CloseConnection()
                    MessageBox.Show("The unit '" & nm & "' already exists.", "New Unit")
                    Exit Sub
                End If
                cn.Command.CommandText = "INSERT INTO units (unit) VALUES (@1);"
                cn.Command.ExecuteNonQuery()
                cn.CloseConnection()
                OK = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Saving Unit")
                Exit Sub
            End Try
        End Using
        ' MainForm keeps the units in its cache (SDS "units" and UDT) for the sale lines.
        LoadData("units", "", "unit")
        LoadUDT()
        Me.Close()
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
