' Declares the Model_Job module in POS5, which has no members.
Imports MySql.Data.MySqlClient
Imports System.Exception
Imports MySqlBackup

Namespace POS5
Module Model_Job

End Module
End Namespace
