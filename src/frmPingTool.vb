Option Strict On
Option Explicit On
Imports System.Net.NetworkInformation
Imports System.Threading

Public Class frmPingTool

    ''' <summary>
    ''' Every ping, single or repeated, goes through this one Ping object. Its PingCompleted event
    ''' is raised through the synchronization context of the UI thread that started the send, which
    ''' is why ping_PingCompleted can update controls directly. A Ping allows only one request in
    ''' flight at a time.
    ''' </summary>
    Private WithEvents ping As New System.Net.NetworkInformation.Ping
    ''' <summary>
    ''' Holds the last reply seen so that Stats can name the address the summary is for.
    ''' </summary>
    Private statsreply As System.Net.NetworkInformation.PingReply
    ''' <summary>
    ''' Holds the round-trip times of successful replies in repeated mode. Stats sorts it so that
    ''' the first and last items are the minimum and maximum, then clears it.
    ''' </summary>
    Private timearray As New List(Of Long)
    ''' <summary>
    ''' These are the repeated-mode counters, reset each time a run starts. Sent is success plus
    ''' failed. dispApproxroundtime is the sum of the round-trip times, so replies of 10, 20 and 30
    ''' ms give 60, and Stats shows an average of 20.
    ''' </summary>
    Private dispSuccesscount, dispFailedcount, dispApproxroundtime As Integer
    ''' <summary>
    ''' Holds the cleaned target host. Timer1_Tick and the DNS lookup in TimerStartStop read
    ''' it later.
    ''' </summary>
    Private str As String
    Private Sub doPingAsynch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles doPingAsynch.Click
        If pingIPAddress.Text.Trim <> "" Then
            str = pingIPAddress.Text.Trim()
            If str.StartsWith("http://") Then
                str = str.Remove(0, 7)
            ElseIf str.StartsWith("https://") Then
                str = str.Remove(0, 8)
            ElseIf str.StartsWith("ftp://") Then
                str = str.Remove(0, 6)
            End If
            If str.Contains("/") Then
                ' Everything from the first slash on is cut, the path as well as a final slash.
                str = str.Remove(str.IndexOf("/"))
            End If
            ' In repeated mode this button toggles. A click while the timer runs stops the run;
            ' otherwise the counters reset and a run starts. Exit Sub skips the sleep below.
            If pinguntillstopchk.Checked Then
                If Timer1.Enabled Then
                    TimerStartStop(0)
                Else
                    dispSuccesscount = 0
                    dispFailedcount = 0
                    dispApproxroundtime = 0
                    TimerStartStop(1)
                End If
                Exit Sub
            Else
                Timer1.Enabled = False
                ' These controls stay disabled until ShowPingResultInfo re-enables them when the
                ' reply arrives, or until a send that fails at once re-enables them below.
                doPingAsynch.Enabled = False
                pinguntillstopchk.Enabled = False
                pingresultxt.Clear()
                Try
                    ' Me is passed as the user token, but the handler never reads it.
                    ping.SendAsync(str, Me)
                Catch ex As System.Exception When TypeOf ex Is System.Net.NetworkInformation.PingException OrElse TypeOf ex Is System.Net.Sockets.SocketException
                    MessageBox.Show("The URL/IP Address is wrong or server didnt respond.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    doPingAsynch.Enabled = True
                    pinguntillstopchk.Enabled = True
                    Exit Sub
                Catch ex As System.InvalidOperationException
                    ' Ignore this exception; the operation will eventually time out.
                End Try
            End If
        Else
            MessageBox.Show("You must enter an address to ping first.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Thread.Sleep(1000)
    End Sub

    Public Sub ping_PingCompleted(ByVal sender As Object, ByVal e As System.Net.NetworkInformation.PingCompletedEventArgs) Handles ping.PingCompleted
        ' In repeated mode a cancelled request comes from SendAsyncCancel in Timer1_Tick. It is
        ' printed as a timeout and counted as lost.
        If e.Cancelled Then
            If pinguntillstopchk.Checked Then
                pingresultxt.Text &= "Request timed out." & vbNewLine
                dispFailedcount += 1
                Exit Sub
            Else
                MessageBox.Show("The ping operation was cancelled", "Canceled", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Timer1.Enabled = False
                Exit Sub
            End If
        ElseIf e.Error IsNot Nothing Then
            ' Errors are counted only in repeated mode. Control then falls through with e.Reply,
            ' which may be Nothing; both display methods handle that case.
            If pinguntillstopchk.Checked Then
                dispFailedcount += 1
            End If
        End If
        ' The timer state picks the output format. With the timer stopped, a reply gets the
        ' detailed one-shot report; with it running, a reply gets a single line.
        If Timer1.Enabled = False Then
            ShowPingResultInfo(e.Reply)
            Exit Sub
        Else
            DisplayInfo(e.Reply)

        End If
    End Sub
    ''' <summary>
    ''' A successful reply replaces the whole box with a multi-line report, while any failure is
    ''' appended. In every case the controls disabled for the send are enabled again.
    ''' </summary>
    Private Sub ShowPingResultInfo(ByVal reply As System.Net.NetworkInformation.PingReply)
        statsreply = reply
        If reply Is Nothing Then
            pingresultxt.Text &= IPStatus.DestinationHostUnreachable.ToString() & vbNewLine
            pingresultxt.Text &= "Ping was not Successfull." & vbNewLine
        Else
            Try
                If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                    Dim replydisp As New System.Text.StringBuilder
                    replydisp.Append("You pinged: " & vbTab & vbTab)
                    replydisp.AppendLine(reply.Address.ToString)
                    replydisp.Append("The status returned was: " & vbTab)
                    replydisp.AppendLine(reply.Status.ToString)
                    replydisp.Append("The roundtrip time was: " & vbTab)
                    ' The "N" format shows two decimals in the current culture, so 23 ms prints as
                    ' "23.00".
                    replydisp.AppendLine(reply.RoundtripTime.ToString("N"))
                    If Not reply.Buffer Is Nothing Then
                        replydisp.Append("The reply message was: " & vbTab)
                        replydisp.AppendLine(ConvertByteBufferToString(reply.Buffer))
                    End If
                    Dim replyoptions As PingOptions = reply.Options
                    ' IPv6 replies carry no options.
                    If replyoptions IsNot Nothing Then
                        replydisp.Append("Ttl: " & vbTab & vbTab & vbTab)
                        replydisp.AppendLine(replyoptions.Ttl.ToString)
                        replydisp.Append("Dont Fragment: " & vbTab & vbTab)
                        replydisp.AppendLine(replyoptions.DontFragment.ToString)
                    End If
                    pingresultxt.Text = replydisp.ToString

                Else
                    pingresultxt.Text &= "Ping was not Successfull." & vbNewLine & "Status Code : " & reply.Status.ToString
                End If
            Catch ex As Exception
                pingresultxt.Text &= ex.Message & vbNewLine
                pingresultxt.Text &= "Ping was not Successfull." & vbNewLine & "Status Code : " & reply.Status.ToString
            End Try
        End If

        doPingAsynch.Enabled = True
        pinguntillstopchk.Enabled = True

    End Sub
    Private Sub clearbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearbtn.Click
        pingresultxt.Clear()
    End Sub
    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub
    Private Sub frmPingTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pingIPAddress.Select()
        pingIPAddress.Focus()
    End Sub

    Private Function ConvertByteBufferToString(ByVal inputBuffer() As Byte) As String
        ' The echo payload is decoded as ASCII, so bytes above 127 appear as '?'.
        Return System.Text.Encoding.ASCII.GetString(inputBuffer, 0, inputBuffer.Length)
    End Function
    ''' <summary>
    ''' Prints one line per reply, in the style of command-line ping. Only successes add a time. A
    ''' failed status is counted as lost here; a Nothing reply is printed but counted only in
    ''' ping_PingCompleted, as an error.
    ''' </summary>
    Private Sub DisplayInfo(ByVal reply As System.Net.NetworkInformation.PingReply)
        If Not reply Is Nothing Then
            statsreply = reply
            Try
                If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                    pingresultxt.Text &= "Reply from " & reply.Address.ToString() & " : " & _
                    "Bytes=" & reply.Buffer.Length & _
                        " Time=" & reply.RoundtripTime & _
                        "ms" & If(reply.Options Is Nothing, "", " TTL=" & reply.Options.Ttl.ToString) & vbNewLine
                    timearray.Add(reply.RoundtripTime)
                    dispSuccesscount += 1
                    dispApproxroundtime += CType(reply.RoundtripTime, Integer)
                Else
                    pingresultxt.Text &= reply.Status.ToString & vbNewLine
                    dispFailedcount += 1
                End If
            Catch ex As Exception
                pingresultxt.Text &= ex.Message & vbNewLine
            End Try
        Else
            pingresultxt.Text &= IPStatus.DestinationUnreachable.ToString() & vbNewLine
        End If

        ' The timer is normally still running here, so the summary prints only if the run was
        ' stopped first.
        If Timer1.Enabled = False Then
            Stats()
        End If
        AutoScrollDown()
    End Sub

    ''' <summary>
    ''' Fires every 1500 ms. If the previous request is still pending, SendAsync throws
    ''' InvalidOperationException, which the general catch handles by cancelling that request. The
    ''' request then completes as Cancelled and is counted as lost.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ping.SendAsync(str, Me)
        Catch ex As System.Net.NetworkInformation.PingException

            MessageBox.Show("The URL/IP Address is wrong or server didnt respond.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Timer1.Stop()
        Catch ex As System.Exception
            ping.SendAsyncCancel()
        End Try
    End Sub
    ''' <summary>
    ''' State 0 stops the run and prints the summary, state 1 resolves the host and starts the run,
    ''' and any other value does nothing.
    ''' </summary>
    Private Sub TimerStartStop(ByVal state As Integer)


        If state = 0 Then
            Timer1.Stop()
            Timer1.Enabled = False
            doPingAsynch.Text = "Ping"
            Stats()
            pingresultxt.Text &= "Stopped" & vbNewLine
            AutoScrollDown()
            pinguntillstopchk.Enabled = True
        ElseIf state = 1 Then
            Try
                ' The DNS lookup runs before the timer starts. If it fails, its message replaces
                ' the box, the timer never starts and the button keeps its "Ping" text.
                Dim getdetails = System.Net.Dns.GetHostEntry(str)
                pingresultxt.Text = "Pinging " & getdetails.AddressList(0).ToString & " with 32 bytes of data:" & vbNewLine & vbNewLine
                Timer1.Enabled = True
                Timer1.Start()
                doPingAsynch.Text = "Stop"
                pinguntillstopchk.Enabled = False
            Catch ex As Exception
                pingresultxt.Text = ex.Message & "."
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The summary prints only in repeated mode and only after at least one success. For example, 3
    ''' received and 1 lost give Sent = 4 and 100 * 1 / 4 = 25% loss. The "/" operator divides as
    ''' floating point, so an average can show decimals.
    ''' </summary>
    Private Sub Stats()
        If pinguntillstopchk.Checked = True Then
            If Not statsreply Is Nothing And timearray.Count > 0 Then
                timearray.Sort()
                pingresultxt.Text &= vbNewLine & "Ping statistics for " & statsreply.Address.ToString() & " :" & vbNewLine & vbTab & "Packets: Sent = " & dispSuccesscount + dispFailedcount _
        & ", Received = " & dispSuccesscount & _
                    ",  Lost = " & dispFailedcount & " (" & 100 * dispFailedcount / (dispSuccesscount + dispFailedcount) & "% loss)" & _
                        vbNewLine & "Approximate round trip times in milli-seconds:" & vbNewLine & vbTab & "Minimum = " & timearray(0) & _
                          ", Maximum = " & timearray(timearray.Count - 1) & _
                          ", Average = " & (dispApproxroundtime / dispSuccesscount).ToString & vbNewLine
                ' Clearing the times means a second call within the same run prints nothing. The
                ' counters are reset only when the next run starts.
                timearray.Clear()
            End If
        End If

    End Sub
    Private Sub AutoScrollDown()
        ' Moves the caret to the end of the text so that ScrollToCaret brings the newest line into
        ' view.
        pingresultxt.Select(pingresultxt.TextLength, 0)
        pingresultxt.ScrollToCaret()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.Icon = frmMain.Icon
    End Sub
End Class
