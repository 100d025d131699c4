Imports System.IO
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports POS5

''' <summary>
''' A database of its own, made from the shipped structure\schema.sql on the local MariaDB
''' (scripts/db.sh, user pos/pos), that DB_Module points at while the tests run.
''' </summary>
Public Class PosDb
    Implements IDisposable
    Public ReadOnly Name As String = "pos_test_core_" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        ' The settings seed ships beside the program; under the test host the program's folder is the host's.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "POS5.bkp"), Path.Combine(Application.StartupPath, "POS5.bkp"), True)
        Use()
        DB_Module.db = ""
        Run("CREATE DATABASE `" & Name & "`")
        DB_Module.db = Name
        Run(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "structure", "schema.sql")))
    End Sub

    ''' <summary>Points DB_Module at this database (a MainForm made by another test reads the settings file).</summary>
    Public Sub Use()
        DB_Module.server = If(Environment.GetEnvironmentVariable("POS_DB_HOST"), "127.0.0.1")
        DB_Module.uid = "pos"
        DB_Module.pwd = "pos"
        DB_Module.db = Name
    End Sub

    ''' <summary>A MainForm as the program makes it, still pointed at this database.</summary>
    Public Function NewMainForm() As MainForm
        ' as at a new start of the program (MainForm's constructor fills EngLang)
        EngLang.Clear()
        Dim mf As New MainForm()
        Use()
        mForm = mf
        Return mf
    End Function

    Public Shared Sub Run(ByVal sql As String)
        Using cn As New LNBase
            cn.SQL = sql
            cn.InitializeCommand()
            cn.OpenConnection()
            cn.Command.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DB_Module.db = ""
        Run("DROP DATABASE IF EXISTS `" & Name & "`")
    End Sub
End Class

