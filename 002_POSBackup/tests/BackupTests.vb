Imports System.IO
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports POS_Backup

' Runs XModule and SaveSettings against the MariaDB of scripts/db.sh (user pos / pos).
Public Class BackupTests
    ''' <summary>
    ''' Names no database, so it can drop and create databases.
    ''' </summary>
    Private Const Admin As String = "server=127.0.0.1;uid=pos;pwd=pos;"

    ''' <summary>
    ''' Recreates the database with tables t1 to tN and puts one row, 7, in t1, so any dump of it
    ''' holds an INSERT INTO `t1`.
    ''' </summary>
    Private Shared Sub MakeDatabase(ByVal name As String, ByVal tables As Integer)
        Dim sql As String = "DROP DATABASE IF EXISTS " & name & "; CREATE DATABASE " & name & "; USE " & name & ";"
        For i As Integer = 1 To tables
            sql &= "CREATE TABLE t" & i & " (id INT PRIMARY KEY);"
        Next
        Using cn As New MySqlConnection(Admin), cmd As New MySqlCommand(sql & "INSERT INTO t1 VALUES (7);", cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Each call makes a new temp folder named by a GUID and resets the shared globals (server,
    ''' uid, pwd, db, XModule.Dir, ErrorMsg), since every test uses them.
    ''' </summary>
    Private Shared Function PointAt(ByVal database As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "posbk_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        server = "127.0.0.1" : uid = "pos" : pwd = "pos" : db = database
        XModule.Dir = folder
        ErrorMsg = ""
        Return folder
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the seed is copied again before each one,
    ''' overwriting any older copy.
    ''' </summary>
    Public Sub New()
        ' The seed ships beside the program; under the test host the program's folder is the host's.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sims.init"), Path.Combine(Application.StartupPath, "sims.init"), True)
    End Sub

    Private Shared ReadOnly SettingsFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "POS")

    ' Runs a test that writes the shared settings files, and puts them back afterwards.
    Private Shared Sub KeepingSettings(ByVal test As Action)
        Directory.CreateDirectory(SettingsFolder)
        Dim kept As New Dictionary(Of String, String)
        For Each f In {"POS5.init", "POS5.bkp"}
            Dim fn As String = Path.Combine(SettingsFolder, f)
            ' Nothing records a file that was absent, so Finally deletes it instead of writing it
            ' back.
            kept(fn) = If(File.Exists(fn), File.ReadAllText(fn), Nothing)
        Next
        Try
            test()
        Finally
            For Each kv In kept
                If kv.Value Is Nothing Then File.Delete(kv.Key) Else File.WriteAllText(kv.Key, kv.Value)
            Next
        End Try
    End Sub

    Private Shared Function Copy(ByVal folder As String, ByVal n As Integer) As String
        ' n = 0 gives "POS Auto backup.bkp" and n = 2 gives "POS Auto backup_2.bkp".
        Return Path.Combine(folder, "POS Auto backup" & If(n = 0, "", "_" & n) & ".bkp")
    End Function

    <Fact>
    Public Sub DueBackupWritesDumpAndRotatesOlderCopies()
        ' 81 tables, whereas the five tables below are refused as corrupt.
        MakeDatabase("posbk_full", 81)
        Dim folder As String = PointAt("posbk_full")
        File.WriteAllText(Copy(folder, 0), "newest")
        ' Written beforehand to check the rotation: the old copy 0 must become copy 1, and copy 1
        ' must become copy 2.
        File.WriteAllText(Copy(folder, 1), "older")

        CreateBackup()

        Assert.Equal("", ErrorMsg)
        Assert.Contains("INSERT INTO `t1`", File.ReadAllText(Copy(folder, 0)))
        Assert.Equal("newest", File.ReadAllText(Copy(folder, 1)))
        Assert.Equal("older", File.ReadAllText(Copy(folder, 2)))
        Assert.True(LastBackupTime(Copy(folder, 0)) > DateTime.Now.AddMinutes(-5))
    End Sub

    <Fact>
    Public Sub RefusesUnreachableServerAndTooFewTables()
        MakeDatabase("posbk_small", 5)
        Dim folder As String = PointAt("posbk_small")
        File.WriteAllText(Copy(folder, 0), "kept")

        ' Points at another address so that the connection fails.
        server = "127.0.0.2"
        CreateBackup()
        Assert.NotEqual("", ErrorMsg)

        ' ErrorMsg is cleared so the next check sees only this attempt's error.
        server = "127.0.0.1" : ErrorMsg = ""
        CreateBackup()
        Assert.StartsWith("The database is detected to be corrupt", ErrorMsg)

        Assert.False(running)

        ' After both failures, copy 0 is unchanged and nothing has been rotated.
        Assert.Equal("kept", File.ReadAllText(Copy(folder, 0)))
        Assert.False(File.Exists(Copy(folder, 1)))
    End Sub

    <Fact>
    Public Sub BacksUpWithAnAccountThatCannotSetGlobals()
        MakeDatabase("posbk_full", 81)
        Dim folder As String = PointAt("posbk_full")
        ' The account gets rights only on posbk_full.*, with no global privileges.
        Using cn As New MySqlConnection(Admin), cmd As New MySqlCommand("CREATE USER IF NOT EXISTS 'posbk_plain'@'127.0.0.1' IDENTIFIED BY 'pos'; GRANT ALL PRIVILEGES ON posbk_full.* TO 'posbk_plain'@'127.0.0.1';", cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        uid = "posbk_plain"

        CreateBackup()

        Assert.Equal("", ErrorMsg)
        Assert.Contains("INSERT INTO `t1`", File.ReadAllText(Copy(folder, 0)))
    End Sub

    <Fact>
    Public Sub RoutineKeepsRecentDumpAndBacksUpOnRequest()
        MakeDatabase("posbk_full", 81)
        Dim folder As String = PointAt("posbk_full")
        ' A fresh dump first, so the routine finds a recent one.
        CreateBackup()
        KeepingSettings(Sub() RunRoutineOn(folder))
    End Sub

    Private Shared Sub RunRoutineOn(ByVal folder As String)
        SaveSettings.GetSetting("server")
        For Each kv In {"server=127.0.0.1", "uid=pos", "pwd=pos", "db=posbk_full", "bkl=" & folder, "bkt=11:59 PM"}
            ' Each pair is split at "=" and only its second part is saved, so a value holding "="
            ' would be cut short.
            SaveSettings.SaveSetting(kv.Split("="c)(0), kv.Split("="c)(1), True)
        Next
        Try
            AppOpen = True
            RunBackup = False
            RunRoutine()
            Thread.Sleep(3000)
            ' With no request and a recent dump, nothing is rotated within three seconds.
            Assert.False(File.Exists(Copy(folder, 1)))

            RunBackup = True
            RunRoutine()
            ' Polls for up to 30 seconds until both copies exist and the backup is no longer
            ' running; the routine must also clear RunBackup.
            For i As Integer = 1 To 60
                If File.Exists(Copy(folder, 1)) AndAlso File.Exists(Copy(folder, 0)) AndAlso Not running Then Exit For
                Thread.Sleep(500)
            Next
            Assert.True(File.Exists(Copy(folder, 1)))
            Assert.False(RunBackup)
        Finally
            ' Clearing AppOpen, as closing the window does, ends the routine even when an assert
            ' fails.
            AppOpen = False
        End Try
    End Sub

    <Fact>
    Public Sub RoutineRunsOnTheSettingsThatPOS5Seeds()
        MakeDatabase("posbk_full", 81)
        Dim folder As String = PointAt("posbk_full")
        KeepingSettings(
            Sub()
                ' POS5 seeds the shared file from its POS5.bkp; the database and folder are this test's
                File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "POS5.bkp"), Path.Combine(SettingsFolder, "POS5.init"), True)
                SaveSettings.GetSetting("server")
                SaveSettings.SaveSetting("db", "posbk_full", True)
                SaveSettings.SaveSetting("bkl", folder, True)
                Dim failed As Exception = Nothing
                ' Runs Routine on its own thread and keeps any exception, so a failure shows up in
                ' the assert.
                Dim th As New Thread(Sub()
                                         Try
                                             Routine()
                                         Catch ex As Exception
                                             failed = ex
                                         End Try
                                     End Sub)
                AppOpen = True
                ' As a background thread it can't keep the test process alive.
                th.IsBackground = True
                th.Start()
                For i As Integer = 1 To 60
                    ' Stops waiting once the thread ends or a dump exists and no backup is
                    ' running.
                    If Not th.IsAlive OrElse (File.Exists(Copy(folder, 0)) AndAlso Not running) Then Exit For
                    Thread.Sleep(500)
                Next
                AppOpen = False
                Assert.Null(failed)
                Assert.Equal("", ErrorMsg)
                Assert.Contains("INSERT INTO `t1`", File.ReadAllText(Copy(folder, 0)))
            End Sub)
    End Sub

    <Fact>
    Public Sub DamagedSettingsFileIsRepairedFromSeed()
        KeepingSettings(
            Sub()
                ' Both files are cut off after their first tag, so neither one parses.
                File.WriteAllText(Path.Combine(SettingsFolder, "POS5.init"), "<Settings>")
                File.WriteAllText(Path.Combine(SettingsFolder, "POS5.bkp"), "<Settings>")

                ' The values must come from the seed copied by the constructor, and the file must
                ' be written back whole.
                Assert.Equal("127.0.0.1", SaveSettings.GetSetting("server"))
                Assert.Equal("pos", SaveSettings.GetSetting("pwd"))
                Assert.Contains("</Settings>", File.ReadAllText(Path.Combine(SettingsFolder, "POS5.init")))
            End Sub)
    End Sub

    <Fact>
    Public Sub ThemeColourIsReadFromTheSettingsFile()
        KeepingSettings(
            Sub()
                File.WriteAllText(Path.Combine(SettingsFolder, "POS5.init"), "<Settings><settings><server>127.0.0.1</server></settings><theme><bc>10,20,30</bc></theme></Settings>")

                SaveSettings.GetSetting("server")
                ' The bc entry of the theme section, "10,20,30", reads as red, green and blue.
                Assert.Equal(Color.FromArgb(10, 20, 30), SaveSettings.readBC("bc"))
            End Sub)
    End Sub
End Class
