Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Reversible cipher of a string under a key, shared by POS_Backup and POS5 (settings rows, the
''' settings file's pwd, the trial record). AES-256-CBC with a key derived from the given key, a
''' random IV kept in front of the text and an HMAC over both, so that Decrypt reads back only what
''' Encrypt wrote under the same key; anything else gives "".
''' </summary>
Public Class crypt
    Private Shared ReadOnly Salt As Byte() = Encoding.UTF8.GetBytes("POS5.crypt.salt")

    Private Shared Sub DeriveKeys(ByVal key As String, ByRef aesKey As Byte(), ByRef macKey As Byte())
        Using kdf As New Rfc2898DeriveBytes(If(key, ""), Salt, 1000)
            aesKey = kdf.GetBytes(32)
            macKey = kdf.GetBytes(32)
        End Using
    End Sub

    Public Shared Function Encrypt(ByVal text As String, ByVal key As String) As String
        Dim aesKey As Byte() = Nothing, macKey As Byte() = Nothing
        DeriveKeys(key, aesKey, macKey)
        Using aes As Aes = Aes.Create()
            aes.Key = aesKey
            aes.GenerateIV()
            Dim plain As Byte() = Encoding.UTF8.GetBytes(If(text, ""))
            Dim cipher As Byte()
            Using enc As ICryptoTransform = aes.CreateEncryptor()
                cipher = enc.TransformFinalBlock(plain, 0, plain.Length)
            End Using
            Dim body As Byte() = aes.IV.Concat(cipher).ToArray()
            Using mac As New HMACSHA256(macKey)
                Return Convert.ToBase64String(body.Concat(mac.ComputeHash(body)).ToArray())
            End Using
        End Using
    End Function

    Public Shared Function Decrypt(ByVal text As String, ByVal key As String) As String
        Try
            Dim all As Byte() = Convert.FromBase64String(If(text, ""))
            If all.Length < 16 + 16 + 32 Then Return ""
            Dim aesKey As Byte() = Nothing, macKey As Byte() = Nothing
            DeriveKeys(key, aesKey, macKey)
            Dim body As Byte() = all.Take(all.Length - 32).ToArray()
            Using mac As New HMACSHA256(macKey)
                If Not mac.ComputeHash(body).SequenceEqual(all.Skip(body.Length)) Then Return ""
            End Using
            Using aes As Aes = Aes.Create()
                aes.Key = aesKey
                aes.IV = body.Take(16).ToArray()
                Using dec As ICryptoTransform = aes.CreateDecryptor()
                    Return Encoding.UTF8.GetString(dec.TransformFinalBlock(body, 16, body.Length - 16))
                End Using
            End Using
        Catch ex As FormatException
            Return ""
        End Try
    End Function
End Class
