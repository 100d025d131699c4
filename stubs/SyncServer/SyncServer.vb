' Stand-in for the POS cloud sync server (https://www.pos-server.example/api.php) that POS5's
' OnlineClass posts to; that server can't be had. Written from the client's calls alone
' (003_POS5/src/POS5/OnlineClass.vb): it registers organisations and their terminals
' (createOrganization; the terminal's `cpu` header is kept as tcpuid), answers the who-am-I query on
' organization_terminals, keeps in memory the rows each terminal uploads by table and primary key,
' lists for each terminal the tables holding rows it has not confirmed, serves them (download), marks
' them delivered (confirm_download) and passes deletions on (delete_sync).
' Answers are JSON objects written and read with the client's own JSON class.
' Start: mono SyncServer.exe [port]   (port 8057 by default; http://127.0.0.1:<port>/api.php)
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports POS5

Public Module SyncServerProgram
    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8057)
        Dim s As New SyncServer
        s.Start(port)
        Console.WriteLine("POS sync stand-in listening on http://127.0.0.1:" & port & "/api.php")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module

Public Class SyncServer
    Private Class StoredRow
        Public Data As Hashtable
        Public Seq As Long
        Public Pending As New HashSet(Of String)   ' terminals that have not confirmed this row
    End Class

    Private Class Org
        Public Name As String, Address As String, Password As String, Code As String
        Public Terminals As New List(Of String)
        Public Tables As New Dictionary(Of String, Dictionary(Of String, StoredRow))
        Public Keys As New Dictionary(Of String, List(Of String))   ' primary keys, as the terminals name them
        Public Deletions As New List(Of StoredRow)
    End Class

    Private Class Terminal
        Public Tid As String, Cpu As String
        Public Org As Org
        Public Served As New List(Of StoredRow)   ' deletions sent by the last delete_sync
    End Class

    Private ReadOnly orgs As New List(Of Org)
    Private ReadOnly terminals As New Dictionary(Of String, Terminal)
    Private seq As Long = 0
    Private listener As HttpListener
    Private worker As Threading.Thread

    Public Sub Start(ByVal port As Integer)
        listener = New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        worker = New Threading.Thread(AddressOf Listen)
        worker.IsBackground = True
        ' Numbers are read and written with a point whatever the machine's culture.
        worker.CurrentCulture = CultureInfo.InvariantCulture
        worker.Start()
    End Sub

    Public Sub [Stop]()
        Try
            listener.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Listen()
        Do
            Dim ctx As HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim answer As Hashtable
            Try
                Dim body As String
                Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    body = r.ReadToEnd()
                End Using
                answer = Handle(ctx.Request.Headers, body)
            Catch ex As Exception
                answer = Fail(ex.Message)
            End Try
            Try
                Dim bytes As Byte() = Encoding.UTF8.GetBytes((New JSON).Encode(answer))
                ctx.Response.ContentType = "application/json"
                ctx.Response.ContentLength64 = bytes.Length
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                ctx.Response.Close()
            Catch ex As Exception
            End Try
        Loop
    End Sub

    Private Function Ok(Optional ByVal rows As List(Of Object) = Nothing) As Hashtable
        Dim h As New Hashtable
        h("Result") = "OK"
        h("Rows") = If(rows, New List(Of Object))
        Return h
    End Function

    Private Function Fail(ByVal msg As String) As Hashtable
        Dim h As New Hashtable
        h("Result") = "Error"
        h("Message") = msg
        Return h
    End Function

    Private Function Handle(ByVal headers As Specialized.NameValueCollection, ByVal body As String) As Hashtable
        If headers("action") = "sql" Then Return WhoAmI(body)
        Dim req As Hashtable = TryCast((New JSON).Decode(body), Hashtable)
        If req Is Nothing Then Return Fail("The request is not a JSON object")
        If req.ContainsKey("oname") Then Return Register(req, headers("cpu"))

        Dim tid As String = headers("tid")
        If tid Is Nothing OrElse Not terminals.ContainsKey(tid) Then Return Fail("Unknown terminal")
        Dim t As Terminal = terminals(tid)
        Dim org As Org = t.Org

        If req.ContainsKey("get_updated_tables") Then
            Dim names As New List(Of Object)
            For Each kv In org.Tables
                If kv.Value.Values.Any(Function(r) r.Pending.Contains(tid)) Then names.Add(kv.Key)
            Next
            If org.Deletions.Any(Function(d) d.Pending.Contains(tid)) Then names.Add("deleted")
            Return Ok(names)

        ElseIf req.ContainsKey("download") Then
            Dim rows As New List(Of Object)
            Dim tb As Dictionary(Of String, StoredRow) = Nothing
            If org.Tables.TryGetValue(CStr(req("table")), tb) Then
                For Each r In tb.Values.Where(Function(x) x.Pending.Contains(tid)).OrderBy(Function(x) x.Seq)
                    rows.Add(r.Data)
                Next
            End If
            Return Ok(rows)

        ElseIf req.ContainsKey("confirm_download") Then
            Dim table As String = CStr(req("table"))
            Dim cleared As Integer = 0
            If table = "deleted" Then
                For Each d In t.Served
                    If d.Pending.Remove(tid) Then cleared += 1
                Next
                t.Served.Clear()
                org.Deletions.RemoveAll(Function(d) d.Pending.Count = 0)
            Else
                LearnKeys(org, table, CType(req("keys"), List(Of Object)).Select(Function(k) CStr(k)))
                Dim tb As Dictionary(Of String, StoredRow) = Nothing
                If org.Tables.TryGetValue(table, tb) Then
                    For Each kv As Hashtable In CType(req("kvs"), List(Of Object))
                        Dim r As StoredRow = Nothing
                        If tb.TryGetValue(KeyOf(org, table, kv, -1), r) AndAlso r.Pending.Remove(tid) Then cleared += 1
                    Next
                End If
            End If
            Dim h As Hashtable = Ok()
            h("Cleared") = cleared
            Return h

        ElseIf req.ContainsKey("upload") Then
            Dim table As String = CStr(req("table"))
            For Each row As Hashtable In CType(req("data"), List(Of Object))
                StoreRow(t, table, row)
            Next
            Return Ok()

        ElseIf req.ContainsKey("delete_sync") Then
            If req.ContainsKey("data") Then
                For Each row As Hashtable In CType(req("data"), List(Of Object))
                    PassDeletion(t, row)
                Next
                Return Ok()
            End If
            ' Each deletion goes down as the deleted row's table and primary-key values.
            Dim rows As New List(Of Object)
            t.Served = org.Deletions.Where(Function(d) d.Pending.Contains(tid)).OrderBy(Function(d) d.Seq).ToList()
            For Each d In t.Served
                rows.Add(d.Data)
            Next
            Return Ok(rows)

        ElseIf req.ContainsKey("download_all") Then
            PendAll(org, tid)
            Return Ok()
        End If
        Return Fail("Unknown request")
    End Function

    ''' <summary>The only SQL the client sends: SELECT * FROM organization_terminals WHERE tid = '…'.</summary>
    Private Function WhoAmI(ByVal body As String) As Hashtable
        ' API_Encode: Base64 of the ASCII text, then percent-encoded with + for a space.
        Dim sql As String = Encoding.ASCII.GetString(Convert.FromBase64String(Uri.UnescapeDataString(body.Replace("+", " "))))
        Dim m As Match = Regex.Match(sql, "^\s*SELECT \* FROM organization_terminals WHERE tid = '([^']*)'\s*;?\s*$", RegexOptions.IgnoreCase)
        If Not m.Success Then Return Fail("Unsupported query")
        Dim rows As New List(Of Object)
        Dim t As Terminal = Nothing
        If terminals.TryGetValue(m.Groups(1).Value, t) Then
            Dim h As New Hashtable
            h("tid") = t.Tid
            h("tcpuid") = t.Cpu
            h("ocode") = t.Org.Code
            h("oname") = t.Org.Name
            rows.Add(h)
        End If
        Return Ok(rows)
    End Function

    ''' <summary>
    ''' createOrganization: a new name makes an organisation; a known name with its password adds a
    ''' terminal to it. The code returned is "organisation-terminal"; the terminal part is its tid.
    ''' </summary>
    Private Function Register(ByVal req As Hashtable, ByVal cpu As String) As Hashtable
        Dim name As String = CStr(req("oname")).Trim()
        If name = "" Then Return Fail("The organisation needs a name")
        If String.IsNullOrEmpty(cpu) Then Return Fail("The terminal sent no cpu id")
        Dim org As Org = orgs.FirstOrDefault(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase))
        If org Is Nothing Then
            org = New Org With {.Name = name, .Address = CStr(req("oaddress")), .Password = CStr(req("opassword")), .Code = (orgs.Count + 1).ToString("0000")}
            orgs.Add(org)
        ElseIf org.Password <> CStr(req("opassword")) Then
            Return Fail("Wrong password for the organisation '" & name & "'")
        End If
        Dim t As New Terminal With {.Tid = (terminals.Count + 1).ToString("0000"), .Cpu = cpu, .Org = org}
        terminals.Add(t.Tid, t)
        org.Terminals.Add(t.Tid)
        ' A new terminal receives everything the organisation already holds.
        PendAll(org, t.Tid)
        Dim row As New Hashtable
        row("code") = org.Code & "-" & t.Tid
        Return Ok(New List(Of Object) From {row})
    End Function

    ''' <summary>Everything the organisation holds (but settings rows) becomes pending for terminal tid.</summary>
    Private Sub PendAll(ByVal org As Org, ByVal tid As String)
        For Each kv In org.Tables
            If kv.Key = "settings" Then Continue For
            For Each r In kv.Value.Values
                r.Pending.Add(tid)
            Next
        Next
    End Sub

    Private Sub StoreRow(ByVal t As Terminal, ByVal table As String, ByVal row As Hashtable)
        Dim org As Org = t.Org
        If Not org.Tables.ContainsKey(table) Then org.Tables(table) = New Dictionary(Of String, StoredRow)
        seq += 1
        Dim r As New StoredRow With {.Data = row, .Seq = seq}
        ' settings rows stay with the terminal that sent them: they hold each terminal's own
        ' licence (49) and sync code (56).
        If table <> "settings" Then
            For Each other In org.Terminals
                If other <> t.Tid Then r.Pending.Add(other)
            Next
        End If
        org.Tables(table)(KeyOf(org, table, row, seq)) = r
    End Sub

    ''' <summary>A row of the client's `deleted` table sent by delete_sync: tablename and keys_json ({"pk":"value",…}).</summary>
    Private Sub PassDeletion(ByVal t As Terminal, ByVal row As Hashtable)
        Dim org As Org = t.Org
        Dim table As String = CStr(row("tablename"))
        Dim keys As Hashtable = TryCast((New JSON).Decode(CStr(row("keys_json"))), Hashtable)
        If keys Is Nothing OrElse keys.Count = 0 Then Return
        LearnKeys(org, table, keys.Keys.Cast(Of String))
        If org.Tables.ContainsKey(table) Then org.Tables(table).Remove(KeyOf(org, table, keys, -1))
        If table = "settings" Then Return
        seq += 1
        Dim d As New StoredRow With {.Data = New Hashtable(keys), .Seq = seq}
        d.Data("tablename") = table
        For Each other In org.Terminals
            If other <> t.Tid Then d.Pending.Add(other)
        Next
        org.Deletions.Add(d)
    End Sub

    ''' <summary>
    ''' Uploads carry no key names; confirm_download and deletions do. Once a table's keys are
    ''' known its rows are filed again by them, the latest upload of a key winning.
    ''' </summary>
    Private Sub LearnKeys(ByVal org As Org, ByVal table As String, ByVal names As IEnumerable(Of String))
        Dim sorted As List(Of String) = names.OrderBy(Function(n) n, StringComparer.Ordinal).ToList()
        If sorted.Count = 0 Then Return
        Dim known As List(Of String) = Nothing
        If org.Keys.TryGetValue(table, known) AndAlso known.SequenceEqual(sorted) Then Return
        org.Keys(table) = sorted
        Dim tb As Dictionary(Of String, StoredRow) = Nothing
        If Not org.Tables.TryGetValue(table, tb) Then Return
        Dim refiled As New Dictionary(Of String, StoredRow)
        For Each r In tb.Values.OrderBy(Function(x) x.Seq)
            refiled(KeyOf(org, table, r.Data, r.Seq)) = r
        Next
        org.Tables(table) = refiled
    End Sub

    Private Function KeyOf(ByVal org As Org, ByVal table As String, ByVal row As Hashtable, ByVal rowSeq As Long) As String
        Dim keys As List(Of String) = Nothing
        If org.Keys.TryGetValue(table, keys) AndAlso keys.All(Function(k) row.ContainsKey(k)) Then
            Return String.Join(vbTab, keys.Select(Function(k) k & "=" & Convert.ToString(row(k), CultureInfo.InvariantCulture)))
        End If
        Return "#" & rowSeq   ' keys not known yet: each upload is its own row
    End Function
End Class
