' Converts between JSON text and .NET objects. Decode is a recursive-descent parser: every parse
' routine shares the fields str and i, starts at i, consumes its own construct and leaves i just
' past it, while charAt returns an empty string past the end so scanning loops stop or raise an
' error there. Objects come back as Hashtable, arrays as List(Of Object), strings as String,
' numbers as Decimal, true/false as Boolean and null as Nothing. Encode stores the indent width in
' mult and then JsonEncode walks lists, dictionaries and DataTables recursively, escaping strings
' through StripStr. JSON_str is a separate escaping helper that adds no quotes.
Imports System.Text

Namespace POS5
Public Class JSON
    ' === JSON DECODE ===

    Dim str As String
    ''' <summary>
    ''' Read position in str, shared by all decode routines; Decode resets it to 0 before each
    ''' parse.
    ''' </summary>
    Dim i As Integer = 0


    ''' <summary>
    ''' Only an object or array is accepted at the top level; any other first character returns
    ''' Nothing. Text after the closing bracket or brace is not examined.
    ''' </summary>
    Public Function Decode(ByVal Json_string As String) As Object
        str = Json_string
        i = 0

        skipWhiteSpace()

        If charAt(i) = "{" Then
            Return parseObject()
        ElseIf charAt(i) = "[" Then
            Return parseArray()
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing unless the cursor is on "{"; on success the cursor is left just after the
    ''' matching "}". "{}" gives an empty Hashtable.
    ''' </summary>
    Private Function parseObject() As Hashtable
        If charAt(i) = "{" Then
            Dim obj As New Hashtable()
            Dim inParse As Boolean

            i += 1
            skipWhiteSpace()
            inParse = True

            ' If input ends early, charAt gives "" which never equals "}", so the loop goes on
            ' until eatComma or parseString throws instead of looping forever.
            While charAt(i) <> "}"
                ' inParse is True only before the first member, so a comma is required before
                ' every later member. With a trailing comma such as {"a":1,} the parseString call
                ' meets "}" and throws "String expected".
                If Not inParse Then
                    eatComma()
                    skipWhiteSpace()
                End If

                Dim key As String = parseString()
                skipWhiteSpace()
                eatColon()
                skipWhiteSpace()
                Dim value As Object = parseValue()
                ' Hashtable.Add throws on a key that is already present, so a repeated key fails
                ' the whole decode.
                obj.Add(key, value)

                inParse = False
                skipWhiteSpace()
            End While

            ' Steps past the closing "}" so the caller resumes on the next character.
            i += 1

            Return obj
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same shape as parseObject but with values only. In [1,] the value after the comma starts at
    ''' "]", which falls through to parseNumber, consumes nothing and throws "Invalid JSON string".
    ''' </summary>
    Private Function parseArray() As List(Of Object)
        If charAt(i) = "[" Then
            Dim arr As New List(Of Object)()
            Dim inParse As Boolean

            i += 1
            skipWhiteSpace()
            inParse = True

            While charAt(i) <> "]"
                If Not inParse Then
                    eatComma()
                    skipWhiteSpace()
                End If

                Dim value As Object = parseValue()
                arr.Add(value)

                inParse = False
                skipWhiteSpace()
            End While

            i += 1

            Return arr
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Expects the cursor on the opening quote and leaves it after the closing one. Each escape
    ''' branch moves i onto the escape letter, and the common i += 1 at the loop end then moves past
    ''' it.
    ''' </summary>
    Private Function parseString() As String
        If charAt(i) = """" Then
            Dim sb As StringBuilder

            i += 1
            sb = New StringBuilder()

            While charAt(i) <> """"
                ' charAt returns "" only past the end of str, so an unterminated string stops
                ' here.
                If charAt(i) = "" Then Throw New Exception("Expected '""' at position " & i)
                If charAt(i) = "\" Then
                    Dim escaped As String = charAt(i + 1)
                    Select Case escaped
                        ' \b and \f are consumed but add nothing to the result.
                        Case "b"
                            i += 1
                        Case "f"
                            i += 1
                        Case "n"
                            sb.Append(vbLf)
                            i += 1
                        Case "r"
                            sb.Append(vbCr)
                            i += 1
                        Case "t"
                            sb.Append(vbTab)
                            i += 1
                        Case """", "\", "/"
                            sb.Append(escaped)
                            i += 1
                        Case "u"
                            If isHexadecimal(charAt(i + 2)) AndAlso isHexadecimal(charAt(i + 3)) AndAlso isHexadecimal(charAt(i + 4)) AndAlso isHexadecimal(charAt(i + 5)) Then
                                Dim uStr As String = str.Substring(i + 2, 4)
                                Dim theUInt As UInteger = Convert.ToUInt32(uStr, 16)
                                sb.Append(Convert.ToChar(theUInt))
                                i += 5
                            End If
                    End Select
                Else
                    sb.Append(charAt(i))
                End If

                i += 1
            End While

            i += 1

            Return sb.ToString()
        Else
            Throw New Exception("String expected at position " & i)
        End If
    End Function

    ''' <summary>
    ''' The first character is lowered, so T, F and N also reach the keyword branches, which compare
    ''' case-insensitively.
    ''' </summary>
    Private Function parseValue() As Object
        Dim value As Object = Nothing

        skipWhiteSpace()
        Select Case charAt(i).ToLower()
            Case "{"
                value = parseObject()
            Case "["
                value = parseArray()
            Case """"
                value = parseString()
            Case "f"
                value = parseKeyword("false", False)
            Case "t"
                value = parseKeyword("true", True)
            Case "n"
                value = parseKeyword("null", Nothing)
            ' Any other character is treated as the start of a number; if none can be read,
            ' parseNumber throws.
            Case Else
                value = parseNumber()
        End Select
        skipWhiteSpace()

        Return value
    End Function

    ''' <summary>
    ''' Skips space, CR, LF and tab; stops at end of input because "" matches none of them.
    ''' </summary>
    Private Sub skipWhiteSpace()
        Dim str As String = charAt(i)

        While str = " " OrElse str = vbCrLf OrElse str = vbCr OrElse str = vbLf OrElse str = vbTab
            i += 1
            str = charAt(i)
        End While
    End Sub

    Private Sub eatComma()
        If charAt(i) = "," Then
            i += 1
        Else
            Throw New Exception("Expected ',' at position " & i)
        End If
    End Sub

    Private Sub eatColon()
        If charAt(i) = ":" Then
            i += 1
        Else
            Throw New Exception("Expected ':' at position " & i)
        End If
    End Sub

    ''' <summary>
    ''' Returns the single character at index as a string, or "" when index is at or past the end,
    ''' so callers can probe ahead (i + 1 through i + 5) without bounds checks.
    ''' </summary>
    Private Function charAt(ByVal index As Integer) As String
        Dim ch As String = ""

        If index < str.Length Then ch = str(index)

        Return ch
    End Function

    Private Function parseKeyword(ByVal name As String, ByVal value As Object) As Object
        ' The strict less-than needs at least one character after the keyword, e.g. in [true] the
        ' "]" satisfies it. Only the keyword's length is compared, so whatever follows is checked
        ' by the caller.
        If (i + name.Length) < str.Length AndAlso String.Compare(str.Substring(i, name.Length), name, True) = 0 Then
            i += name.Length

            Return value
        Else
            Throw New Exception("Keywork '" & name & "' expected as position " & i)
        End If
    End Function

    Private Function isHexadecimal(ByVal ch As String) As Boolean
        If (ch >= "0" And ch <= "9") OrElse (ch.ToLower() >= "a" And ch.ToLower() <= "f") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Scans the longest run matching optional "-", digits, optional "." with digits, and optional
    ''' e/E with optional sign and digits, then parses that text. Worked case: "-12.5e-1" is
    ''' consumed whole and returns -1.25.
    ''' </summary>
    Private Function parseNumber() As Object
        Dim startPos As Integer = i
        Dim numStr As String = ""
        Dim theDecimal As Decimal

        If charAt(i) = "-" Then
            i += 1
        End If

        ' An empty string compares below "0", so end of input ends each digit run.
        While charAt(i) >= "0" AndAlso charAt(i) <= "9"
            i += 1
        End While

        ' Decimal
        If charAt(i) = "." Then
            i += 1

            While charAt(i) >= "0" AndAlso charAt(i) <= "9"
                i += 1
            End While
        End If

        ' Exponent
        If charAt(i).ToLower() = "e" Then
            i += 1

            If charAt(i) = "+" OrElse charAt(i) = "-" Then
                i += 1
            End If

            While charAt(i) >= "0" AndAlso charAt(i) <= "9"
                i += 1
            End While
        End If

        ' Nothing was consumed, e.g. the value starts with "x" or "]".
        If i > startPos Then
            numStr = str.Substring(startPos, i - startPos)
        Else
            Throw New Exception("Invalid JSON string")
        End If

        ' Read with a point for decimals whatever the culture, and with an exponent, so 1.5e3 gives
        ' 1500. A lone "-" gives Nothing.
        If Decimal.TryParse(numStr, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, theDecimal) Then
            Return theDecimal
        Else
            Return Nothing
        End If
    End Function

    ' === JSON ENCODE ===

    Dim mult As Integer = 0
    Dim urlEncodeString As Boolean = False

    ''' <summary>
    ''' spaceTabs is the number of spaces per nesting level, kept in mult for the whole recursive
    ''' walk; encoding starts at level 0.
    ''' </summary>
    Public Function Encode(ByVal obj As Object, Optional ByVal spaceTabs As Integer = 3, Optional ByVal _urlEncode As Boolean = False) As String
        mult = spaceTabs
        urlEncodeString = _urlEncode
        Return JsonEncode(obj)
    End Function

    ''' <summary>
    ''' spaceTabs here is the nesting depth, not a width. A Nothing argument returns an empty
    ''' string.
    ''' </summary>
    Private Function JsonEncode(ByVal obj As Object, Optional ByVal spaceTabs As Integer = 0) As String
        Dim json As New System.Text.StringBuilder
        If obj IsNot Nothing Then
            If TypeOf obj Is Collections.IList Then
                json.Append("[")
                ' count and indexing are late-bound calls on Object, so this relies on Option
                ' Strict being off.
                For l As Integer = 0 To obj.count - 1
                    Dim o As Object = obj(l)
                    If o Is Nothing Then
                        json.Append("null")
                    Else
                    Select Case o.GetType()
                        Case GetType(String)
                            json.Append("""" & StripStr(o) & """")
                        Case Else
                            If IsObject(o) Then
                                json.Append(JsonEncode(o, spaceTabs + 1))
                            Else
                                json.Append(JsonScalar(o))
                            End If
                    End Select
                    End If
                    If l < obj.count - 1 Then json.Append(",")
                Next
                json.Append("]")
            ElseIf TypeOf obj Is Collections.IDictionary Then
                json.Append("{")
                json.AppendLine()
                ' Keys are copied out and reversed, so entries are written in the opposite order
                ' to the dictionary's enumeration; for a Hashtable that order is not the insertion
                ' order. Each key is read as String, so a key of another type throws on the cast.
                Dim reverse As New ArrayList
                For Each item As String In obj.keys
                    reverse.Add(item)
                Next
                reverse.Reverse()
                Dim it As Integer = 0

                For Each item As String In reverse
                    ' Indent is mult times depth: with mult 3, a dictionary at depth 1 writes each
                    ' entry and its closing brace after 3 spaces, and one at depth 0 writes them
                    ' with none.
                    json.Append(" "c, mult * spaceTabs)
                    json.Append("""" & item & """: ")
                    If obj(item) Is Nothing Then
                        json.Append("null")
                    Else
                        Select Case obj(item).GetType
                            Case GetType(String)
                                json.Append("""" & StripStr(obj(item)) & """")
                            Case Else
                                If IsObject(obj(item)) Then
                                    json.Append(JsonEncode(obj(item), spaceTabs + 1))
                                Else
                                    json.Append(JsonScalar(obj(item)))
                                End If
                        End Select
                    End If

                    it += 1
                    ' it counts written entries, so every entry but the last gets a comma.
                    If it < obj.count Then json.Append(",")
                    json.AppendLine()
                Next
                json.Append(" "c, mult * spaceTabs)
                json.Append("}")
            ElseIf TypeOf obj Is DataTable Then
                ' Each row becomes an object of "column" : value pairs, and the rows form one
                ' array.
                Dim d As DataTable = CType(obj, DataTable)
                json.Append("[")
                For i As Integer = 0 To d.Rows.Count - 1
                    If i > 0 Then
                        json.Append(", ")
                    End If
                    json.Append("{ ")
                    For j As Integer = 0 To d.Columns.Count - 1
                        If j > 0 Then
                            json.Append(" , ")
                        End If

                        Dim value As String = ""

                        If Not ((d.Rows(i)(j)) Is DBNull.Value) Then
                            Dim s As String = d.Columns(j).DataType.ToString()
                            ' DataType names look like "System.Int32"; dropping the first seven
                            ' characters and lowering gives keys such as "int32" or "byte[]".
                            s = s.Substring(7).ToLower() ' cut System. from "System.Type"

                            Dim stb As New StringBuilder

                            Select Case s
                                Case "string", "char"
                                    value = d.Rows(i)(j).ToString
                                    value = StripStr(value)
                                    stb.Append("""")
                                    stb.Append(value)
                                    stb.Append("""")
                                    value = stb.ToString()
                                Case "byte", "sbyte", "uint16", "uint32", "uint64", "int16", "int32", "int64"
                                    value = d.Rows(i)(j).ToString
                                Case "decimal", "double", "single"
                                    value = d.Rows(i)(j).ToString
                                    ' Current-culture ToString may use a comma for decimals, e.g.
                                    ' "1,5", which is turned into "1.5".
                                    value = value.Replace(",", ".")
                                    stb.Append(value)
                                Case "boolean"
                                    ' Booleans from a DataTable are written as 1 or 0, unlike
                                    ' JsonScalar, which writes true or false.
                                    value = IIf(CBool(d.Rows(i)(j)), "1", "0")
                                Case "datetime"
                                    stb.Append("""")
                                    stb.Append(Format(d.Rows(i)(j), "yyyy-MM-dd HH:mm:ss"))
                                    stb.Append("""")
                                    value = stb.ToString()
                                Case "timespan"
                                    Dim ts As TimeSpan
                                    stb.Append("""")
                                    ts = DirectCast(d.Rows(i)(j), TimeSpan)
                                    ' Days appear only when positive, as two digits and a space,
                                    ' e.g. 1 day 2:03:04 gives "01 02:03:04".
                                    If ts.Days > 0 Then
                                        stb.Append(Format(ts.Days, "00 "))
                                    End If
                                    stb.Append(Format(ts.Hours, "00") & ":")
                                    stb.Append(Format(ts.Minutes, "00") & ":")
                                    stb.Append(Format(ts.Seconds, "00"))
                                    stb.Append("""")
                                    value = stb.ToString()
                                Case "date"
                                    value = """" & Format(d.Rows(i)(j), "yyyy-MM-dd") & """"
                                ' Written as a quoted string of "0x" followed by lowercase hex
                                ' with the separators removed, e.g. bytes 171 and 1 give "0xab01".
                                Case "byte[]"
                                    stb.Append("""")
                                    stb.Append("0x")
                                    stb.Append([BitConverter].ToString(DirectCast(d.Rows(i)(j), Byte())).Replace("-", "").ToLower())
                                    stb.Append("""")
                                    value = stb.ToString()
                                ' Any other column type is written from ToString without quotes.
                                Case Else
                                    value = d.Rows(i)(j).ToString
                            End Select

                            json.Append("""" & d.Columns(j).ColumnName & """ : " & value & " ")
                        Else
                            ' A DBNull cell becomes JSON null.
                            json.Append("""" & d.Columns(j).ColumnName & """ : null ")
                        End If
                    Next
                    json.Append(" }")
                Next
                json.Append(" ]")
            Else
                ' An unsupported type shows a message box and contributes an empty string to the
                ' output.
                MsgBox("Error: unrecognized objects")
            End If
        End If
        Return json.ToString
    End Function

    ''' <summary>A number or flag as JSON writes it: a point for decimals, true or false.</summary>
    Private Function JsonScalar(ByVal obj As Object) As String
        ' Boolean.ToString gives "True" or "False", lowered here to JSON's true and false.
        If TypeOf obj Is Boolean Then Return obj.ToString.ToLower
        Return Convert.ToString(obj, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' These three kinds are encoded recursively one level deeper; every other non-string value
    ''' goes through JsonScalar.
    ''' </summary>
    Private Function IsObject(ByVal obj As Object) As Boolean
        If TypeOf obj Is Collections.IList OrElse TypeOf obj Is Collections.IDictionary OrElse TypeOf obj Is DataTable Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Escapes backslash, quote, CR, LF and tab; other characters below &amp;H80 are copied
    ''' unchanged. The caller adds the surrounding quotes.
    ''' </summary>
    Private Function StripStr(str As String) As String
        Dim result As New StringBuilder

        For Each c As Char In str
            If AscW(c) < &H80 Then
                Select Case c
                    Case "\"c
                        result.Append("\\")
                        Exit Select
                    Case """"c
                        result.Append("\""")
                        Exit Select
                    Case ControlChars.Cr
                        result.Append("\r")
                        Exit Select
                    Case ControlChars.Lf
                        result.Append("\n")
                        Exit Select
                    Case ControlChars.Tab
                        result.Append("\t")
                        Exit Select
                    Case Else
                        result.Append(c)
                        Exit Select
                End Select
            Else ' above &H7F -> encode to make web secure
                result.Append("\u" & AscW(c).ToString("x4"))
            End If
        Next

        Return result.ToString()
    End Function

    Public Function JSON_str(str As String) As String
        Dim escapeList As String = "\u0000|\u0001|\u0002|\u0003|\u0004|\u0005|\u0006|\u0007|\b|\t|\n|\u000B|\f|\r|\u000E|\u000F|\u0010|\u0011|\u0012|\u0013|\u0014|\u0015|\u0016|\u0017|\u0018|\u0019|\u001A|\u001B|\u001C|\u001D|\u001E|\u001F"
        ' escapes(n) holds the escape for control code n, so code 10 gives \n.
        Dim escapes() As String = escapeList.Split("|"c)
        Dim sb As New StringBuilder
        For i As Integer = 0 To str.Length - 1
            Dim code As Integer = AscW(str.Chars(i))
            ' Codes 32 to 159 are copied unchanged, and so are the quote and the backslash, which
            ' fall in that range.
            If code >= 32 And code < 160 Then
                sb.Append(ChrW(code))
            ElseIf code >= 0 And code < 32 Then
                sb.Append(escapes(code))
            Else
                sb.Append("\u" & Right("0000" & Hex(code), 4))
            End If
        Next
        Return sb.ToString()
    End Function


End Class
End Namespace