''' <summary>The first value of a query's first row, as a number.</summary>
Public Module TestQueries
    Public Function Num(ByVal sql As String) As Decimal
        Return Convert.ToDecimal(getDatatable(sql).Rows(0)(0))
    End Function
End Module

<CollectionDefinition("db")>
Public Class DbCollection
    Implements ICollectionFixture(Of PosDb)
End Class

<Collection("db")>
Public Class DbHelperTests
    Private ReadOnly fx As PosDb

    Public Sub New(ByVal fx As PosDb)
        Me.fx = fx
        fx.Use()
    End Sub

    <Fact>
    Public Sub LookupsCountsSumsAndMaxima()
        PosDb.Run("DELETE FROM itemcount; DELETE FROM itemcounting; DELETE FROM item_expiry; DELETE FROM openbal;")
        ' Item_transaction.vb:80: the latest closed count of item 7 before a date
        PosDb.Run("INSERT INTO itemcount (id, countdate, status) VALUES (1,'2024-01-01',1),(2,'2024-03-01',1),(3,'2024-05-01',1);" &
                  "INSERT INTO itemcounting (cid, itemid, qoh, qty) VALUES (1,7,5,4),(2,7,9,NULL),(3,7,1,1);")
        Dim q = Dlookup("if(qty is null, qoh, qty) as q", "itemcount INNER JOIN itemcounting ON (id=cid)", "status = TRUE AND itemid = 7 AND countdate <='2024-04-01'", False, "countdate")
        Assert.Equal(9, CInt(Val(q)))
        ' MainForm.vb:758 reads .ToString of a missing row
        Assert.Equal("", Dlookup("id", "finance_year", "current = True").ToString)

        ' MoveOut.vb:301 and Exp_product_Counting.vb:80
        Assert.Equal(0, CInt(DSum("item_expiry", "qty", "item_id=3").ToString))
        PosDb.Run("INSERT INTO item_expiry (item_id, exp_date, qty) VALUES (3,'2030-01-01',2.5),(3,'2031-01-01',4),(4,'2030-01-01',9);")
        Assert.Equal(6.5D, DSum("item_expiry", "qty", "item_id=3"))

        Assert.Equal(3, Dcount("item_expiry"))
        Assert.Equal(2, Dcount("item_expiry", "item_id=3", "*", False))
        Assert.Equal(2, Dcount("item_expiry", "", "item_id", True))

        ' MoveOut.vb:583 takes DMax + 1 as the next id; MainForm.vb:713 reads "" as none
        Assert.Equal("", DMax("openbal", "id", "").ToString)
        Assert.Equal("3", DMax("itemcount", "id", "").ToString)
    End Sub

    <Fact>
    Public Sub TableExistsSeesTablesAndColumns()
        Assert.True(TableExists("items_qty", ""))
        Assert.True(TableExists("sales", "locid"))
        Assert.False(TableExists("sales", "no_such_column"))
        Assert.False(TableExists("no_such_table"))
    End Sub

    <Fact>
    Public Sub SettingsAreStoredTheWayLoadInfoAndActivateMultistoreUseThem()
        DBSetting(1, "Corner Shop")
        Assert.Equal("Corner Shop", DBSetting(1))
        ' MainForm.LoadInfo decrypts the raw rows itself
        Dim raw = getDatatable("SELECT val FROM settings WHERE id = 1").Rows(0)(0).ToString
        Assert.NotEqual("Corner Shop", raw)
        Assert.Equal("Corner Shop", crypt.Decrypt(raw, "settings"))
        Assert.Equal("", DBSetting(99))

        ' Activate_Multistore.vb:56 writes id 55 straight into the table; LoadBasicSettings reads it
        PosDb.Run("INSERT INTO settings (id, val) VALUES (55, '" & crypt.Encrypt(CStr(CInt(True)), "settings") & "') ON DUPLICATE KEY UPDATE val=VALUES(val)")
        LoadBasicSettings()
        Assert.True(MultiStore)
        PosDb.Run("UPDATE settings SET val='" & crypt.Encrypt(CStr(CInt(False)), "settings") & "' WHERE id=55")
        LoadBasicSettings()
        Assert.False(MultiStore)
    End Sub

    <Fact>
    Public Sub CombosAndTablesLoadTheRowsAsked()
        PosDb.Run("DELETE FROM employee; INSERT INTO employee (id, empname) VALUES (2,'Zoe'),(5,'Adam');")
        ' DateSelect.vb:87
        Dim cmb As New ComboBox
        Using f As New Form
            f.Controls.Add(cmb)
            f.CreateControl()
            LoadCombo(cmb, "employee", "empname", "id", -1, "", "", "<All>", "")
            Assert.Equal(3, cmb.Items.Count)
            Assert.Equal("<All>", cmb.GetItemText(cmb.Items(0)))
            Assert.Equal("Adam", cmb.GetItemText(cmb.Items(1)))
            LoadCombo(cmb, "employee", "empname", "id", 2, "", "", "", "")
            Assert.Equal("Zoe", cmb.Text)
        End Using

        ' MoveOut.vb:115 reuses its table: rows are replaced, not added
        Dim dt As New DataTable
        LoadDatatable(dt, "locations", "id = 1", "", "*")
        LoadDatatable(dt, "locations", "id = 1", "", "*")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Main", dt.Rows(0)("storename"))
    End Sub

    <Fact>
    Public Sub TransactionsCommitOrRollBackAsAWhole()
        PosDb.Run("DELETE FROM units;")
        Using cn As New LNBase
            cn.InitializeTransaction()
            cn.ExecuteTransaction("INSERT INTO units (id, unit) VALUES (1, 'pc');")
            cn.Command.CommandText = "INSERT INTO units (id, unit) VALUES (@1, @2);"
            cn.AddParameter("@1", MySqlDbType.Int16, 10, 2)
            cn.AddParameter("@2", MySqlDbType.VarChar, 100, "box")
            cn.Command.ExecuteNonQuery()
            cn.CommitTransaction()
        End Using
        Assert.Equal(2, Dcount("units"))

        ' MoveOut.vb:571-830: a failing statement undoes the ones before it
        Using cn As New LNBase
            Try
                cn.InitializeTransaction()
                cn.ExecuteTransaction("INSERT INTO units (id, unit) VALUES (3, 'kg');")
                cn.ExecuteTransaction("INSERT INTO units (id, unit) VALUES (1, 'duplicate');")
                cn.CommitTransaction()
            Catch ex As Exception
                cn.RollbackTransaction()
            End Try
        End Using
        Assert.Equal(2, Dcount("units"))

        ' OnlineClass passes lists to DBSQL: all or none
        Assert.ThrowsAny(Of Exception)(Sub() DBSQL(New List(Of String) From {"UPDATE units SET unit='x'", "SELECT * FROM no_such_table"}))
        Assert.Equal(0, Dcount("units", "unit='x'"))
        Assert.False(RunQuery("DELETE FROM no_such_table", False))
    End Sub

    <Fact>
    Public Sub LanguageFileFillsThePhrasesGetStringShows()
        ' MainForm.ReadLanguages imports structure\lang.str and reads the English phrases
        PosDb.Run("DROP TABLE IF EXISTS app_lang_detail; DROP TABLE IF EXISTS app_lang;")
        Using cn As New LNBase
            Dim mbk As New MySqlBackup(cn.ConnectionString)
            mbk.Import(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "structure", "lang.str"))
            cn.SQL = "SELECT xid, det as en FROM app_lang INNER JOIN app_lang_detail ON (id=langid) WHERE aabr = 'en' GROUP BY xid;"
            LangDT.Rows.Clear()
            LangDT.Columns.Clear()
            cn.FillDataTable(LangDT)
        End Using
        AppLanguage = "en"
        Assert.Equal(27, LangDT.Rows.Count)
        Assert.Equal("Settings", GetString(8))
        Assert.Equal("Connection Settings", GetString(26))
    End Sub
End Class
