Imports System.Net.NetworkInformation
Imports System.Text

''' <summary>
''' Pings one host at a time and shows the reply details in the read-only results box.
''' </summary>
Public Class frmPingTool
    ''' <summary>
    ''' One Ping instance is reused, and it allows only one SendAsync in progress at a time, which
    ''' is why the button stays disabled until PingCompleted runs.
    ''' </summary>
    Private WithEvents ping As Ping

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ping = New Ping
        Me.Icon = frmMain.Icon
    End Sub

    ''' <summary>
    ''' An empty box, or one holding only spaces, sends nothing.
    ''' </summary>
    Private Sub doPingAsynch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles doPingAsynch.Click
        ' Check if the string for the IP is empty or not
        If pingIPAddress.Text.Trim().Length > 0 Then
            ' Disable the button because when you click it
            ' it's not doing a reset of the asynch ping task
            doPingAsynch.Enabled = False
            ' Create local variable
            Dim pingIp As String = pingIPAddress.Text.Trim()

            ' Special condition for the ping.SendAsync (see code after this)
            If pingIp.StartsWith("http://") Then
                ' Remove the http:// part
                pingIp = pingIp.Remove(0, 7)
            End If

            ' PingCompleted is raised on the thread that called SendAsync, here the UI thread, so
            ' the handler can set controls directly.
            Try
                ' Do the ping asynch and pass "Me" (the form) as the user state.
                ping.SendAsync(pingIp, Me)
            Catch ex As PingException
                ' If anything happened display a errormessage.
                MessageBox.Show("The URL/IP Address is wrong or server didnt respond.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' No reply will come to enable the button again.
                doPingAsynch.Enabled = True

                ' Return from this function. To get out of it.
                Return
            End Try
        Else
            ' If nothing is typed in, we notify the user.
            MessageBox.Show("You must enter an address to ping first", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Return from this function. To get out of it.
            Return
        End If

        ' This little sleep is just to make sure that the threads will
        ' be complete before doing the reset because WinForm is not thread safe.
        Threading.Thread.Sleep(1000)
    End Sub

    ''' <summary>
    ''' The ping is completed and the result will come to this method.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Sub ping_PingCompleted(ByVal sender As Object, ByVal e As Net.NetworkInformation.PingCompletedEventArgs) Handles ping.PingCompleted
        ' Do a reset of the ping button.
        doPingAsynch.Enabled = True

        ' The button is re-enabled before any check so every outcome allows another ping, and
        ' Cancelled is tested before Error and Reply.
        If e.Cancelled Then
            ' If the user canceled the operation display it.
            MessageBox.Show("The ping operation was cancelled", "Canceled", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Return from this function. To get out of it.
            Return
        End If
        ' If something works wrong somewhere or the server didnt respond.
        If e.Error IsNot Nothing Then
            ' Reaching ShowPingResultInfo needs both no cancel and no error.
            MessageBox.Show("The URL/IP Address is wrong or server didnt respond.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Return from this function. To get out of it.
            Return
        End If

        ' Show the info.
        ShowPingResultInfo(e.Reply)
    End Sub

    ''' <summary>
    ''' The reply info we got about the ping.
    ''' </summary>
    ''' <param name="reply"></param>
    Private Sub ShowPingResultInfo(ByVal reply As PingReply)
        ' If everything went fine show the info in the output window.
        If reply.Status = IPStatus.Success Then

            ' Create a new stringbuilder for address, roundtriptime and status
            Dim sb As New StringBuilder()
            ' The tab counts differ per label so that all values line up in one column.
            sb.Append("You pinged: " & vbTab & vbTab)
            sb.AppendLine(reply.Address.ToString())
            sb.Append("The status returned was: " & vbTab)
            sb.AppendLine(reply.Status.ToString())
            sb.Append("The roundtrip time was: " & vbTab)
            ' RoundtripTime is a Long in milliseconds, and "N" formats it with group separators
            ' and two decimals under the current culture, e.g. 1234 becomes "1,234.00".
            sb.AppendLine(reply.RoundtripTime.ToString("N"))

            ' If there was a reply message
            If reply.Buffer IsNot Nothing Then
                ' The buffer holds the data echoed back by the host.
                sb.Append("The reply message was: " & vbTab)
                ' The message in the Buffer are bytes so convert it to an simple string
                ' so that a user can read what it says
                sb.AppendLine(ConvertByteBufferToString(reply.Buffer))
            End If

            ' Get the ping options so we can show what ttl and fragment is.
            Dim p As PingOptions = reply.Options
            ' IPv6 replies carry no options.
            If p IsNot Nothing Then
                sb.Append("Ttl: " & vbTab & vbTab & vbTab)
                sb.AppendLine(p.Ttl.ToString())
                sb.Append("Dont Fragment: " & vbTab & vbTab)
                sb.AppendLine(p.DontFragment.ToString())
            End If

            ' Show the stringbuilder result in the outputwindow.
            pingresultxt.Text = sb.ToString()
        Else
            ' Show all other information in the output window if something fails.
            pingresultxt.Text = "Ping was not Successfull." & vbCrLf & "Status Code : " & reply.Status.ToString()
        End If
    End Sub

    ' Clear the text in the text box.
    Private Sub clearbtn_Click(sender As System.Object, e As System.EventArgs) Handles clearbtn.Click
        pingresultxt.Clear()
    End Sub

    ' Close this window
    Private Sub closebtn_Click(sender As System.Object, e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    ' When the form loads, set the focus and select the inputbox for pinging.
    Private Sub frmPingTool_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Putting the cursor here means the user can type and press Enter, which clicks
        ' doPingAsynch as the AcceptButton.
        pingIPAddress.Select()
        pingIPAddress.Focus()
    End Sub

    ''' <summary>
    ''' ASCII decoding turns any byte above 127 into "?", and an empty buffer gives an empty string.
    ''' </summary>
    Private Function ConvertByteBufferToString(ByVal inputBuffer As Byte()) As String
        ' Convert the bytes into a string.
        Return Encoding.ASCII.GetString(inputBuffer, 0, inputBuffer.Length)
    End Function
End Class
