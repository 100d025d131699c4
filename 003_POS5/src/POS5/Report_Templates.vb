Namespace POS5
''' <summary>
''' The report designs the screens print (reports lists and prints them by id; settings' Report
''' Designs tab saves them) live in report_designs. CheckVals, at every sign-in, makes that table
''' where a database (e.g. one restored from an older backup) lacks it, as CheckLanguageDB does for
''' the language tables.
''' </summary>
Public Class Report_Templates
    Public Sub CheckVals()
        Try
            If Not TableExists("report_designs") Then
                DBSQL("CREATE TABLE IF NOT EXISTS report_designs (id int(11) NOT NULL AUTO_INCREMENT, report_type varchar(100) DEFAULT NULL, name varchar(255) DEFAULT NULL, design longtext, PRIMARY KEY (id)) ENGINE=InnoDB DEFAULT CHARSET=utf8;")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Checking Report Designs")
        End Try
    End Sub
End Class
End Namespace
