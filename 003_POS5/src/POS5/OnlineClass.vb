Imports System.Net
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Text

Namespace POS5
''' <summary>
''' Runs the terminal's background sync with an online server. Each pass of connectToOnline reads
''' the terminal code from a stored setting. It adds the upd and skip_trigger columns and the
''' change-tracking triggers once, then checks that this machine owns the terminal. After that it
''' applies server changes through download and sends locally flagged rows and deletions through
''' upload. Results and progress go into ErrorLog, and CurrentMode, upTables and downTables expose
''' the current state.
''' </summary>
Public Class OnlineClass
    ''' <summary>
    ''' Nothing in this class sets it; while it is False, connectToOnline skips all sync work and
    ''' only logs the state line.
    ''' </summary>
    Public MysqlConnected As Boolean = False
    ''' <summary>
    ''' Re-parsed from the stored setting on every loop pass. It is sent as the tid header, used in
    ''' the terminal lookup in Connected, and added to every uploaded row as the tcode column.
    ''' </summary>
    Public OnlineCode As String = ""
    Public CurrentLocation As String
    ''' <summary>
    ''' Guards InitializeDB and InitializeDB2 together, so whichever runs first blocks the other for
    ''' the life of this instance. It is set before any work starts, so a failed upgrade is not
    ''' retried.
    ''' </summary>
    Public Isinitialized As Boolean = False
    ''' <summary>
    ''' Copied from the loop's last Connected() result at the end of a pass; passes that skip the
    ''' check leave the earlier result in place.
    ''' </summary>
    Public IsConnected As Boolean = False
    ''' <summary>
    ''' Used as a rolling activity log as well as for errors: sync-state lines, upload and download
    ''' progress and confirmations all land here.
    ''' </summary>
    Public ErrorLog As New List(Of OnlineError)
    Public MaximumErrorLog As Integer = 100
    ''' <summary>
    ''' CurrentMode moves through these values during each pass: Downloading or Uploading while data
    ''' moves, the Confirm values after a server OK, then synched or none when the pass ends.
    ''' </summary>
    Public Enum SyncMode
        none = 0
        synched = 1
        Downloading = 2
        Uploading = 3
        ConfirmDownload = 4
        ConfirmUpload = 5

    End Enum

    Public CurrentMode As SyncMode = SyncMode.none
    ''' <summary>
    ''' Until a sync pass assigns them, both stay at 999, and that value shows in the 'Sync State'
    ''' log lines.
    ''' </summary>
    Public downTables As Integer = 999
    Public upTables As Integer = 999
    ''' <summary>
    ''' Table names reported by getUpdatedTables; Nothing when that request failed, which download
    ''' treats as nothing to fetch.
    ''' </summary>
    Dim uTables As New List(Of String)
    Public machineID As String = ""
    ''' <summary>
    ''' machineID is sent as the cpu header on every request and must match the server's tcpuid for
    ''' Connected to succeed.
    ''' </summary>
    Sub New()
        machineID = cpuID()
    End Sub

    ''' <summary>
    ''' Filled only by createTriggers. countPendingTables and upload walk this list, so they depend
    ''' on createTriggers having run first; connectToOnline ensures that by initializing before any
    ''' upload.
    ''' </summary>
    Dim tables As List(Of String)

    Dim th As Threading.Thread
    ''' <summary>
    ''' The thread is a background thread, so it does not keep the process alive. A second call
    ''' starts another loop, and th then refers only to the newest thread.
    ''' </summary>
    Public Sub StartSync()
        th = New Threading.Thread(AddressOf connectToOnline)
        th.IsBackground = True
        th.Start()
    End Sub
    ''' <summary>
    ''' Any exception raised while stopping the thread is ignored.
    ''' </summary>
    Public Sub StopSync()
        Try
            If th IsNot Nothing AndAlso th.IsAlive Then
                th.Abort()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keeps at most MaximumErrorLog entries by dropping the oldest: with the limit at 100, the
    ''' 101st Add removes index 0 and leaves 100.
    ''' </summary>
    Public Sub AddError(msg As String, Optional cat As String = "", Optional trace As String = "")
        ErrorLog.Add(New OnlineError(msg, cat, trace))
        If ErrorLog.Count > MaximumErrorLog Then
            ErrorLog.RemoveAt(0)
        End If
    End Sub

    ''' <summary>
    ''' Endless loop, meant to run on the thread from StartSync. Each pass does parse code,
    ''' initialize once, verify terminal, download, wait 2 s, upload, and set the mode, then sleeps
    ''' 10 s. Any exception ends only the current pass.
    ''' </summary>
    Public Sub connectToOnline()

        ' Local to this run of the loop, so schema setup and trigger creation happen once per
        ' thread, even if they fail.
        Dim initialized As Boolean = False
        Dim connnected As Boolean = False

        Do
            Try
                'extract code from setting
                Dim vcode As String = CStr(crypt.Decrypt(DBSetting(56, ""), "YOUR_SETTINGS_KEY"))
                ' The code is the text after the first '-' in the part before '@'. For example,
                ' "AB-1234@x" gives "AB-1234", which splits into ["AB","1234"], giving "1234".
                ' Without an '@' or a '-', code stays empty and this pass syncs nothing.
                Dim atPos As Integer = vcode.IndexOf("@")
                Dim code As String = ""
                If atPos > -1 Then
                    vcode = vcode.Substring(0, atPos)
                    Dim parts As String() = vcode.Split("-"c)
                    If parts.Length > 1 Then
                        code = parts(1)
                    End If
                End If


                OnlineCode = code

                If MysqlConnected AndAlso OnlineCode.Length > 0 Then

                    ' The flag is set before the calls, so a failure in InitializeDB or
                    ' createTriggers is not retried on later passes of this thread.
                    If Not initialized Then
                        initialized = True
                        InitializeDB()
                        createTriggers()
                    End If
                    '
                    'if not Connected to the internet, then no need to initiate sync
                    '
                    connnected = Connected()
                    ' Sync runs only when the server confirms that this terminal code is
                    ' registered to this machine's cpu id.
                    If connnected Then

                        uTables = getUpdatedTables()
                        ' A failed request (Nothing) and an empty list both give 0, so download is
                        ' skipped in either case.
                        downTables = If(uTables Is Nothing, 0, uTables.Count)
                        '
                        'download data from the server
                        If downTables > 0 Then
                            CurrentMode = SyncMode.Downloading
                            download()

                        End If

                        'wait for 2 sec before uploading
                        Threading.Thread.Sleep(2000)

                        'upload data to the server
                        Dim tbls As Integer = countPendingTables()
                        ' upload later overwrites upTables with the number of batches it actually
                        ' sent.
                        upTables = tbls
                        If tbls > 0 Then
                            CurrentMode = SyncMode.Uploading
                            upload()
                        End If
                        ' The pass counts as synched only when nothing was fetched and nothing was
                        ' sent; otherwise the mode resets to none until the next pass.
                        If downTables = 0 And upTables = 0 Then
                            CurrentMode = SyncMode.synched
                        Else
                            CurrentMode = SyncMode.none
                        End If

                    End If

                End If
                ' Logged on every pass, including passes where the code is empty or MySQL is not
                ' connected.
                AddError($"U:{upTables} D:{downTables}", "Sync State", "")

                IsConnected = connnected
            Catch ex As Exception

                ' Catching here keeps the loop alive; the failed pass is simply retried after the
                ' sleep.
                AddError(ex.Message, "Error checking connection", "")
            End Try


            ' Together with the 2 s pause above, a connected pass waits at least 12 s before the
            ' next one starts.
            Threading.Thread.Sleep(10000)
        Loop


    End Sub

    ''' <summary>
    ''' Drops the upd column from every table in the schema, leaving skip_trigger and any triggers
    ''' in place.
    ''' </summary>
    Sub resetFlagging()
        Dim allTables As List(Of String) = getList($"SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = '{db}'")
        For Each t In allTables
            DBSQL("ALTER TABLE " & t & " DROP COLUMN IF EXISTS upd;")

        Next
    End Sub
    ''' <summary>
    ''' Sends the lookup as base64-then-URL-encoded SQL with action "sql". Returns True only when
    ''' the server answers OK, the first row's tcpuid equals machineID, and at least one row came
    ''' back. Each other outcome logs its reason, except a Nothing response, which returns False
    ''' silently.
    ''' </summary>
    Function Connected() As Boolean
        Dim st As Boolean = False
        Dim sql As String = $"SELECT * FROM organization_terminals WHERE tid = '{OnlineCode}'"

        Dim ob As Object = QueryOnline(API_Encode(sql), "", "sql")
        If ob IsNot Nothing Then
            If ob("Result") = "OK" Then

                Dim rows As List(Of Object) = ob("Rows")
                If rows.Count = 0 Then
                    AddError("Account not found", "Authentication")
                Else
                    Dim hbRow As Hashtable = rows.Item(0)
                    If hbRow("tcpuid") IsNot Nothing AndAlso hbRow("tcpuid") = machineID Then
                        st = True
                    Else
                        AddError("Account has been registered on a different machine", "Authentication")
                    End If

                End If
            Else
                AddError(ob("Message"), "Initiating Connection to server")
            End If
        End If
        Return st
    End Function
    ''' <summary>
    ''' Returns the first column of each row as a string, in result order; a query with no rows
    ''' yields an empty list.
    ''' </summary>
    Function getList(sql As String) As List(Of String)
        Dim strs As New List(Of String)
        Dim tbl As DataTable = getDatatable(sql)
        For i As Integer = 0 To tbl.Rows.Count - 1
            strs.Add(tbl.Rows(i).Item(0))
        Next
        Return strs
    End Function

    ''' <summary>
    ''' Creates the deleted log table if it is missing, then sets up triggers on every table that
    ''' has upd, except deleted. The update trigger flags edited rows and the delete trigger records
    ''' removed keys. Tables that gain a trigger here are fully re-flagged so their current contents
    ''' upload.
    ''' </summary>
    Sub createTriggers()
        Dim query As String
        If Not TableExists("deleted", "") Then
            ' upd defaults to 1, so each new log entry is pending upload as soon as the delete
            ' trigger writes it.
            query = "CREATE TABLE deleted (" &
              "id INT AUTO_INCREMENT PRIMARY KEY," &
              "tablename VARCHAR(100) NOT NULL," &
              "keys_json TEXT NOT NULL," &
              "upd TINYINT(1) NOT NULL DEFAULT 1," &
              "skip_trigger TINYINT(1) NOT NULL DEFAULT 0," &
              "deleted_at TIMESTAMP DEFAULT CURRENT_TIMESTAMP" &
              ");"
            DBSQL(query)
        End If

        ' Includes deleted and any table without upd, so later walks of tables see every schema
        ' table.
        tables = getList($"SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = '{db}'")
        For Each table In tables
            If Not TableExists(table, "upd") Then
                Continue For
            End If

            ' The log table gets no triggers of its own.
            If table = ("deleted") Then Continue For

            Dim triggerInsertName As String = table & "_before_insert"
            Dim triggerUpdateName As String = table & "_before_update"
            Dim triggerDeleteName As String = table & "_after_delete"

            ' These drops use the unsuffixed delete name; the delete trigger actually created
            ' below carries a "2" suffix and is not removed here.
            removeTrigger(triggerInsertName)
            removeTrigger(triggerDeleteName)

            ' Read after the drops, so this list holds only triggers that survived them.
            Dim ls As List(Of String) = getList($"SELECT trigger_name FROM information_schema.triggers WHERE trigger_schema = DATABASE() AND event_object_table='{table}'")
            Dim errs As New StringBuilder

            If Not ls.Contains(triggerInsertName) Then

            End If

            ' MarkAllUpd runs only when the trigger is new, so existing rows are re-sent once, not
            ' on every start.
            If Not ls.Contains(triggerUpdateName) Then
                query = CreateBeforeUpdateTrigger(table, triggerUpdateName)
                DBSQL(query)
                MarkAllUpd(table)
            End If

            ' Appending 2 gives names such as "items_after_delete2", the only delete trigger name
            ' checked and created.
            If Not ls.Contains(triggerDeleteName & 2) Then
                Dim keys As String() = GetPrimaryKeys(table).ToArray()
                ' Tables without a primary key get no delete trigger, since the logged JSON is
                ' built from key columns only.
                If keys.Length > 0 Then
                    query = CreateAfterDeleteTrigger(table, triggerDeleteName & 2, keys)
                    DBSQL(query)
                    MarkAllUpd(table)
                End If
            End If
            If errs.Length > 0 Then

            End If

        Next


    End Sub

    ''' <summary>
    ''' IF EXISTS makes dropping a missing trigger a no-op, so this is safe to call on every start.
    ''' </summary>
    Sub removeTrigger(nm As String)
        Dim sql As String = $"DROP TRIGGER IF EXISTS `{nm}`;"
        DBSQL(sql)
    End Sub
    ''' <summary>
    ''' Flags every row for upload; if the update trigger exists it also fires, and for rows with
    ''' skip_trigger = 1 it just resets that flag.
    ''' </summary>
    Sub MarkAllUpd(table As String)
        Dim sql As String = $"UPDATE `{table}` SET upd=1"
        DBSQL(sql)
    End Sub
    ''' <summary>
    ''' Returns the primary key columns of the table in the current database, or an empty list when
    ''' it has none. The query has no ORDER BY, so column order is whatever the server returns.
    ''' </summary>
    Function GetPrimaryKeys(table As String) As List(Of String)
        Dim strs As New List(Of String)
        Dim sql As String = "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS " &
        "WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = '{0}' AND COLUMN_KEY = 'PRI';"
        Dim tbl As DataTable = getDatatable(String.Format(sql, MySqlHelper.EscapeString(table)))
        For i As Integer = 0 To tbl.Rows.Count - 1
            strs.Add(tbl.Rows(i)("COLUMN_NAME").ToString)
        Next
        Return strs
    End Function
    ''' <summary>
    ''' Doubles embedded backticks so the name stays one identifier: a`b becomes `a``b`.
    ''' </summary>
    Private Function QuoteName(name As String) As String
        Return "`" & name.Replace("`", "``") & "`"
    End Function
    ''' <summary>
    ''' Always quotes, so passing the text NULL yields the string 'NULL', not SQL NULL; callers that
    ''' need NULL must skip this.
    ''' </summary>
    Private Function QuoteValue(value As String) As String
        Return "'" & MySqlHelper.EscapeString(value) & "'"
    End Function
    ''' <summary>
    ''' Builds a trigger that forces upd = 1 on every inserted row.
    ''' </summary>
    Private Function CreateBeforeInsertTrigger(table As String, trgName As String) As String
        Dim sql As New StringBuilder()
        sql.AppendLine("CREATE TRIGGER `" & trgName & "` BEFORE INSERT ON `" & table & "` ")
        sql.AppendLine("FOR EACH ROW")
        sql.AppendLine("BEGIN")
        sql.AppendLine(vbTab & "SET NEW.upd = 1;")
        sql.Append("END;")
        Return sql.ToString
    End Function

    ''' <summary>
    ''' skip_trigger works as a one-shot bypass. An UPDATE that sets it to 1 is not flagged, and the
    ''' trigger puts it back to 0, so the next ordinary edit flags the row again. upload's
    ''' confirmations and download's upserts rely on this.
    ''' </summary>
    Private Function CreateBeforeUpdateTrigger(table As String, trgName As String) As String
        Dim sql As New StringBuilder()
        sql.AppendLine("CREATE TRIGGER `" & trgName & "` BEFORE UPDATE ON `" & table & "` ")
        sql.AppendLine("FOR EACH ROW")
        sql.AppendLine("BEGIN")
        sql.AppendLine(vbTab & "IF New.skip_trigger = 0 THEN")
        sql.AppendLine(vbTab & vbTab & "SET NEW.upd = 1;")
        sql.AppendLine(vbTab & "ELSE")
        sql.AppendLine(vbTab & vbTab & "SET NEW.skip_trigger = 0;")
        sql.AppendLine(vbTab & "END IF;")
        sql.Append("END;")
        Return sql.ToString
    End Function
    ''' <summary>
    ''' Builds a concat() expression that turns the deleted row's key values into a JSON-like object
    ''' of strings. With keys id and code, the result is concat('{' ,'"id":"', OLD.id, '"' ,',
    ''' "code":"', OLD.code, '"', '}'). For id 5 and code A1 that stores {"id":"5", "code":"A1"}.
    ''' </summary>
    Private Function CreateAfterDeleteTrigger(table As String, trgName As String, keyCols As String()) As String
        Dim keyJsonPieces As New StringBuilder()
        keyJsonPieces.Append("concat('{'")
        Dim pieceAdded As Integer = 0
        For Each keyCol In keyCols
            Dim comma As String = ""
            ' Only the second and later keys get a leading ", " inside the quoted literal, so the
            ' object has no leading comma.
            If pieceAdded > 0 Then
                comma = ", "
            End If
            Dim pieceFormat As String = " ,'{1}""{0}"":""', OLD.{0}, '""'"
            keyJsonPieces.Append(String.Format(pieceFormat, keyCol, comma))
            pieceAdded += 1

        Next
        keyJsonPieces.Append(", '}')")
        Dim sql As New StringBuilder()
        sql.AppendLine("CREATE TRIGGER `" & trgName & "` AFTER DELETE ON `" & table & "`")
        sql.AppendLine("FOR EACH ROW")
        sql.AppendLine("BEGIN")
        ' Inserted with upd = 1 so upload's delete sync sends the entry on its next run.
        sql.AppendLine(vbTab & "INSERT INTO deleted (tablename, keys_json, upd) VALUES ('" & table & "', " & keyJsonPieces.ToString & ", 1);")
        sql.Append("END;")
        Return sql.ToString

    End Function
    ''' <summary>
    ''' Runs one COUNT query per table in tables and counts tables with at least one row where upd =
    ''' 1. deleted is in that list, so pending delete entries count too. On an error it shows a
    ''' message box and returns the count reached so far.
    ''' </summary>
    Function countPendingTables() As Integer
        Dim tablesWithPending As Integer = 0

        Using db As New LNBase
            db.OpenConnection()
            Try
                If db.Connection.State = ConnectionState.Open Then
                    For Each tableName In tables
                        Using cmd As New MySqlCommand("SELECT COUNT(*) as n FROM `" & tableName & "` WHERE upd = 1", db.Connection)
                            Dim result = cmd.ExecuteScalar()

                            If result IsNot DBNull.Value And result IsNot Nothing Then
                                If result > 0 Then
                                    tablesWithPending += 1
                                End If
                            End If
                        End Using
                    Next

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error checking pending tables")
            End Try

        End Using

        Return tablesWithPending


    End Function
    ''' <summary>
    ''' Sends each table's flagged rows as a separate JSON request, at most 500 per table per pass.
    ''' On a server OK it clears upd on exactly those rows by primary key. Then it sends all pending
    ''' delete-log entries in one request. upTables ends as the number of requests attempted,
    ''' whether or not they succeeded.
    ''' </summary>
    Sub upload()
        Dim uploads As Integer = 0

        For i As Integer = 0 To tables.Count - 1

            Dim tb As String = tables.Item(i)
            ' The deleted log goes up by the delete sync below.
            If tb = "deleted" Then Continue For
            ' The LIMIT means a table with 1200 flagged rows needs three passes, about 12 s or
            ' more apart, to upload fully.
            Dim tbl As DataTable = getDatatable($"SELECT *, '{OnlineCode}' as tcode FROM `{tb}` WHERE upd = 1 LIMIT 500")
            ' skip_trigger is local bookkeeping and is not sent to the server.
            If tbl.Columns.Contains("skip_trigger") Then
                tbl.Columns.Remove("skip_trigger")
            End If
            If tbl.Rows.Count > 0 Then
                'change upd to zero
                For j As Integer = 0 To tbl.Rows.Count - 1
                    ' Only the outgoing copy gets upd = 0; the local rows stay flagged until the
                    ' server answers OK below.
                    tbl.Rows(j).Item("upd") = 0
                Next
                uploads += 1

                AddError($"Uploading: {tb}", "Uploading")
                Dim hs As New Hashtable
                hs.Add("upload", 1)
                hs.Add("table", tb)
                hs.Add("data", tbl)
                Dim json_data As String = (New JSON).Encode(hs, 3, False)
                If tb = "contacts" Then

                End If
                Dim ob As Object = QueryOnline(json_data, "", "json")
                If ob Is Nothing Then
                    AddError("Unable to connect to server", $"Error uploading '{tb}'")
                Else
                    If ob("Result") = "OK" Then
                        CurrentMode = SyncMode.ConfirmUpload
                        'all successful, update upd to 0
                        Dim keys As List(Of String) = GetPrimaryKeys(tb)

                        Dim ups As New List(Of String)
                        For ii As Integer = 0 To tbl.Rows.Count - 1
                            Dim kvs As New List(Of String)

                            For Each k In keys
                                ' Each key value is compared as a quoted string with single quotes
                                ' doubled, so a key of O'Neil becomes 'O''Neil'.
                                kvs.Add("`" & k & "` = '" & tbl.Rows(ii).Item(k).ToString.Replace("'", "''") & "'")

                            Next

                            ' Setting skip_trigger = 1 stops the before-update trigger from
                            ' setting upd back to 1; the trigger then resets skip_trigger to 0.
                            Dim sql As String = $"UPDATE `{tb}` SET upd = 0, skip_trigger = 1 WHERE {String.Join(" AND ", kvs.ToArray)};"
                            ups.Add(sql)
                        Next
                        DBSQL(ups)

                    Else
                        AddError(ob("Message"), $"Error from server uploading '{tables.Item(i)}'")
                    End If
                End If
            End If

        Next
        ' The delete log is sent without a row limit, as one request.
        Dim del As DataTable = getDatatable("SELECT * FROM deleted WHERE upd = 1")
        If del.Rows.Count > 0 Then
            uploads += 1
            CurrentMode = SyncMode.Uploading
            Dim hs As New Hashtable
            hs.Add("delete_sync", 1)
            hs.Add("data", del)
            Dim json_data As String = (New JSON).Encode(hs, 3, False)
            Dim ob As Object = QueryOnline(json_data, "", "json")
            If ob Is Nothing Then
                AddError("Unable to connect to server", $"Error synchronizing deletes by uploads")
            Else
                If ob("Result") = "OK" Then
                    Dim clears As New List(Of String)
                    For i As Integer = 0 To del.Rows.Count - 1
                        ' Entries are cleared one by one by their id, leaving them in the table
                        ' with upd = 0.
                        clears.Add($"UPDATE deleted SET upd = 0, skip_trigger = 1 WHERE id={del.Rows(i).Item("id")};")

                    Next
                    DBSQL(clears)
                Else
                    AddError(ob("Message"), $"Error synchronizing deletes by uploads")

                End If
            End If
        End If

        upTables = uploads


    End Sub
    ''' <summary>
    ''' Returns Nothing when the request fails or the server reports an error, and a possibly empty
    ''' list of table names on OK.
    ''' </summary>
    Function getUpdatedTables() As List(Of String)
        Dim strs As List(Of String) = Nothing

        Dim hs As New Hashtable
        hs.Add("get_updated_tables", 1)
        Dim json_data As String = (New JSON).Encode(hs, 3, False)
        Dim response As Object = QueryOnline(json_data, "", "json")
        If response Is Nothing Then
            AddError("Unable to connect to server", $"Error getting updated online Tables")
        Else

            If response("Result") = "OK" Then
                strs = New List(Of String)
                Dim lst As List(Of Object) = response("Rows")
                For i As Integer = 0 To lst.Count - 1
                    strs.Add(lst.Item(i).ToString)
                Next
            Else
                AddError(response("Message"), $"Error getting updated online Tables")
            End If
        End If
        Return strs
    End Function

    ''' <summary>
    ''' Applies server changes in two stages: first the deleted entry, turned into local DELETE
    ''' statements, then every other listed table as INSERT ... ON DUPLICATE KEY UPDATE upserts.
    ''' Each stage is confirmed back to the server after its statements run. Failures are logged per
    ''' table and the rest continue.
    ''' </summary>
    Sub download()
        If uTables Is Nothing Then Return
        downTables = uTables.Count
        If uTables.Contains("deleted") Then
            Dim table As String = "deleted"
            Dim hs As New Hashtable
            hs.Add("delete_sync", 1)
            hs.Add("table", table)


            Dim json_data As String = (New JSON).Encode(hs, 3, False)
            Dim ob As Object = QueryOnline(json_data, "", "json")
            If ob Is Nothing Then
                AddError("Unable to connect to server", $"Error synchronizing deletes by downloads")
            Else
                If ob("Result") = "OK" Then
                    Dim keys As List(Of String) = GetPrimaryKeys(table)
                    Dim queries As New List(Of String)
                    Dim rows As List(Of Object) = (ob("Rows"))
                    Dim kvss As New List(Of Object)
                    For i As Integer = 0 To rows.Count - 1
                        Dim row As Hashtable = rows.Item(i)
                        Dim kvs As New List(Of String)
                        Dim s_kvs As New List(Of String)
                        Dim s_values As New List(Of String)
                        Dim tb As New Hashtable
                        ' Every field except tcode, upd and tablename becomes an equality
                        ' condition. A row with tablename items and id 7 gives DELETE FROM `items`
                        ' WHERE `id` = '7';.
                        For Each k As String In row.Keys

                            If k = "tcode" Then Continue For

                            If k = "upd" OrElse k = "tablename" Then Continue For

                            s_kvs.Add($"{QuoteName(k)} = {QuoteValue(Convert.ToString(row(k)))}")

                        Next
                        ' The target table comes from each row's tablename field, so one response
                        ' can delete from several tables.
                        queries.Add($"DELETE FROM {QuoteName(row("tablename"))} WHERE {String.Join(" AND ", s_kvs.ToArray)};")
                    Next
                    DBSQL(queries)
                    CurrentMode = SyncMode.ConfirmDownload
                    confirm_download(table, keys, kvss)
                Else
                    AddError(ob("Message"), $"Error synchronizing deletes by downloads")
                End If
            End If
        End If

        For i As Integer = 0 To uTables.Count - 1
            Dim tb As String = uTables.Item(i)
            '
            If tb = "deleted" Then Continue For
            ' "Downloading" is passed as the trace argument, with the category left empty.
            AddError($"Downloading: {tb}", , "Downloading")
            CurrentMode = SyncMode.Downloading

            Dim hs As New Hashtable
            hs.Add("download", 1)
            hs.Add("table", tb)
            Dim json_data As String = (New JSON).Encode(hs, 3, False)
            Dim ob As Object = QueryOnline(json_data, "", "json")
            If ob Is Nothing Then
                AddError("Unable to connect to server", $"Error downloading table '{tb}'")
            Else
                If ob("Result") = "OK" Then
                    Dim keys As List(Of String) = GetPrimaryKeys(tb)


                    Dim queries As New List(Of String)
                    Dim rows As List(Of Object) = (ob("Rows"))
                    Dim kvss As New List(Of Object)
                    For i2 As Integer = 0 To rows.Count - 1
                        Dim row As Hashtable = rows.Item(i2)
                        Dim kvs As New List(Of String)
                        Dim s_kvs As New List(Of String)
                        Dim s_values As New List(Of String)
                        Dim rowKeys As New Hashtable
                        ' Builds parallel lists of column names and SQL literals for every field
                        ' except tcode, and records this row's key values for the confirmation.
                        For Each k As String In row.Keys

                            If k <> "tcode" Then
                                ' Downloaded rows always land with upd = 0, so they are not
                                ' uploaded straight back.
                                If k = "upd" Then
                                    s_kvs.Add(k)
                                    s_values.Add(0)
                                Else
                                    s_kvs.Add(k)
                                    Dim value As String = ""
                                    ' A missing value becomes unquoted NULL; every other value is
                                    ' quoted unless it is a hex literal.
                                    If row(k) Is Nothing Then
                                        value = "NULL"
                                    Else
                                        value = row(k).ToString()
                                        ' Text such as 0x1F passes through unquoted so MySQL reads
                                        ' it as a hex literal. Plain "0x", or text with a non-hex
                                        ' digit such as 0xZZ, gets quoted.
                                        If value.StartsWith("0x") AndAlso value.Length > 2 AndAlso value.Substring(2).All(AddressOf Uri.IsHexDigit) Then

                                        Else
                                            value = QuoteValue(value)
                                        End If
                                    End If
                                    s_values.Add(value)
                                End If
                            End If

                            If keys.Contains(k) Then
                                rowKeys.Add(k, row(k))

                            End If
                        Next
                        kvss.Add(rowKeys)
                        ' Key columns are left out of the UPDATE part, so an existing row keeps
                        ' its keys and takes every other downloaded value.
                        For j As Integer = 0 To s_kvs.Count - 1
                            If keys.Contains(s_kvs(j)) Then Continue For

                            kvs.Add($"{QuoteName(s_kvs(j))} = {s_values(j)}")
                        Next
                        ' Present only in the UPDATE branch: inserted rows take the column default
                        ' and, as no insert trigger is created, stay at upd = 0.
                        kvs.Add("skip_trigger = 1")
                        ' With keys [id] and a row {id:7, name:A, upd:1}, this builds INSERT INTO
                        ' `t` (`id`, `name`, `upd`) VALUES ('7', 'A', 0) ON DUPLICATE KEY UPDATE
                        ' `name` = 'A', `upd` = 0, skip_trigger = 1. Column order follows
                        ' Hashtable enumeration.
                        queries.Add($"INSERT INTO {QuoteName(tb)} ({String.Join(", ", s_kvs.ConvertAll(AddressOf QuoteName).ToArray)}) VALUES ({String.Join(", ", s_values.ToArray)}) ON DUPLICATE KEY UPDATE {String.Join(", ", kvs.ToArray)}")


                    Next
                    DBSQL(queries)
                    CurrentMode = SyncMode.ConfirmDownload
                    confirm_download(tb, keys, kvss)
                Else
                    AddError(ob("Message"), $"Error downloading table '{tb}'")
                End If
            End If

        Next

    End Sub
    ''' <summary>
    ''' Tells the server which rows were applied, by sending the table, its key column names and
    ''' each row's key values. The reply only affects the log; a failed or Nothing response is not
    ''' retried.
    ''' </summary>
    Sub confirm_download(table As String, keys As List(Of String), kvs As List(Of Object))
        Dim hs As New Hashtable
        hs.Add("confirm_download", 1)
        hs.Add("table", table)
        hs.Add("keys", keys)
        hs.Add("kvs", kvs)
        Dim json_data As String = (New JSON).Encode(hs, 3, False)
        Dim ob As Object = QueryOnline(json_data, "", "json")
        If ob IsNot Nothing Then

            If ob("Result") = "OK" Then
                AddError($"Download confirmed onn '{table}', rows cleared={ob("Cleared")}", "Download")
            Else
                AddError(ob("Message"), $"Error confirming download table '{table}'")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Posts name, address and password without command or action headers. Returns the code from
    ''' the first result row, or an empty string when the request fails, the server errors, or no
    ''' rows come back. A server error is also shown in a message box.
    ''' </summary>
    Public Function createOrganization(name As String, address As String, password As String) As String
        Dim hs As New Hashtable
        hs.Add("oname", name)
        hs.Add("oaddress", address)
        hs.Add("opassword", password)
        Dim oid As String = ""
        Dim json_data As String = (New JSON).Encode(hs, 3, False)
        Dim ob As Object = QueryOnline(json_data)
        If ob Is Nothing Then

        Else

            If CType(ob, Hashtable)("Result") = "OK" Then
                Dim rows As List(Of Object) = CType(ob, Hashtable)("Rows")
                If rows.Count > 0 Then
                    oid = CType(rows.Item(0), Hashtable)("code")
                End If
            Else
                MessageBox.Show(CType(ob, Hashtable)("Message"))
                AddError(ob("Message"), $"Error in Authentication")
            End If
        End If
        Return oid

    End Function
    ''' <summary>
    ''' Adds upd (default 1) and skip_trigger to each schema table that lacks upd, in one LNBase
    ''' transaction. Existing rows take the default, so all of them become pending upload.
    ''' </summary>
    Sub InitializeDB()
        If Isinitialized Then Return
        Isinitialized = True
        Dim sql As String = "SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = '{0}'"

        Dim tall As DataTable = getDatatable(String.Format(sql, db))
        sql = "SELECT TABLE_NAME, COLUMN_NAME, COLUMN_TYPE, COLUMN_KEY FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = '{0}' ORDER BY TABLE_NAME"
        Dim dt As DataTable = getDatatable(String.Format(sql, db))

        Dim style As DataTable = dt
        Dim kdv As New DataView(dt)
        kdv.RowFilter = "COLUMN_NAME='upd'"
        Dim ktl As DataTable = kdv.ToTable
        ' Compares counts only: with 40 tables and 40 upd columns it returns at once, without
        ' checking which tables hold them.
        If ktl.Rows.Count = tall.Rows.Count Then Return
        style = Nothing
        Using lb As New LNBase

            Try
                lb.InitializeTransaction()
                For i As Integer = 0 To tall.Rows.Count - 1
                    Dim ct As String = tall.Rows(i).Item(0)
                    Dim dv As New DataView(dt)
                    dv.RowFilter = "TABLE_NAME='" & ct & "' AND COLUMN_NAME='upd'"
                    Dim dtk As DataTable = dv.ToTable


                    If dtk.Rows.Count = 0 Then
                        sql = "ALTER TABLE " & ct & " ADD COLUMN upd TINYINT(1) NULL DEFAULT 1, " &
                            "ADD COLUMN skip_trigger TINYINT(1) NULL DEFAULT 0;"
                        lb.ExecuteTransaction(sql)
                    End If

                Next
                lb.CommitTransaction()
            Catch ex As Exception
                lb.RollbackTransaction()
                MessageBox.Show(ex.Message, "Error Upgrading tables for online services")
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Shares the Isinitialized guard with InitializeDB and returns early when the first listed
    ''' table already has upd. Otherwise it runs per-table upgrade statements inside one
    ''' transaction, with the same rollback and message box on error.
    ''' </summary>
    Sub InitializeDB2()
        If Isinitialized Then Return
        Isinitialized = True
        Dim sql As String = "SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = '{0}'"

        Dim tall As DataTable = getDatatable(String.Format(sql, db))
        sql = "SELECT TABLE_NAME, COLUMN_NAME, COLUMN_TYPE, COLUMN_KEY FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = '{0}' ORDER BY TABLE_NAME"
        Dim dt As DataTable = getDatatable(String.Format(sql, db))

        Dim style As DataTable = dt
        Dim kdv As New DataView(dt)
        kdv.RowFilter = "TABLE_NAME='" & tall.Rows(0).Item(0) & "' AND COLUMN_NAME='upd'"
        Dim ktl As DataTable = kdv.ToTable
        If ktl.Rows.Count > 0 Then Return
        style = Nothing
        Using lb As New LNBase

            Try
                lb.InitializeTransaction()
                For i As Integer = 0 To tall.Rows.Count - 1
                    Dim ct As String = tall.Rows(i).Item(0)
                    Dim dv As New DataView(dt)
                    dv.RowFilter = "TABLE_NAME='" & ct & "' AND COLUMN_NAME='upd'"
                    Dim dtk As DataTable = dv.ToTable


                    If dtk.Rows.Count = 0 Then

                        sql = "ALTER TABLE " & ct & " ADD COLUMN upd TINYINT(1) NULL;"
                        If ct.ToLower <> "locations" Then
                            sql = "ALTER TABLE " & ct & " ADD COLUMN scode INT(11) DEFAULT 0;"
                            lb.ExecuteTransaction(sql)
                        End If

                        'create delete table
                        Dim sb As New StringBuilder

                        sb.Append("CREATE TABLE IF NOT EXIST " & ct & "_delete(")
                        'insert primary keys
                        sb.Append(ct)
                        sb.AppendLine("_delete(")
                        dv = New DataView(dt)
                        dv.RowFilter = "TABLE_NAME='" & ct & "' AND COLUMN_KEY='PRI'"
                        dtk = dv.ToTable
                        For j As Integer = 0 To dtk.Rows.Count - 1
                            sb.Append(vbTab)
                            sb.Append(dtk.Rows(j)("COLUMN_NAME"))
                            sb.Append(" ")
                            sb.Append(dtk.Rows(j)("COLUMN_TYPE"))
                            sb.AppendLine(",")
                        Next
                        sb.Append(vbTab)
                        If ct.ToLower <> "locations" Then
                            sb.AppendLine("scode INT(11) DEFAULT '0',")
                            sb.Append(vbTab)
                        End If
                        sb.AppendLine("upd TINYINT(1) DEFAULT '0',")
                        sb.Append(vbTab)
                        Dim kss As New StringBuilder
                        kss.Append("PRIMARY KEY (")
                        For j As Integer = 0 To dtk.Rows.Count - 1
                            If j > 0 Then
                                kss.Append(", ")
                            End If
                            kss.Append(dtk.Rows(j)("COLUMN_NAME"))
                        Next
                        If ct.ToLower <> "locations" Then
                            kss.Append(", scode")
                        End If


                        kss.AppendLine(")")
                        sb.Append(kss.ToString)

                        sb.Append(");")
                        lb.ExecuteTransaction(sb.ToString)
                        sql = "ALTER TABLE " & ct & " DROP PRIMARY KEY;"
                        lb.ExecuteTransaction(sql)
                        sql = "ALTER TABLE " & ct & " ADD " & kss.ToString & ";"
                        lb.ExecuteTransaction(sql)


                    End If

                Next
                lb.CommitTransaction()
            Catch ex As Exception
                lb.RollbackTransaction()
                MessageBox.Show(ex.Message, "Error Upgrading tables for online services")
            End Try
        End Using

    End Sub
    ''' <summary>
    ''' Posts data to the configured sync URL and returns the decoded JSON, which callers read as
    ''' Result, Rows and Message. Any exception, including HTTP error statuses thrown by WebClient,
    ''' is logged and returns Nothing. An empty response also returns Nothing, without a log entry.
    ''' </summary>
    Public Function QueryOnline(data As String, Optional command As String = "", Optional action As String = "", Optional showFeedBack As Boolean = False) As Object

        Dim ob As Object = Nothing
        Try


            Dim path As String = "https://www.pos-server.example/api.php"
            Dim syncUrl As String = SaveSettings.GetSetting("sync_url")
            ' An empty sync_url setting keeps the built-in address.
            If syncUrl <> "" Then path = syncUrl
            Using wc As New WebClient()
                Try
                    If path.StartsWith("https") Then
                        ' ServicePointManager.SecurityProtocol is process-wide, so this affects
                        ' every later HTTPS request in the application.
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    End If
                Catch ex As Exception
                End Try
                wc.Headers("database") = "melretra_pos2"
                ' The tid header is omitted while OnlineCode is empty, for example before the
                ' first loop pass parses it.
                If OnlineCode.Length > 0 Then
                    wc.Headers("tid") = OnlineCode

                End If
                If command.Length > 0 Then
                    wc.Headers("command") = command

                End If
                If action.Length > 0 Then
                    wc.Headers("action") = action

                End If
                wc.Headers("count") = "true"
                wc.Headers("merge") = "true"
                wc.Headers("method") = "POST"
                wc.Headers("cpu") = machineID
                wc.Headers("prefer") = "resolution=merge-duplicates"
                Dim rs As String = wc.UploadString(path, "POST", data)
                If showFeedBack Then
                    MsgBox(rs)
                End If

                Dim json As New JSON
                ob = json.Decode(rs)
                ' Only a non-empty body that fails to parse is logged, with the raw text kept as
                ' the trace.
                If rs.Length > 0 And ob Is Nothing Then
                    AddError("Could not parse response from server", "Error from server", rs)
                End If


            End Using
        Catch ex As Exception
            AddError(ex.Message, "Web Request error", ex.StackTrace)

        End Try


        Return ob
    End Function
    ''' <summary>
    ''' Uses ASCII encoding, under which .NET replaces characters outside ASCII with '?' before
    ''' encoding.
    ''' </summary>
    Public Function Base64Encode(ByVal str As String) As String
        Dim encoding As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim asciiBytes As Byte() = encoding.GetBytes(str)
        Base64Encode = System.Convert.ToBase64String(asciiBytes)
    End Function
    ''' <summary>
    ''' Keeps ASCII letters and digits, turns space into '+', and writes every other character as %
    ''' plus its hex code. For base64 text that means '+' becomes %2B, '/' becomes %2F and '='
    ''' becomes %3D.
    ''' </summary>
    Public Function URLEncode2(ByVal Txt As String) As String
        'Encodes a string to URL-encoded (known as "percent encoding") form.
        Dim c As Integer
        Dim Ret As String = ""

        For i As Integer = 0 To Txt.Length - 1

            c = Asc(Txt.Chars(i))

            Select Case c
                Case 48 To 57, 65 To 90, 97 To 122
                    Ret &= Txt.Chars(i)
                Case 32
                    Ret &= "+"
                Case Else
                    Ret &= "%" & Hex(c)
            End Select

        Next

        Return Ret

    End Function
    ''' <summary>
    ''' Used by Connected for the "sql" action. The result has only letters, digits and %XX escapes,
    ''' so padding such as "==" arrives as %3D%3D.
    ''' </summary>
    Public Function API_Encode(str As String) As String
        'base64 then url encode
        Return URLEncode2(Base64Encode(str))


    End Function
End Class
End Namespace
