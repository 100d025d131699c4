' Finds account rows whose cid or name contains the search text, which is escaped and placed
' inside a LIKE pattern.
Imports MySql.Data.MySqlClient
Imports System.Exception
Imports MySqlBackup

Namespace POS5
Module Model_Account

    Function Account_Get(cid As String) As DataTable

        ' A Nothing argument becomes empty text, so the pattern is '%%' and matches every row
        ' whose cid or name is non-null.
        Dim safeCid As String = MySqlHelper.EscapeString(If(cid, ""))
        Return GetTable("SELECT * FROM `account` WHERE `cid` Like '%" & safeCid & "%' OR `name` Like '%" & safeCid & "%'")

    End Function

    Sub Account_Up(ac As Account)

    End Sub

End Module
End Namespace
