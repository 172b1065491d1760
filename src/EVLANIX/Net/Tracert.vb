Imports System.ComponentModel
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Threading

Namespace EVLANIX.Net
    ''' <summary>
    ''' Traces the route to HostNameOrAddress with ICMP echoes of TTL 1, 2, 3 ...; each hop is
    ''' reported through RouteNodeFound and the end of the trace through Done, both on the thread
    ''' that called Trace.
    ''' </summary>
    Public Class Tracert
        Private _hostNameOrAddress As String

        Public Event RouteNodeFound As EventHandler(Of RouteNodeFoundEventArgs)
        Public Event Done As EventHandler

        Public Property HostNameOrAddress() As String
            Get
                Return _hostNameOrAddress
            End Get
            Set(ByVal value As String)
                _hostNameOrAddress = value
            End Set
        End Property

        ''' <summary>
        ''' Resolves the host on the calling thread, so that a host that cannot be resolved raises
        ''' its SocketException to the caller, then sends the echoes on a worker thread and returns.
        ''' </summary>
        Public Sub Trace(ByVal timeout As Integer, ByVal maxHops As Integer)
            Dim destination As IPAddress = Dns.GetHostAddresses(_hostNameOrAddress)(0)
            Dim operation As AsyncOperation = AsyncOperationManager.CreateOperation(Nothing)
            ThreadPool.QueueUserWorkItem(Sub() SendEchoes(destination, timeout, maxHops, operation))
        End Sub

        Private Sub SendEchoes(ByVal destination As IPAddress, ByVal timeout As Integer, ByVal maxHops As Integer, ByVal operation As AsyncOperation)
            Using echo As New Ping
                For ttl As Integer = 1 To maxHops
                    Dim reply As PingReply = echo.Send(destination, timeout, New Byte(31) {}, New PingOptions(ttl, True))
                    Dim isLast As Boolean = reply.Status = IPStatus.Success OrElse ttl = maxHops
                    ' A hop that did not answer has no address; IPAddress.Any stands in for it.
                    Dim node As New TracertNode(If(reply.Address, IPAddress.Any), reply.RoundtripTime, reply.Status)
                    operation.Post(Sub(args) RaiseEvent RouteNodeFound(Me, CType(args, RouteNodeFoundEventArgs)), New RouteNodeFoundEventArgs(node, isLast))
                    If isLast Then Exit For
                Next
            End Using
            operation.PostOperationCompleted(Sub() RaiseEvent Done(Me, EventArgs.Empty), Nothing)
        End Sub
    End Class
End Namespace
