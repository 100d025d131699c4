Imports MySql.Data.MySqlClient
Imports ReportDesigner5

' Uses the MariaDB of scripts/db.sh (127.0.0.1:3306, user pos / pos).
Public Class DataTests
    ''' <summary>
    ''' The test database must accept this account and host, and MakeDatabase needs the same server
    ''' reachable without a database name, since it drops and creates rd_test itself.
    ''' </summary>
    Private Const Conn As String = "server=127.0.0.1;uid=pos;pwd=pos;database=rd_test"

    ''' <summary>
    ''' Rebuilds rd_test on every call, so each test starts from the same three items priced 1.50,
    ''' 3.25 and 2.00, whatever an earlier test left behind.
    ''' </summary>
    Private Shared Sub MakeDatabase()
        Using cn As New MySqlConnection("server=127.0.0.1;uid=pos;pwd=pos;"), cmd As New MySqlCommand(
            "DROP DATABASE IF EXISTS rd_test; CREATE DATABASE rd_test; USE rd_test;" &
            "CREATE TABLE item (id INT PRIMARY KEY, name VARCHAR(20), price DECIMAL(8,2));" &
            "INSERT INTO item VALUES (1,'pen',1.50),(2,'ink',3.25),(3,'pad',2.00);", cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub GetDataReturnsTheRowsOfTheReportSqlFromMySql()
        MakeDatabase()
        Dim r As New Report
        r.Provider = Report.DataProvider.MySQL
        r.ConnectionStr = Conn
        r.ReportSQL = "SELECT name, price FROM item WHERE price > 1.6 ORDER BY id"

        Dim DT As DataTable = GetData(r)

        ' Only 3.25 and 2.00 exceed 1.6, and ORDER BY id puts ink (id 2) before pad (id 3), so two
        ' rows come back with 2.00 last.
        Assert.Equal(2, DT.Rows.Count)
        Assert.Equal("ink", DT.Rows(0)("name"))
        Assert.Equal(2D, CDec(DT.Rows(1)("price")))
    End Sub

    <Fact>
    Public Sub DesignerReadsTablesAndSqlFieldsForBinding()
        MakeDatabase()
        Dim df As New Designer
        df.Rpt.ConnectionString = Conn
        df.Rpt.SQL = "SELECT name AS product, price FROM item"
        df.Rpt.DatabaseProvider = Report.DataProvider.MySQL

        ' The test expects a table name to yield that table's columns, and "SQL" the columns of
        ' the report's query, where the alias product replaces name.
        Assert.Equal({"id", "name", "price"}, df.DatabaseStructure("item"))
        Assert.Equal({"product", "price"}, df.DatabaseStructure("SQL"))
    End Sub
End Class
