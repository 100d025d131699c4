Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports POS5

''' <summary>
''' OnlineClass between two POS databases (two terminals of one organisation) through the stand-in
''' server of stubs/SyncServer, started here on a free port that the sync_url setting points at.
''' </summary>
<Collection("db")>
Public Class SyncTests
    Implements IDisposable

    Private ReadOnly fx As PosDb
    Private ReadOnly srv As New SyncServer
    Private ReadOnly oldUrl As String = SaveSettings.GetSetting("sync_url")
    Private ReadOnly oldObj As OnlineClass = OnlineObj
    Private ReadOnly a As New PosDb, b As New PosDb
    Private Shared url As String
    Private ReadOnly org As String = "Sync Test " & Guid.NewGuid().ToString("N")

    Public Sub New(ByVal fx As PosDb)
        Me.fx = fx
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        srv.Start(port)
        url = "http://127.0.0.1:" & port & "/api.php"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        srv.Stop()
        SaveSettings.GetSetting("sync_url")
        SaveSettings.SaveSettingz("sync_url", oldUrl, False)
        OnlineObj = oldObj
        a.Dispose()
        b.Dispose()
        fx.Use()
    End Sub

    ''' <summary>The settings file is shared with other programs: the server is set each time.</summary>
    Private Shared Sub UseServer()
        If SaveSettings.GetSetting("sync_url") <> url Then SaveSettings.SaveSettingz("sync_url", url, False)
    End Sub

    ''' <summary>The settings panel's registration (Button25) of a terminal on database d.</summary>
    Private Function Register(ByVal t As OnlineClass, ByVal d As PosDb) As String
        d.Use()
        OnlineObj = t
        UseServer()
        Return New settings().RegisterTerminal(org, "1 Main Street", "secret")
    End Function

    Private Shared Function LastState(ByVal t As OnlineClass) As OnlineError
        Return t.ErrorLog.ToArray().LastOrDefault(Function(x) x IsNot Nothing AndAlso x.cat = "Sync State")
    End Function

    ''' <summary>One pass of the sync loop (connectToOnline) of terminal t on database d.</summary>
    Private Shared Sub Pass(ByVal t As OnlineClass, ByVal d As PosDb)
        d.Use()
        t.MysqlConnected = True
        UseServer()
        Dim before As OnlineError = LastState(t)
        t.StartSync()
        Dim limit As Date = Date.Now.AddSeconds(120)
        While LastState(t) Is before AndAlso Date.Now < limit
            Thread.Sleep(100)
        End While
        Thread.Sleep(300)
        t.StopSync()
        Thread.Sleep(200)
        Assert.False(LastState(t) Is before, "the sync pass did not end")
    End Sub

    Private Shared Function Item(ByVal d As PosDb, ByVal id As Integer) As DataRow
        d.Use()
        Dim dt As DataTable = getDatatable("SELECT i_name, up, HEX(img) AS img FROM items WHERE id = " & id)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    <Fact>
    Public Sub ItemsAddedEditedAndDeletedOnOneTerminalFollowOnTheOther()
        Dim t1 As New OnlineClass, t2 As New OnlineClass
        Dim code1 As String = Register(t1, a), code2 As String = Register(t2, b)
        Assert.Matches("^\d{4}-\d{4}$", code1)
        Assert.Equal(code1.Split("-"c)(0), code2.Split("-"c)(0))
        Assert.NotEqual(code1, code2)

        Pass(t1, a)
        Assert.True(t1.IsConnected)
        Assert.True(TableExists("items", "upd"))
        Pass(t2, b)
        Pass(t1, a)

        a.Use()
        DBSQL("INSERT INTO items (id, i_name, up, img) VALUES (41, 'Green tea', 12.50, 0xABCD)")
        Pass(t1, a)
        Pass(t2, b)
        Dim r As DataRow = Item(b, 41)
        Assert.NotNull(r)
        Assert.Equal("Green tea", r("i_name"))
        Assert.Equal(12.5D, CDec(r("up")))
        Assert.Equal("ABCD", r("img"))

        a.Use()
        DBSQL("UPDATE items SET i_name = 'Black tea', up = 3.75 WHERE id = 41")
        Pass(t1, a)
        Pass(t2, b)
        r = Item(b, 41)
        Assert.Equal("Black tea", r("i_name"))
        Assert.Equal(3.75D, CDec(r("up")))
        ' and back: the second database on the server has triggers of its own
        b.Use()
        DBSQL("UPDATE items SET i_name = 'Oolong' WHERE id = 41")
        Pass(t2, b)
        Pass(t1, a)
        Assert.Equal("Oolong", Item(a, 41)("i_name"))

        a.Use()
        DBSQL("DELETE FROM items WHERE id = 41")
        Pass(t1, a)
        Pass(t2, b)
        Assert.Null(Item(b, 41))
        ' Each terminal keeps its own code (setting 56 is not passed on).
        Assert.Equal(code2.Split("-"c)(1), t2.OnlineCode)

        ' The same code used from a machine with another cpu id is refused.
        Dim t3 As New OnlineClass With {.machineID = "ANOTHER-MACHINE"}
        Pass(t3, a)
        Assert.False(t3.IsConnected)
        Assert.Contains(t3.ErrorLog, Function(x) x.msg = "Account has been registered on a different machine")
    End Sub

    <Fact>
    Public Sub JsonKeepsNumbersFlagsAndNullsWhateverTheCultureAndRefusesAnOpenString()
        ' POS5's own JSON class (the server's copy has the same name)
        Dim j As Object = Activator.CreateInstance(GetType(OnlineClass).Assembly.GetType("POS5.JSON"))
        Dim was As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Equal(New Object() {12.5D, Nothing}, CType(j.Decode("[12.50, null]"), List(Of Object)).ToArray())
            Assert.Equal("[true,1.5,null]", j.Encode(New List(Of Object) From {True, 1.5D, Nothing}))
            Assert.Contains("""ok"": false", j.Encode(New Hashtable From {{"ok", False}}))
        Finally
            Thread.CurrentThread.CurrentCulture = was
        End Try
        ' a string without its closing quote is refused, not read for ever
        Assert.ThrowsAny(Of Exception)(Sub() Tasks.Task.Run(Function() j.Decode("[""abc")).Wait(5000))
    End Sub

    <Fact>
    Public Sub AFailedPassIsListedInTheSyncLog()
        Dim t As New OnlineClass
        Assert.NotEqual("", Register(t, a))
        srv.Stop()
        Pass(t, a)
        Assert.False(t.IsConnected)
        OnlineObj = t
        Using v As New OnlineErrorViewer
            v.LoadLog()
            Dim cats As New List(Of String)
            For Each it As ListViewItem In v.listView1.Items
                cats.Add(it.SubItems(1).Text)
            Next
            Assert.Contains("Web Request error", cats)
            Assert.Equal("Sync State", cats(0))
        End Using
    End Sub
End Class
