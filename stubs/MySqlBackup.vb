' Stand-in for the MySqlBackup class of MySqlBackup.NET (built on MySql.Data), which the package
' registry does not serve. It keeps only the members POS5 and POS_Backup call and hands the work
' to the served package MySqlBackup.NET.MySqlConnector (MySqlConnector.MySqlBackup).
Public Class MySqlBackup
    Private ReadOnly connStr As String
    Public BackupRowsData As Boolean = True
    Public BackupTableStructure As Boolean = True

    Public Sub New(ByVal connectionString As String)
        connStr = connectionString
    End Sub

    Public Sub Export(ByVal file As String)
        Run(Sub(mb)
                mb.ExportInfo.ExportRows = BackupRowsData
                mb.ExportInfo.ExportTableStructure = BackupTableStructure
                mb.ExportToFile(file)
            End Sub)
    End Sub

    Public Sub Import(ByVal file As String)
        Run(Sub(mb) mb.ImportFromFile(file))
    End Sub

    Private Sub Run(ByVal work As Action(Of MySqlConnector.MySqlBackup))
        Using conn As New MySqlConnector.MySqlConnection(connStr)
            Using cmd As New MySqlConnector.MySqlCommand()
                cmd.Connection = conn
                conn.Open()
                Using mb As New MySqlConnector.MySqlBackup(cmd)
                    work(mb)
                End Using
            End Using
        End Using
    End Sub
End Class
