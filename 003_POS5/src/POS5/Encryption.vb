Imports System.Security.Cryptography
Imports System.Text

Namespace POS5
''' <summary>
''' Hashes text with MD5: a null input is treated as empty text, its UTF-8 bytes are hashed, and
''' each of the 16 result bytes becomes two lower-case hex digits, giving 32 characters.
''' </summary>
Public Class Encryption
    ''' <summary>MD5 of the UTF-8 text as 32 lower-case hex digits.</summary>
    Public Shared Function GetMd5Hash(ByVal input As String) As String
        Using md5Hash As MD5 = MD5.Create()
            Dim data As Byte() = md5Hash.ComputeHash(Encoding.UTF8.GetBytes(If(input, "")))
            Dim sb As New StringBuilder()
            For Each b As Byte In data
                sb.Append(b.ToString("x2"))
            Next
            Return sb.ToString()
        End Using
    End Function
End Class
End Namespace
