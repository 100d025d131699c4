Namespace POS5
' One entry of OnlineClass.ErrorLog: what happened (msg), where (cat), details (trace), and when.
Public Class OnlineError
    Public msg As String
    Public cat As String
    Public trace As String
    Public time As Date = Date.Now
    Public Sub New(ByVal msg As String, ByVal cat As String, ByVal trace As String)
        Me.msg = msg
        Me.cat = cat
        Me.trace = trace
    End Sub
End Class
End Namespace
