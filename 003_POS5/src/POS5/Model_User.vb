' Declares Model_User, holding User_Up, which takes a User argument.
Imports MySql.Data.MySqlClient
Imports System.Exception
Imports MySqlBackup

Namespace POS5
Module Model_User

    Sub User_Up(u As User)

    End Sub

End Module
End Namespace
