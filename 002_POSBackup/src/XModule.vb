' Runs the automatic database backup on a background thread started by RunRoutine. While AppOpen
' stays true, each pass of Routine reloads connection details, the backup folder and the daily
' time from SaveSettings. It then decides from the dump time in the current backup file whether to
' call CreateBackup, and sleeps two minutes after a backup or one minute otherwise. Results are
' reported only through ErrorMsg and running, and setting RunBackup forces a backup on the next
' pass.
Imports MySql.Data.MySqlClient

Module XModule
    Public server As String = "pos-db.example"
    Public uid As String = "mysqluser"
    Public pwd As String = ""
    Public db As String = "pos"
    Public Ver As String = "3.0.3"
    Public Dir As String = "c:\"
    Public BackupTime As DateTime
    Public AppOpen As Boolean = True
    Public ErrorMsg As String = ""
    Public BackupThread As Threading.Thread
    Public running As Boolean = False
    Public RunBackup As Boolean = False
    Dim mb As MySqlBackup
    ''' <summary>
    ''' Null, DBNull or empty input counts as 0. Spaces are removed and commas become dots, so "1
    ''' 234,5" becomes "1234.5" before Decimal.TryParse under the thread's culture. Unparseable text
    ''' returns Nothing, which for Decimal is 0.
    ''' </summary>
    Public Function xVal(ByVal value As Object) As Decimal
        Try
            Dim text As String = ""
            If value IsNot Nothing AndAlso Not value Is DBNull.Value AndAlso Not value.ToString = "" Then
                text = value.ToString
            Else
                text = "0"
            End If
            If text.Contains(" ") Then
                text = text.Replace(" ", "")
            End If
            If text.Contains(",") Then
                text = text.Replace(",", ".")
            End If
            Dim retVal As Decimal = 0
            If text = "" Then
                Return 0
            ElseIf Decimal.TryParse(text, retVal) Then
                Return retVal
            End If
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Sub RunRoutine()
        BackupThread = New Threading.Thread(AddressOf Routine)
        BackupThread.IsBackground = True
        BackupThread.Start()
    End Sub
    Public Sub Routine()
        While AppOpen
            LoadConnectionSettings()
            ' Dir comes from the bkl setting. The Documents fallback lasts for this pass only,
            ' because the next pass reloads Dir.
            If Not IO.Directory.Exists(Dir) Then
                Dir = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\POS Backup"
                If Not IO.Directory.Exists(Dir) Then
                    IO.Directory.CreateDirectory(Dir)
                End If
            End If
            Dim lastBackup As DateTime = LastBackupTime(Dir + "\POS Auto backup.bkp")
            Dim doBackup As Boolean = False
            ' With bkt "2:30 PM", a time of 15:00 and a last dump at 16:00 yesterday, the one-day
            ' rule does not fire but the scheduled-time rule does. The new dump then postdates
            ' 14:30, so nothing more runs until the next day. If bkt fails to parse, BackupTime is
            ' DateTime.MinValue and only the one-day rule applies.
            If lastBackup < DateTime.Now.AddDays(-1) Then
                doBackup = True
            ElseIf DateTime.Now > BackupTime And lastBackup < BackupTime Then
                doBackup = True
            End If
            If RunBackup Then
                RunBackup = False
                doBackup = True
            End If
            If doBackup Then
                CreateBackup()
                System.Threading.Thread.Sleep(120000)
            Else
                System.Threading.Thread.Sleep(60000)
            End If
        End While
    End Sub
    Public Sub CreateBackup()
        If Not IO.Directory.Exists(Dir) Then
            ErrorMsg = "Backup directory does not exist"
            Return
        End If
        ' Skips the backup when the system date is earlier than a fixed minimum.
        If DateTime.Today < New Date(2023, 3, 14) Then
            ErrorMsg = "System time is not correct, Auto Backup is stopped."
            Return
        End If
        Dim Connectionstring As String = "server=" + server + ";uid=" + uid + ";pwd=" + pwd + ";database=" + db + ";CharSet=utf8;"
        Using testConn As New MySqlConnection(Connectionstring)
            Try
                testConn.Open()
                If testConn.State = System.Data.ConnectionState.Open Then
                    testConn.Close()
                Else
                    ErrorMsg = "Could not Open Connection to Database"
                    Return
                End If
            Catch ex As Exception
                ErrorMsg = ex.Message
                Return
            End Try
        End Using
        running = True
        Try
            ' The culture is set on the calling thread, which is the backup thread when run from
            ' Routine, so later parsing on that thread uses en-US.
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")

            Using conn As New MySqlConnection(Connectionstring)
                Using cmd As New MySqlCommand()
                    cmd.Connection = conn
                    conn.Open()
                    cmd.CommandText = "SET GLOBAL max_allowed_packet = 1024*1024*1024*1024*1024"
                    ' An account without the privilege to set globals exports under the server's own limit.
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As MySqlException
                    End Try
                    conn.Close()
                End Using
            End Using


            Dim numTables As Integer = 0
            Using conn As New MySqlConnection(Connectionstring)
                Using cmd As New MySqlCommand()
                    cmd.Connection = conn
                    conn.Open()
                    cmd.CommandText = "SELECT COUNT(*) as numTables FROM information_schema.tables WHERE table_schema = @db;"
                    cmd.Parameters.AddWithValue("@db", db)
                    numTables = cmd.ExecuteScalar
                    conn.Close()
                End Using
            End Using

            ' Fewer than 80 tables counts as an inconsistent database: no files are rotated or
            ' written.
            If numTables > 79 Then
                Dim baseFile As String = Dir + "\POS Auto backup.bkp"
                If (IO.File.Exists(baseFile)) Then
                    Dim numBakFiles As Integer = 30
                    ' Walks from the oldest slot down: i = 0 moves _30 to _31, and i = 29 moves _1
                    ' to _2. Each file thus lands in a slot already emptied, and the previous _31
                    ' is deleted. A failed move is recorded in ErrorMsg without stopping the loop.
                    For i As Integer = 0 To numBakFiles - 1
                        Try
                            Dim fromFile As String = Dir + "\POS Auto backup_" & numBakFiles - i & ".bkp"
                            Dim toFile As String = Dir + "\POS Auto backup_" & numBakFiles - i + 1 & ".bkp"
                            If IO.File.Exists(fromFile) Then
                                If IO.File.Exists(toFile) Then
                                    IO.File.Delete(toFile)
                                End If
                                IO.File.Move(fromFile, toFile)
                            End If
                        Catch ex As Exception
                            ErrorMsg = ex.Message
                        End Try
                    Next
                    IO.File.Move(baseFile, Dir + "\POS Auto backup_1.bkp")
                End If

                mb = New MySqlBackup(Connectionstring)
                mb.BackupRowsData = True
                mb.BackupTableStructure = True
                mb.Export(baseFile)
                running = False
            Else
                ErrorMsg = "The database is detected to be corrupt or in an inconsistent state" + vbCrLf + "Backup NOT done"
            End If
        Catch ex As Exception
            ErrorMsg = ex.Message
        End Try
        ' Cleared again so that running ends false whether the export succeeded or threw.
        running = False


    End Sub
    ''' <summary>
    ''' Depends on mb having been created by CreateBackup. The Object parameter fits a parameterized
    ''' thread start.
    ''' </summary>
    Private Sub ExportBackup(ByVal filePath As Object)
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
        mb.BackupRowsData = True
        mb.BackupTableStructure = True
        mb.Export(filePath.ToString)
        running = False
    End Sub
    ''' <summary>
    ''' Searches the first 12 lines for the dump-time header. A missing file, an absent header or an
    ''' unparsable time leaves the default of three days ago, which makes Routine treat a backup as
    ''' overdue.
    ''' </summary>
    Public Function LastBackupTime(ByVal filePath As String) As DateTime
        Dim bkTime As DateTime = DateTime.Now.AddDays(-3)
        If Not IO.File.Exists(filePath) Then Return bkTime
        Try
            Dim linesRead As Integer = 0
            Using reader As New IO.StreamReader(filePath)
                While reader.Peek > -1
                    Dim line As String = reader.ReadLine()
                    If line.StartsWith("-- Dump Time:") Then
                        ' The 14 characters cover the 13-character "-- Dump Time:" prefix and the
                        ' space after it.
                        line = line.Substring(14)
                        bkTime = DateTime.Parse(line)
                        Exit While
                    End If
                    If linesRead > 10 Then Exit While
                    linesRead += 1
                End While
            End Using
        Catch ex As Exception
            ErrorMsg = ex.Message
        End Try
        Return bkTime
    End Function
    ''' <summary>
    ''' Each GetSetting call reloads and repairs the settings file, so this reads it six times per
    ''' pass. pwd arrives already decrypted.
    ''' </summary>
    Public Sub LoadConnectionSettings()
        server = SaveSettings.GetSetting("server", "")
        uid = SaveSettings.GetSetting("uid", "")
        db = SaveSettings.GetSetting("db", "")
        pwd = SaveSettings.GetSetting("pwd", "")
        Dir = SaveSettings.GetSetting("bkl", "")
        DateTime.TryParse(SaveSettings.GetSetting("bkt", ""), BackupTime)
    End Sub
End Module
