' Declares Model_Staff, holding Staff_Up, which takes a Staff argument.
Imports MySql.Data.MySqlClient
Imports System.Exception
Imports MySqlBackup

Namespace POS5
Module Model_Staff

    Sub Staff_Up(stf As Staff)

    End Sub

End Module
End Namespace
