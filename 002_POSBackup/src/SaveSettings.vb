' Keeps the application's settings as a single-row table named settings inside the shared DataSet
' _ds, saved as XML in a POS folder under the common application data directory, with a backup
' copy beside it. Every read and every save first runs SetDir. SetDir repairs the main file from
' the backup, or from the sims.init in the startup folder, when the main file lacks a closing
' Settings tag. GetSetting reloads _ds from disk on each call, so values placed by SetSetting last
' only until the next GetSetting unless a SaveSetting runs in between. The pwd key is stored
' through crypt.Encrypt and returned through crypt.Decrypt.
Imports System.IO

Public Module SaveSettings
    Public alpha As Integer = 128
    Private configLocation As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\POS"
    Private Filename As String = configLocation + "\sims.init"
    Private bkFilename As String = configLocation + "\sims.bkp"
    Dim Savecounter As Integer = 0, Readcounter As Integer = 0
    Public _ds As New DataSet

    Public Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Savecounter += 1
        Readcounter += 1
    End Sub
    ''' <summary>
    ''' Resets both file paths to the POS5 names on every call, then makes sure the main file passes
    ''' CorrectConfigFile. A valid backup is copied over a bad main file; otherwise the
    ''' startup-folder sims.init is copied. Any I/O error is swallowed, so callers go on with
    ''' whatever files exist.
    ''' </summary>
    Private Sub SetDir()

        Dim commonAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Filename = commonAppData + "\POS\POS5.init"
        bkFilename = commonAppData + "\POS\POS5.bkp"

        Try
            If Not Directory.Exists(configLocation) Then
                Directory.CreateDirectory(configLocation)
            End If
            If CorrectConfigFile(Filename) = False Then
                If CorrectConfigFile(bkFilename) = True Then
                    File.Copy(bkFilename, Filename, True)
                Else
                    If File.Exists(Application.StartupPath + "\sims.init") = False Then
                        MsgBox("Initialization file not found")
                    End If
                    File.Copy(Application.StartupPath + "\sims.init", Filename, True)
                    If Not File.Exists(Filename) Then
                        MsgBox("Initialization failed")
                    End If
                End If
                ' Runs only after a repair, so a good main file never overwrites the backup here.
                File.Copy(Filename, bkFilename, True)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The check is purely textual: the file must exist and contain the closing Settings tag. An
    ''' XML write cut off before its end therefore fails the check and triggers a restore.
    ''' </summary>
    Public Function CorrectConfigFile(ByVal fn As String) As Boolean
        Dim retval As Boolean = False
        If File.Exists(fn) Then
            Dim text As String = My.Computer.FileSystem.ReadAllText(fn)
            If text.Contains("</Settings>") Then retval = True Else retval = False
        Else
            retval = False
        End If
        Return retval
    End Function

    ''' <summary>
    ''' A missing key returns defaultVal, and values come from row 0 only. A load failure, such as a
    ''' missing settings table, shows a message box and returns an empty string rather than the
    ''' default.
    ''' </summary>
    Public Function GetSetting(ByVal key As String, Optional ByVal defaultVal As String = "") As String
        Try
            SetDir()
            ReadData(Filename)

            If _ds.Tables("settings").Columns.Contains(key) Then
                If key = "pwd" Then
                    Return crypt.Decrypt(_ds.Tables("settings").Rows(0)(key).ToString, "abcdefgh")
                Else
                    Return _ds.Tables("settings").Rows(0)(key)
                End If
            Else
                Return defaultVal
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Loading Configuration Settings")
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Changes only the in-memory row and has no error handling of its own. It needs _ds to hold
    ''' the settings table with at least one row, normally loaded by an earlier GetSetting. An
    ''' unknown key becomes a new string column.
    ''' </summary>
    Public Sub SetSetting(ByVal key As String, ByVal value As String)
        If Not _ds.Tables("settings").Columns.Contains(key) Then _ds.Tables("settings").Columns.Add(key)
        If key = "pwd" Then _ds.Tables("settings").Rows(0)(key) = crypt.Encrypt(value, "abcdefgh") Else _ds.Tables("settings").Rows(0)(key) = value
    End Sub

    ''' <summary>
    ''' Writes the current _ds without reloading it. Setting createcopy also refreshes the backup
    ''' file, and errors are shown only when reportError is set.
    ''' </summary>
    Public Sub SaveSetting(Optional ByVal createcopy As Boolean = False, Optional ByVal reportError As Boolean = False)
        Try
            SetDir()
            saveData(Filename)
            If createcopy Then
                File.Copy(Filename, bkFilename, True)
            End If
        Catch ex As Exception
            If reportError Then
                MessageBox.Show(ex.Message + " Settings file maybe corrupt or missing.", "Save Settings error.")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same as SetSetting followed by a save, except that any failure is silently ignored.
    ''' </summary>
    Public Sub SaveSetting(ByVal key As String, ByVal value As String, ByVal CreateCopy As Boolean)
        Try
            If Not _ds.Tables("settings").Columns.Contains(key) Then _ds.Tables("settings").Columns.Add(key)
            If key = "pwd" Then
                _ds.Tables("settings").Rows(0)(key) = crypt.Encrypt(value, "abcdefgh")
            Else
                _ds.Tables("settings").Rows(0)(key) = value
            End If
            SetDir()
            saveData(Filename)
            If CreateCopy Then
                File.Copy(Filename, bkFilename, True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to write an empty DataSet or a settings table with no rows, so a failed load cannot
    ''' blank the file on disk.
    ''' </summary>
    Private Sub saveData(ByVal fn As String)
        Dim proceed As Boolean = True
        If _ds.Tables.Count = 0 Then
            proceed = False
        ElseIf _ds.Tables("settings").Rows.Count = 0 Then
            proceed = False
        End If
        If proceed = False Then Exit Sub
        _ds.WriteXml(fn)
        _ds.AcceptChanges()
    End Sub
    ''' <summary>
    ''' When fn is absent and the main file cannot stand in for it, a default settings row is built
    ''' in memory only and reaches disk only through a later save. Otherwise the file text is read
    ''' as UTF-8 into a new DataSet. Errors are swallowed, leaving _ds in whatever state it had
    ''' reached.
    ''' </summary>
    Private Sub ReadData(ByVal fn As String)
        Try
            Dim filexml As String
            If Not File.Exists(fn) Then
                If File.Exists(Filename) Then
                    File.Copy(Filename, fn, True)
                Else
                    _ds = New DataSet
                    _ds.Tables.Add("settings")
                    _ds.Tables("settings").Columns.Add("RememberMe", GetType(Boolean))
                    _ds.Tables("settings").Columns.Add("Um")
                    _ds.Tables("settings").Columns.Add("sch", GetType(Integer))
                    _ds.Tables("settings").Columns.Add("server")
                    _ds.Tables("settings").Columns.Add("uid")
                    _ds.Tables("settings").Columns.Add("pwd")
                    _ds.Tables("settings").Columns.Add("db")
                    _ds.Tables("settings").Columns.Add("theme", GetType(Integer))
                    _ds.Tables("settings").Columns.Add("lang")
                    _ds.Tables("settings").Columns.Add("bkt")
                    _ds.Tables("settings").Columns.Add("bkl")

                    _ds.Tables("settings").Rows.Add()
                    _ds.Tables("settings").Rows(0)(0) = True
                    _ds.Tables("settings").Rows(0)(1) = "Administrator"
                    _ds.Tables("settings").Rows(0)(2) = 1
                    _ds.Tables("settings").Rows(0)(3) = "localhost"
                    _ds.Tables("settings").Rows(0)(4) = "root"
                    _ds.Tables("settings").Rows(0)(5) = "dTde3QeSVjs="
                    _ds.Tables("settings").Rows(0)(6) = "pos"
                    _ds.Tables("settings").Rows(0)(7) = 1
                    _ds.Tables("settings").Rows(0)(8) = "en"
                    ' bkt holds the daily backup time and bkl the backup folder;
                    ' XModule.LoadConnectionSettings reads both.
                    _ds.Tables("settings").Rows(0)(9) = "2:30 PM"
                    _ds.Tables("settings").Rows(0)(10) = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\SIMS"
                    Exit Sub
                End If
            End If

            filexml = My.Computer.FileSystem.ReadAllText(fn)
            Dim mstream As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(filexml))
            mstream.Position = 0
            Dim sr As New StreamReader(mstream)
            _ds = New DataSet
            _ds.ReadXml(sr)
            _ds.AcceptChanges()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Parses a comma-separated r,g,b string from the first row of a theme table. Any part that
    ''' xVal reads as below 0 or above 255 becomes 128, so "300,20,40" gives (128,20,40). A missing
    ''' table or column, fewer than three parts, or a non-numeric part throws and yields LightBlue.
    ''' </summary>
    Function readBC(ByVal id As String) As Color
        Dim c As Color
        Try
            Dim stored As String = _ds.Tables("theme").Rows(0)(id)
            Dim rgb As String() = stored.Split(",")
            Dim i As Integer
            For i = 0 To rgb.Length - 1
                If xVal(rgb(i)) < 0 Or xVal(rgb(i)) > 255 Then rgb(i) = 128
            Next
            c = Color.FromArgb(rgb(0), rgb(1), rgb(2))

        Catch
            c = Color.LightBlue
        End Try
        Return c
    End Function
End Module
