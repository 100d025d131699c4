' Saves a sale order in three steps: it writes the header row into saleorder, inserting or
' updating it, then calls SQLDelete on saleorderitem for this order's code, then inserts one
' saleorderitem row per item. All three steps run inside a transaction begun on the shared
' SQLConnect. The transaction is committed only after the last item insert, and any exception
' rolls it back before being rethrown.
Imports MySql.Data.MySqlClient
Imports System.Exception
Imports MySqlBackup
Imports System.Text

Namespace POS5
Module Model_Sale


    ''' <summary>
    ''' Header and items are written in one transaction; a failure partway rolls back every write.
    ''' </summary>
    Sub SaleOrder_Up(so As SaleOrder)
        ' Starting the transaction before the Try means a failure here leaves nothing to roll
        ' back.
        Dim Tr As MySqlTransaction = SQLConnect.BeginTransaction()
        Try

        Dim CmdInsUp As New Text.StringBuilder
        '--
        CmdInsUp.Append("INSERT INTO `saleorder` (")
        CmdInsUp.Append(" `cid`, `code`, `date`, `ordercode`, `cuscode`, `discount`, `getdate`, `guildid`, `vat`, `total`")
        CmdInsUp.Append(") VALUES (")
        CmdInsUp.Append(" @cid, @code, @date, @ordercode, @cuscode, @discount, @getdate, @guildid, @vat, @total")
        CmdInsUp.Append(") ON DUPLICATE KEY UPDATE")
        ' On a duplicate key, cid, code and date are not in the update list, so a re-saved order
        ' keeps its original date.
        CmdInsUp.Append(" `ordercode`=@ordercode, `cuscode`=@cuscode, `discount`=@discount, `guildid`=@guildid, `getdate`=@getdate, `vat`=@vat, `total`=@total;")
        '--
        Dim Cmd As New MySqlCommand(CmdInsUp.ToString, SQLConnect)
        ' The company id comes from Settings rather than from the order, so the header and every
        ' item row carry the currently configured company.
        Cmd.Parameters.AddWithValue("@cid", Settings.CompanyID)
        Cmd.Parameters.AddWithValue("@code", so.SaleOrderCode)
        Cmd.Parameters.AddWithValue("@date", so.Date)
        Cmd.Parameters.AddWithValue("@ordercode", so.OrderCode)
        Cmd.Parameters.AddWithValue("@cuscode", so.CustomerCode)
        Cmd.Parameters.AddWithValue("@discount", so.DiscountCredit)
        ' The "0" & concatenation sends GetDate as text with a leading zero, so 5 becomes "05".
        Cmd.Parameters.AddWithValue("@getdate", "0" & so.GetDate)
        Cmd.Parameters.AddWithValue("@guildid", so.GuildID)
        Cmd.Parameters.AddWithValue("@vat", so.VAT)
        Cmd.Parameters.AddWithValue("@total", so.Total)
        Cmd.ExecuteNonQuery()

        '---
        SQLDelete("saleorderitem", "code", so.SaleOrderCode)

        Dim sqlItm As String
        sqlItm = "INSERT INTO `saleorderitem` (`cid`, `code`, `item`, `price`, `qty`, `unit`, `discount`, `total`) VALUES (@cid, @so, @item, @price, @qty, @unit, @discount, @total);"
        ' A fresh command is built for each item, and an empty Items list writes only the header.
        For Each item As SaleOrderItem In so.Items
            Cmd = New MySqlCommand(sqlItm, SQLConnect)
            Cmd.Parameters.AddWithValue("@cid", Settings.CompanyID)
            Cmd.Parameters.AddWithValue("@so", so.SaleOrderCode)
            Cmd.Parameters.AddWithValue("@item", item.SKU)
            Cmd.Parameters.AddWithValue("@price", item.Price)
            Cmd.Parameters.AddWithValue("@qty", item.Qty)
            Cmd.Parameters.AddWithValue("@unit", item.Unit)
            Cmd.Parameters.AddWithValue("@discount", item.Discount)
            Cmd.Parameters.AddWithValue("@total", item.Total)
            Cmd.ExecuteNonQuery()
        Next
        Tr.Commit()
        Catch
            ' Throw with no argument rethrows the original exception, with its stack trace, after
            ' the rollback.
            Tr.Rollback()
            Throw
        End Try
    End Sub

End Module
End Namespace
