' Stand-in for RemoteQuery.QueryServer, the outside component POS5 starts on port 8052 once the
' database is reachable (MainForm.CheckOnlineTick) and closes when the program ends
' (MainForm.MainFormFormClosing). Its own code and protocol are not available, so this one only
' holds the port: it listens on 127.0.0.1, accepts each connection and closes it, until CloseServer.
Imports System.Net
Imports System.Net.Sockets

Namespace RemoteQuery
    Public Class QueryServer
        Public Shared POS_server_running As Boolean = False
        Private Shared listener As TcpListener

        Public Shared Sub start(ByVal port As Integer)
            If POS_server_running Then Return
            Try
                listener = New TcpListener(IPAddress.Loopback, port)
                listener.Start()
                POS_server_running = True
                listener.BeginAcceptTcpClient(AddressOf Accepted, listener)
            Catch ex As SocketException
                listener = Nothing
                POS_server_running = False
            End Try
        End Sub

        Private Shared Sub Accepted(ByVal ar As IAsyncResult)
            Dim l As TcpListener = CType(ar.AsyncState, TcpListener)
            Try
                l.EndAcceptTcpClient(ar).Close()
                l.BeginAcceptTcpClient(AddressOf Accepted, l)
            Catch ex As ObjectDisposedException
            Catch ex As SocketException
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Public Shared Sub CloseServer()
            If listener IsNot Nothing Then listener.Stop()
            listener = Nothing
            POS_server_running = False
        End Sub
    End Class
End Namespace
