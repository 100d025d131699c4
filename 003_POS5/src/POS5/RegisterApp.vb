Namespace POS5
' Declared for MainForm; made to work by the sign-in issue.
Public Module RegisterAppModule
    ''' <summary>
    ''' Registers the licence; True only for a key that passes LoadCache's test. No key is accepted until then.
    ''' </summary>
    Public Function RegisterApp() As Boolean
        Return False
    End Function
End Module
End Namespace
