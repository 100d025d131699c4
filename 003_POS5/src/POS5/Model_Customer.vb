' Saves a customer by inserting it, or updating it when its key already exists, and searches
' customers by code or name. Both methods use the shared SQLConnect connection.
Imports MySql.Data.MySqlClient
Imports System.Exception
Imports MySqlBackup
Imports System.Text

Namespace POS5
Module Model_Customer
    Sub Customer_Up(cus As Customer)

        Dim CmdInsUp As New Text.StringBuilder

        CmdInsUp.Append("INSERT INTO `customer` (")
        CmdInsUp.Append("`cid`, `name`, `taxid`, `tel`,`address`,`date_add`,`rewardpoint`,`moneypaid`)")
        CmdInsUp.Append("VALUES (")
        CmdInsUp.Append("@cid, @name, @taxid, @tel,@address,@date_add,@rewardpoint,@moneypaid")

        ' The update list omits cid, so an existing row keeps its code while every other column is
        ' overwritten from the same parameters used by the insert.
        CmdInsUp.Append(") ON DUPLICATE KEY UPDATE ")
        CmdInsUp.Append("name=@name, taxid=@taxid, tel=@tel, address=@address, date_add=@date_add, rewardpoint=@rewardpoint, moneypaid=@moneypaid;")

        ' ExecuteNonQuery requires SQLConnect to be open already, because this method never opens
        ' it.
        Dim Cmd As New MySqlCommand(CmdInsUp.ToString, SQLConnect)
        Cmd.Parameters.AddWithValue("@cid", cus.CustomerCode)
        Cmd.Parameters.AddWithValue("@name", cus.CustomerName)
        Cmd.Parameters.AddWithValue("@taxid", cus.TaxID)
        Cmd.Parameters.AddWithValue("@tel", cus.MobileNo)
        Cmd.Parameters.AddWithValue("@address", cus.Address)
        Cmd.Parameters.AddWithValue("@date_add", cus.RegisterDate)
        Cmd.Parameters.AddWithValue("@rewardpoint", cus.RewardPoint)
        Cmd.Parameters.AddWithValue("@moneypaid", cus.MoneyPaid)

        Cmd.ExecuteNonQuery()

    End Sub

    Function Customer_Get(cid As String) As DataTable
        ' As in Account_Get, the escaped text is wrapped in % on both sides, so "12" matches the
        ' codes "A12" and "120".
        Dim safeCid As String = MySqlHelper.EscapeString(If(cid, ""))
        Return GetTable("SELECT * FROM `customer` WHERE `cid` Like '%" & safeCid & "%' OR `name` Like '%" & safeCid & "%'")
    End Function

End Module
End Namespace
