Imports Show_My_IP.EVLANIX.Net
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Net.WebRequestMethods

''' <summary>
''' Trace Route form
''' </summary>
''' <remarks></remarks>
Public Class frmTracert
#Region " Private Members "
    ''' <summary>
    ''' Traces the route to the host typed by the user and shows one list row per hop. The Start
    ''' button passes the input through CheckURL, hands the result to the Tracert instance and
    ''' starts the trace. Tracert then raises RouteNodeFound for each hop and Done at the end; the
    ''' handlers for both are attached once, in the constructor. Each hop row gets its host name
    ''' later, from an asynchronous reverse DNS lookup. The hop counter is shared by the start, hop
    ''' and clear handlers.
    ''' </summary>
    Private routeTracer As Tracert
    Private item As ListViewItem
    Private selitem As ListViewItem
    Private hostNameItem As ListViewItem.ListViewSubItem
    Private hops As Integer = 0
    Private str As String
#End Region
    ''' <summary>
    ''' Confirms the user input is valid.
    ''' </summary>
    ''' <returns>True if the input is good.</returns>
    ''' <remarks></remarks>
    Private Function CheckURL() As Boolean
        str = hostnametxt.Text.Trim()
        If str = "" Then
            MessageBox.Show("Please enter the URL.", "URL Empty", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            If str.StartsWith("http://") Then
                str = str.Remove(0, 7)
            ElseIf str.StartsWith("https://") Then
                str = str.Remove(0, 8)
            ElseIf str.StartsWith("ftp://") Then
                str = str.Remove(0, 6)
            End If
            If str.Contains("/") Then
                str = str.Remove(str.IndexOf("/"))
            End If

        End If
        Return True
    End Function

    Private Sub startbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles startbtn.Click
        If CheckURL() = False Then
            Exit Sub
        End If
        ' The hop counter restarts so that the first hop of a new trace is numbered 1.
        hops = 0
        Try
            routeTracer.HostNameOrAddress = str
            LV1.Items.Clear()
            selitem = Nothing
            routeTracer.Trace(timeouttxt.Text.Trim, maxhopstxt.Text.Trim)
            ' Start stays disabled until tracert_Done enables it again. If Trace throws, this line
            ' is skipped and the button stays enabled.
            startbtn.Enabled = False
        Catch ex As SocketException
            MessageBox.Show(ex.Message + ".", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub



    Private Delegate Sub ThreadSwitch(ByVal ar As IAsyncResult)
    Private delg As ThreadSwitch
    ''' <summary>
    ''' The delegate is invoked directly, so CallBackHost runs on the thread that completes the
    ''' lookup and sets the name cell through Invoke, on the thread that owns the list. A
    ''' SocketException from a failed lookup is only logged, and the name cell stays as it was.
    ''' </summary>
    Private Sub OnGetHostEntry(ByVal ar As IAsyncResult)
        Try
            delg = New ThreadSwitch(AddressOf CallBackHost)
            delg.Invoke(ar)
        Catch ex As SocketException
            Trace.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub CallBackHost(ByVal ar As IAsyncResult)
        ' The sub-item passed as the lookup state is the same object already placed in the row, so
        ' setting its text updates that cell.
        Dim hostName As String = Dns.EndGetHostEntry(ar).HostName
        Me.Invoke(New MethodInvoker(Sub() CType(ar.AsyncState, ListViewItem.ListViewSubItem).Text = hostName))
    End Sub

    Private Sub tracert_RouteNodeFound(ByVal sender As Object, ByVal e As RouteNodeFoundEventArgs)
        hops += 1
        item = New ListViewItem
        ' Sub-items are added in a fixed order: hop, address, name, time. The copy handler reads
        ' them by these indexes.
        item.Text = hops
        item.SubItems.Add(e.Node.Address.ToString)
        hostNameItem = New ListViewItem.ListViewSubItem
        If e.Node.Status = IPStatus.Success Then
            ' A reverse lookup is started only for hops that replied with Success.
            Dns.BeginGetHostEntry(e.Node.Address, AddressOf Me.OnGetHostEntry, hostNameItem)
        End If
        item.SubItems.Add(IIf(e.Node.Status = IPStatus.TimedOut, "Request timed out.", hostNameItem))
        item.SubItems.Add(IIf(e.Node.Status = IPStatus.Success, e.Node.RoundTripTime.ToString, "*"))
        LV1.Items.Add(item)
        LV1.EnsureVisible(LV1.Items.Count - 1)
    End Sub

    Private Sub tracert_Done(ByVal sender As Object, ByVal e As EventArgs)
        startbtn.Enabled = True
        LV1.Items.Add(String.Empty)
        item = New ListViewItem
        ' Neither the blank row nor the completion row has four cells, so the copy button ignores
        ' them.
        item.SubItems.Add("Trace Complete.")
        LV1.Items.Add(item)
        LV1.EnsureVisible(LV1.Items.Count - 1)
    End Sub

#Region " Trace Copy "

    Private Sub LV1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles LV1.ItemSelectionChanged
        ' Stores the item just selected; a deselected item leaves nothing to copy.
        If e.IsSelected Then selitem = e.Item Else selitem = Nothing
    End Sub

    Private Sub copybtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copybtn.Click
        If Not selitem Is Nothing AndAlso selitem.SubItems.Count > 3 Then
            With selitem
                My.Computer.Clipboard.SetText("Hop:" + .Text + ";HostIP:" + .SubItems(1).Text + ";HostName:" + .SubItems(2).Text + ";Time:" + .SubItems(3).Text)
            End With
        End If
    End Sub

#End Region

#Region " Form Start "


    Public Sub New()
        InitializeComponent()
        Me.Icon = frmMain.Icon
        notelbl2.Text = "1) The traceroute results can be inaccurate." & vbCrLf & "2) Try multiple times."
        routeTracer = New Tracert()
        AddHandler routeTracer.Done, AddressOf tracert_Done
        AddHandler routeTracer.RouteNodeFound, AddressOf tracert_RouteNodeFound
    End Sub
#End Region

#Region " Form Close"

    Private Sub clearbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearbtn.Click
        hops = 0
        LV1.Items.Clear()
        selitem = Nothing
    End Sub

#End Region


End Class
