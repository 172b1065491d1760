' Fills the two lists of the detailed-information window from one interface's data, called once
' per list by the window that owns it before the window is shown. Each value is turned into text
' by string concatenation, so booleans appear as True or False and counters as plain integers.
' Rows are only appended, never cleared, so a second call on the same window adds a second set of
' rows below the first.
Imports System.Net.NetworkInformation

''' <summary>
''' Shows one interface's IPv4 statistics and IP properties, one "Name: value" row each; filled by
''' frmCompleteInfo before it is shown.
''' </summary>
Public Class frmDetailedInfo

    ''' <summary>
    ''' Twelve fixed rows, one per counter, in the order the window lists them.
    ''' </summary>
    Friend Sub LoadIPv4InterfaceStats(ByVal stats As IPv4InterfaceStatistics)
        With statslist.Items
            .Add("Bytes Received: " & stats.BytesReceived)
            .Add("Bytes Sent: " & stats.BytesSent)
            .Add("Unicast Packets Received: " & stats.UnicastPacketsReceived)
            .Add("Unicast Packets Sent: " & stats.UnicastPacketsSent)
            .Add("Non-Unicast Packets Received: " & stats.NonUnicastPacketsReceived)
            .Add("Non-Unicast Packets Sent: " & stats.NonUnicastPacketsSent)
            .Add("Incoming Packets Discarded: " & stats.IncomingPacketsDiscarded)
            .Add("Incoming Packets With Errors: " & stats.IncomingPacketsWithErrors)
            .Add("Incoming Unknown Protocol Packets: " & stats.IncomingUnknownProtocolPackets)
            .Add("Outgoing Packets Discarded: " & stats.OutgoingPacketsDiscarded)
            .Add("Outgoing Packets With Errors: " & stats.OutgoingPacketsWithErrors)
            .Add("Output Queue Length: " & stats.OutputQueueLength)
        End With
    End Sub

    ''' <summary>
    ''' Three fixed rows come first, then one row per address in each collection, so an interface
    ''' with no gateway gets no "Gateway Address" row and one with three unicast addresses gets
    ''' three rows.
    ''' </summary>
    Friend Sub LoadIPProperties(ByVal properties As IPInterfaceProperties)
        With propertieslist.Items
            .Add("DNS Suffix: " & properties.DnsSuffix)
            .Add("DNS Enabled: " & properties.IsDnsEnabled)
            .Add("Dynamic DNS Enabled: " & properties.IsDynamicDnsEnabled)
            For Each info As UnicastIPAddressInformation In properties.UnicastAddresses
                .Add("Unicast Address: " & info.Address.ToString)
            Next
            For Each info As MulticastIPAddressInformation In properties.MulticastAddresses
                .Add("Multicast Address: " & info.Address.ToString)
            Next
            For Each info As GatewayIPAddressInformation In properties.GatewayAddresses
                .Add("Gateway Address: " & info.Address.ToString)
            Next
            ' DnsAddresses holds plain IPAddress values rather than information objects, so the
            ' address is formatted directly instead of through an Address member.
            For Each address As System.Net.IPAddress In properties.DnsAddresses
                .Add("DNS Server Address: " & address.ToString)
            Next
        End With
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = frmMain.Icon

    End Sub
End Class
