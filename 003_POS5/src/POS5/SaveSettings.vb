' Stores application settings as a single-row "settings" DataTable, written as XML to a file under
' the common application data folder, with a backup copy beside it. Every read and save first
' calls SetDir, which redirects both paths there and restores the main file when it is missing or
' lacks the closing Settings tag. GetSetting reloads the whole file before each lookup, so values
' changed with SetSetting are lost unless written first. The "pwd" key goes through crypt on both
' write and read, and the DB parameter helpers map DB_Module's connection fields onto these keys.
Imports System.IO
Imports System.Xml
Namespace POS5
Public Module SaveSettings
    Public _ds As New DataSet
    Public alpha As Integer = 128
    ''' <summary>
    ''' The startup-path values are only initial, because SetDir overwrites both paths on its first
    ''' call and every file access runs after SetDir.
    ''' </summary>
    Dim Filename As String = Application.StartupPath & "\POS5.inx"
    Dim BkFilename As String = Application.StartupPath & "\POS5.bkp"
    Private Sub SetDir()
        If Not _ds.Tables.Contains("settings") Then
            _ds.Tables.Add("settings")
        End If
        Dim CommonAppd As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Filename = CommonAppd & "\POS\POS5.init"
        BkFilename = CommonAppd & "\POS\POS5.bkp"
        Try
            If Not Directory.Exists(CommonAppd & "\POS") Then
                Directory.CreateDirectory(CommonAppd & "\POS")
            End If
            ' Restore order: an existing backup wins. Otherwise the seed POS5.bkp from the startup
            ' folder becomes both the main file and the new backup. Any failure, such as a missing
            ' seed, is ignored, and later reads then find no data.
            If Not CorrectConfigFile(Filename) Then
                If File.Exists(BkFilename) Then
                    File.Copy(BkFilename, Filename, True)
                Else
                    File.Copy(Application.StartupPath & "\POS5.bkp", Filename, True)
                    File.Copy(Filename, BkFilename, True)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Function CorrectConfigFile(ByVal fn As String) As Boolean
        Dim result As Boolean = False
        If File.Exists(fn) Then
            ' The check is a plain case-sensitive text search, so any file that contains
            ' "</Settings>" anywhere passes without being parsed as XML.
            Dim s As String = My.Computer.FileSystem.ReadAllText(fn)
            If s.Contains("</Settings>") Then
                result = True
            End If
        Else
            result = False
        End If

        Return result

    End Function

    Public Function GetSetting(ByVal key As String) As String
        Try
            SetDir()
            ' ReadData replaces _ds with the file's contents, which discards unsaved in-memory
            ' changes. A missing row or column makes the indexer throw, and the caller then gets
            ' an empty string.
            ReadData(Filename)
            If key = "pwd" Then
                Return crypt.Decrypt(_ds.Tables("settings").Rows(0)(key).ToString, "abcdefgh")
            Else
                Return _ds.Tables("settings").Rows(0)(key)
            End If

        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Changes only the in-memory row; nothing is written until WriteSettings or SaveSettingz saves. The
    ''' "settings" table must already exist.
    ''' </summary>
    Public Sub SetSetting(ByVal key As String, ByVal Val As String)
        If Not _ds.Tables("settings").Columns.Contains(key) Then
            _ds.Tables("settings").Columns.Add(key)
        End If
        If _ds.Tables("settings").Rows.Count = 0 Then
            _ds.Tables("settings").Rows.Add()
        End If
        If key = "pwd" Then
            _ds.Tables("settings").Rows(0)(key) = crypt.Encrypt(Val, "abcdefgh")
        Else
            _ds.Tables("settings").Rows(0)(key) = Val
        End If
    End Sub
    ''' <summary>
    ''' Unlike SaveSettingz, this reports failures in a message box and refreshes the backup only
    ''' when createcopy is True.
    ''' </summary>
    Public Sub WriteSettings(Optional ByVal createcopy As Boolean = False)
        Try
            SetDir()
            saveData(Filename)
            If createcopy Then
                File.Copy(Filename, BkFilename, True)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Saving Settings")
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same row update as SetSetting and then saves at once, making the backup by
    ''' default. Any error, including a missing "settings" table, is swallowed, so a failed save is
    ''' silent.
    ''' </summary>
    Public Sub SaveSettingz(ByVal key As String, ByVal Val As String, Optional ByVal CreateCopy As Boolean = True)
        Try
            If Not _ds.Tables("settings").Columns.Contains(key) Then
                _ds.Tables("settings").Columns.Add(key)
            End If
            If _ds.Tables("settings").Rows.Count = 0 Then
                _ds.Tables("settings").Rows.Add()
            End If
            If key = "pwd" Then
                _ds.Tables("settings").Rows(0)(key) = crypt.Encrypt(Val, "abcdefgh")
            Else
                _ds.Tables("settings").Rows(0)(key) = Val
            End If
            SetDir()
            saveData(Filename)
            If CreateCopy Then
                File.Copy(Filename, BkFilename, True)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub saveData(ByVal fn As String)
        Dim hasRow As Boolean = True
        ' Nothing is written when there is no table or the settings table has no row, so an empty
        ' DataSet never overwrites an existing file.
        If _ds.Tables.Count = 0 Then
            hasRow = False
        Else
            If _ds.Tables("settings").Rows.Count = 0 Then
                hasRow = False
            End If
        End If
        If Not hasRow Then Return
        _ds.WriteXml(fn)
        _ds.AcceptChanges()


    End Sub
    Private Sub ReadData(ByVal fn As String)
        Try
            Dim s As String = My.Computer.FileSystem.ReadAllText(fn)
            ' The text is turned back into a stream so the XmlReader can use the settings below,
            ' which refuse DTDs and resolve no external resources.
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(s)
            Dim stream As MemoryStream = New MemoryStream(byteArray)
            stream.Position = 0
            Dim reader As StreamReader = New StreamReader(stream)
            Dim xmlSettings As New XmlReaderSettings()
            xmlSettings.DtdProcessing = DtdProcessing.Prohibit
            xmlSettings.XmlResolver = Nothing

            ' A fresh DataSet is created so tables and columns from earlier reads don't linger. If
            ' ReadXml then throws, _ds is left empty.
            _ds = New DataSet
            _ds.ReadXml(XmlReader.Create(reader, xmlSettings))
            _ds.AcceptChanges()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SaveDBParameters()
        SaveSettings.SetSetting("server", DB_Module.server)
        SaveSettings.SetSetting("uid", DB_Module.uid)
        SaveSettings.SetSetting("pwd", DB_Module.pwd)
        SaveSettings.SetSetting("db", DB_Module.db)
        SaveSettings.SetSetting("lang", DB_Module.AppLanguage)
        ' Passing True also refreshes the backup, so these connection values become the copy that
        ' SetDir restores from.
        SaveSettings.WriteSettings(True)
    End Sub
    ''' <summary>
    ''' The language is saved by SaveDBParameters but is not read back here.
    ''' </summary>
    Public Sub ReadDBParameters()
        DB_Module.server = SaveSettings.GetSetting("server")
        DB_Module.uid = SaveSettings.GetSetting("uid")
        DB_Module.pwd = SaveSettings.GetSetting("pwd")
        DB_Module.db = SaveSettings.GetSetting("db")
    End Sub
End Module
End Namespace
