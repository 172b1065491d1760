Imports System.Net
Imports System.Net.NetworkInformation

Namespace EVLANIX.Net
    ''' <summary>
    ''' Carries one hop of a route trace to an event handler, plus a flag telling the handler
    ''' whether no more hops will follow.
    ''' </summary>
    Public Class RouteNodeFoundEventArgs
        Inherits EventArgs
        Private _isLastNode As Boolean
        Private _node As TracertNode

        ''' <summary>
        ''' Protected Friend limits construction to this assembly and derived classes; the isDone
        ''' argument becomes IsLastNode.
        ''' </summary>
        Protected Friend Sub New(ByVal node As TracertNode, ByVal isDone As Boolean)
            _node = node
            _isLastNode = isDone
        End Sub

        Public ReadOnly Property IsLastNode() As Boolean
            Get
                Return _isLastNode
            End Get
        End Property

        Public ReadOnly Property Node() As TracertNode
            Get
                Return _node
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Holds one hop's result; all three values are set once in the constructor and exposed
    ''' read-only, so a node never changes after it is made.
    ''' </summary>
    Public Class TracertNode
        Private _address As IPAddress
        Private _roundTripTime As Long
        Private _status As IPStatus

        ''' <summary>
        ''' Values are stored exactly as passed, with no checks, so a null address is kept as null.
        ''' </summary>
        Public Sub New(ByVal address As IPAddress, ByVal roundTripTime As Long, ByVal status As IPStatus)
            _address = address
            _roundTripTime = roundTripTime
            _status = status
        End Sub

        Public ReadOnly Property Address() As IPAddress
            Get
                Return _address
            End Get
        End Property

        Public ReadOnly Property RoundTripTime() As Long
            Get
                Return _roundTripTime
            End Get
        End Property

        Public ReadOnly Property Status() As IPStatus
            Get
                Return _status
            End Get
        End Property
    End Class
End Namespace
