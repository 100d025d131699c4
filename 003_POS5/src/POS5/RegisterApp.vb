Namespace POS5
Public Module RegisterAppModule
    ''' <summary>
    ''' The test LoadCache applies to setting 49: fewer than 4 ":" parts, the first decrypting (key
    ''' "abcdefgh") to SoundEx of the company name (setting 1), and with 3 parts an expiry date
    ''' (Date.ToBinary) at least a day after the server time.
    ''' </summary>
    Public Function LicenseKeyValid(ByVal key As String) As Boolean
        If key Is Nothing OrElse key.Trim = "" Then Return False
        Dim arr As String() = key.Trim.Split(New Char() {":"c})
        If arr.Length >= 4 Then Return False
        Dim sx As String = crypt.Decrypt(arr(0), "abcdefgh")
        If sx = "" OrElse sx <> SoundEx(DBSetting(1)) Then Return False
        If arr.Length = 3 Then
            Try
                If DateDiff(DateInterval.Day, myTime, Date.FromBinary(CLng(arr(2)))) < 1 Then Return False
            Catch ex As Exception
                Return False
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Asks for the licence key (GetInput) until one passes LicenseKeyValid or the user cancels; a
    ''' valid key is kept in setting 49 the way LoadCache writes it. True only then.
    ''' </summary>
    Public Function RegisterApp() As Boolean
        Dim fm As New GetInput
        fm.Text = "Register"
        fm.label1.Text = "License Key"
        fm.textBox1.Text = ""
        Do
            fm.OK = False
            fm.ShowDialog()
            If Not fm.OK Then
                fm.Dispose()
                Return False
            End If
            If LicenseKeyValid(fm.Input) Then Exit Do
            fm.Msg.Text = "Invalid Code Try again"
            fm.textBox1.SelectAll()
        Loop
        fm.Dispose()
        Return SaveLicense(fm.Input)
    End Function

    ''' <summary>Stores a key that passes LicenseKeyValid (nothing else) as setting 49.</summary>
    Public Function SaveLicense(ByVal key As String) As Boolean
        If Not LicenseKeyValid(key) Then Return False
        LicenseKey = key.Trim
        DBSetting(49, crypt.Encrypt(LicenseKey, "abcdefgh"))
        AuditLog("Registered licence")
        Return True
    End Function
End Module
End Namespace
