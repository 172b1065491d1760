' These tests drive each network tool window of the program the way a user would: a window is
' opened from the main window's menu, its boxes are filled, and its buttons are pressed, all on
' the shared UI thread. Steps that finish at once run through OnUi and assert directly. A click
' that opens a modal message box or file dialog is posted with PostUi instead, because it blocks
' the UI thread until answered; AnswerMessageBox or AnswerFileDialog then answers it from the test
' thread. Open waits for any such modal to return before it opens the next window.
Imports System.Net
Imports System.Net.NetworkInformation

<Collection("Program")>
Public Class ToolTests
    ''' <summary>A name that fails to resolve on this machine alone: its 70-letter label is refused before any query goes out.</summary>
    Friend Shared ReadOnly Unresolvable As String = New String("a"c, 70) & ".example"

    ''' <summary>Presses a Save button, answers its file dialog with a new file and returns what was written.</summary>
    Private Shared Function SaveThrough(ByVal save As Button) As String
        ' A GUID name in the temp folder cannot already exist, so File.Exists below becomes true
        ' only after the program has written the report.
        Dim report As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        ' The click opens a modal save dialog, which keeps the step from ending, so OnUi would
        ' wait its full minute; posting it lets AnswerFileDialog find and answer the dialog.
        PostUi(Sub() save.PerformClick())
        AnswerFileDialog(report)
        ' The report is waited for rather than read at once, so a write that lands after the
        ' dialog closes is still seen.
        WaitUntil(Function() File.Exists(report))
        Return File.ReadAllText(report)
    End Function

    <Fact>
    Public Sub CompleteInfoListsLoCopiesSavesAndShowsDetails()
        ' The menu item is passed as a function so that Forms.frmMain is read on the UI thread.
        Dim info As frmCompleteInfo = Open(Of frmCompleteInfo)(Function() Forms.frmMain.CompleteNetworkInformationToolToolStripMenuItem)
        OnUi(Sub()
                 ' The loopback interface "lo" is chosen among the children of the first root
                 ' node; Single fails the test if there is none or more than one.
                 info.infoTree.SelectedNode = info.infoTree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "lo")
                 info.copybtn.PerformClick()
                 Assert.Equal("lo", Clipboard.GetText())
             End Sub)
        Assert.Contains("lo" & vbCrLf & "Description: ", SaveThrough(info.savebtn))

        ' Both ways of reaching the details window are tried in turn: the button, and a
        ' left-button double click raised by calling the tree's protected OnNodeMouseDoubleClick
        ' for the selected node.
        For Each showDetails As Action In {Sub() info.ShowInterfaceDetails.PerformClick(),
                                           Sub() CallPrivate(info.infoTree, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(info.infoTree.SelectedNode, MouseButtons.Left, 2, 0, 0))}
            PostUi(showDetails)
            Dim details As frmDetailedInfo = CType(WaitForForm(Function(f) TypeOf f Is frmDetailedInfo), frmDetailedInfo)
            OnUi(Sub()
                     Assert.Contains("Unicast Address: 127.0.0.1", details.propertieslist.Items.Cast(Of String)())
                     Assert.Contains(details.statslist.Items.Cast(Of String)(), Function(row) row.StartsWith("Bytes Received: "))
                     details.closebtn.PerformClick()
                 End Sub)
            ' Waiting for the window to hide means the next round's WaitForForm, which accepts
            ' only visible windows, cannot return this same window again.
            WaitUntil(Function() Not details.Visible)
        Next
        OnUi(Sub() info.closebtn.PerformClick())
    End Sub

    <Fact>
    Public Sub ResolverTurnsHostsIntoAddressesAndBack()
        Dim resolver As frmResolver = Open(Of frmResolver)(Function() Forms.frmMain.IPAddressResolverToolStripMenuItem)
        OnUi(Sub()
                 resolver.urltxt.Text = "localhost"
                 resolver.getipbtn.PerformClick()
                 ' One host gives its bare address followed by CRLF, without any numbering.
                 Assert.Equal("127.0.0.1" & vbCrLf, resolver.resolvediptxt.Text)
                 ' A line typed into a text box here ends in vbLf alone.
                 resolver.resolvediptxt.Text = "127.0.0.1" & vbLf & "127.0.0.1"
                 resolver.geturlbtn.PerformClick()
                 Assert.Equal("localhost" & vbCrLf & "localhost" & vbCrLf, resolver.urltxt.Text)
                 resolver.urltxt.Text = "localhost" & vbLf & Unresolvable
                 resolver.getipbtn.PerformClick()
                 ' With more than one line, each result is numbered "n)  " with two spaces, and a
                 ' failed lookup puts its message on its own numbered line without stopping the
                 ' others.
                 Assert.Equal("1)  127.0.0.1" & vbCrLf & "2)  No such host is known." & vbCrLf, resolver.resolvediptxt.Text)
                 ' Spaces round a line and a path after the host are cut; Get URL reads the numbered lines.
                 resolver.urltxt.Text = " localhost " & vbLf & "http://localhost/path/x"
                 resolver.getipbtn.PerformClick()
                 Assert.Equal("1)  127.0.0.1" & vbCrLf & "2)  127.0.0.1" & vbCrLf, resolver.resolvediptxt.Text)
                 resolver.geturlbtn.PerformClick()
                 Assert.Equal("localhost" & vbCrLf & "localhost" & vbCrLf, resolver.urltxt.Text)
                 resolver.clearbtn.PerformClick()
                 resolver.urltxt.Text = Unresolvable
             End Sub)
        ' A single unresolvable name raises an error box instead of writing a line;
        ' AnswerMessageBox presses OK and returns it as "caption: text".
        PostUi(Sub() resolver.getipbtn.PerformClick())
        Assert.StartsWith("Error: ", AnswerMessageBox())
        OnUi(Sub() resolver.urltxt.Text = "")
        PostUi(Sub() resolver.getipbtn.PerformClick())
        Assert.Equal("URL Empty: URL text is empty.", AnswerMessageBox())
        PostUi(Sub() resolver.geturlbtn.PerformClick())
        Assert.Equal("IP Address Empty: IP Address text is empty.", AnswerMessageBox())
        OnUi(Sub() resolver.exitbtn.PerformClick())
    End Sub

    <Fact>
    Public Sub MacViewerListsAdaptersCopiesSavesAndClears()
        Dim viewer As frmMACviewer = Open(Of frmMACviewer)(Function() Forms.frmMain.MACAddressViewerToolStripMenuItem)
        OnUi(Sub()
                 ' The host name is filled in when the window opens, before Search is pressed.
                 Assert.Equal(Dns.GetHostName(), viewer.hostnametxt.Text)
                 viewer.searchbtn.PerformClick()
                 Assert.Contains("Name : " & vbTab & " lo" & vbCrLf, viewer.tb1.Text)
                 Assert.Contains("IP Address : " & vbTab & " 127.0.0.1" & vbCrLf, viewer.tb1.Text)
                 Assert.Equal(CStr(NetworkInterface.GetAllNetworkInterfaces().Length), viewer.netadapttxt.Text)
                 viewer.tb1.Select(viewer.tb1.Text.IndexOf("127.0.0.1"), 9)
                 viewer.copybtn.PerformClick()
                 Assert.Equal("127.0.0.1", Clipboard.GetText())
             End Sub)
        Dim report As String = SaveThrough(viewer.saveinfobtn)
        Assert.Contains(" - " & Dns.GetHostName() & vbCrLf, report)
        Assert.Contains("IP Address : " & vbTab & " 127.0.0.1", report)
        OnUi(Sub()
                 viewer.clearbtn.PerformClick()
                 Assert.Equal("", viewer.tb1.Text)
                 ' Clear resets the adapter count to "0" rather than to an empty string.
                 Assert.Equal("0", viewer.netadapttxt.Text)
                 viewer.exitbtn.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub PingOnceThenUntilStoppedWithStatistics()
        Dim pinger As frmPingTool = Open(Of frmPingTool)(Function() Forms.frmMain.PingToolToolStripMenuItem)
        OnUi(Sub()
                 pinger.pingIPAddress.Text = "127.0.0.1"
                 pinger.doPingAsynch.PerformClick()
             End Sub)
        ' A single ping runs asynchronously, so its result is waited for instead of being read
        ' right after the click.
        WaitUntil(Function() pinger.pingresultxt.Text.Contains("You pinged: " & vbTab & vbTab & "127.0.0.1"))
        Assert.Contains("The status returned was: " & vbTab & "Success", OnUi(Function() pinger.pingresultxt.Text))

        OnUi(Sub()
                 pinger.pinguntillstopchk.Checked = True
                 pinger.doPingAsynch.PerformClick()
                 ' With "until stopped" checked, the header is written as soon as the button is
                 ' pressed, before any reply arrives.
                 Assert.StartsWith("Pinging 127.0.0.1 with 32 bytes of data:", pinger.pingresultxt.Text)
             End Sub)
        ' Once two replies have been written, splitting on the reply prefix gives three parts, so
        ' more than two parts means at least two replies.
        WaitUntil(Function() pinger.pingresultxt.Text.Split({"Reply from 127.0.0.1 : "}, StringSplitOptions.None).Length > 2)
        Dim result As String = OnUi(Function()
                                        ' Pressed while pinging, the same button stops the run;
                                        ' the text is read in the same UI step, so nothing can be
                                        ' appended before it is checked.
                                        pinger.doPingAsynch.PerformClick()
                                        Return pinger.pingresultxt.Text
                                    End Function)
        Assert.Contains("Ping statistics for 127.0.0.1 :", result)
        Assert.Contains("Lost = 0 (0% loss)", result)
        Assert.EndsWith("Stopped" & vbCrLf, result)

        OnUi(Sub()
                 pinger.pinguntillstopchk.Checked = False
                 pinger.pingIPAddress.Text = ""
             End Sub)
        PostUi(Sub() pinger.doPingAsynch.PerformClick())
        Assert.Equal("Error: You must enter an address to ping first.", AnswerMessageBox())
        ' A name that does not resolve fails at once, and the tool can ping again.
        OnUi(Sub() pinger.pingIPAddress.Text = Unresolvable)
        PostUi(Sub() pinger.doPingAsynch.PerformClick())
        Assert.Equal("Error: The URL/IP Address is wrong or server didnt respond.", AnswerMessageBox())
        ' Both controls must be enabled again after the failure, or no further ping could be
        ' started.
        WaitUntil(Function() pinger.doPingAsynch.Enabled AndAlso pinger.pinguntillstopchk.Enabled)
        OnUi(Sub() pinger.closebtn.PerformClick())
    End Sub

    <Fact>
    Public Sub TraceRouteListsTheHopAndCopiesIt()
        Dim tracer As frmTracert = Open(Of frmTracert)(Function() Forms.frmMain.TraceRouteToolToolStripMenuItem)
        OnUi(Sub()
                 tracer.hostnametxt.Text = "127.0.0.1"
                 tracer.startbtn.PerformClick()
                 Assert.False(tracer.startbtn.Enabled)
             End Sub)
        ' Column 2 of the first row holds the hop's host name, which can fill in after the row
        ' itself appears, so the test waits for both the name and the re-enabled Start button.
        WaitUntil(Function() tracer.startbtn.Enabled AndAlso tracer.LV1.Items(0).SubItems(2).Text <> "")
        OnUi(Sub()
                 Dim hop As ListViewItem = tracer.LV1.Items(0)
                 Assert.Equal({"1", "127.0.0.1", "localhost"}, hop.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(3).Select(Function(s) s.Text))
                 Assert.Equal("Trace Complete.", tracer.LV1.Items(tracer.LV1.Items.Count - 1).SubItems(1).Text)
                 hop.Selected = True
                 tracer.copybtn.PerformClick()
                 ' The time is taken from the row itself, because it varies from run to run.
                 Assert.Equal("Hop:1;HostIP:127.0.0.1;HostName:localhost;Time:" & hop.SubItems(3).Text, Clipboard.GetText())
                 tracer.clearbtn.PerformClick()
                 Assert.Empty(tracer.LV1.Items)
                 tracer.hostnametxt.Text = Unresolvable
             End Sub)
        PostUi(Sub() tracer.startbtn.PerformClick())
        Assert.StartsWith("Error: ", AnswerMessageBox())
        Assert.True(OnUi(Function() tracer.startbtn.Enabled))
        ' A single space counts as empty here, so the box's text is checked after the spaces are
        ' cut.
        OnUi(Sub() tracer.hostnametxt.Text = " ")
        PostUi(Sub() tracer.startbtn.PerformClick())
        Assert.Equal("URL Empty: Please enter the URL.", AnswerMessageBox())
        OnUi(Sub() tracer.closebtn.PerformClick())
    End Sub

    ''' <summary>
    ''' Runs once for each InlineData value, covering three schemes, each with and without the final
    ''' slash.
    ''' </summary>
    <Theory>
    <InlineData("http://localhost/")>
    <InlineData("https://localhost")>
    <InlineData("ftp://localhost/")>
    Public Sub ResolverPingAndTraceRouteCutTheSchemeAndTheFinalSlash(ByVal url As String)
        Dim resolver As frmResolver = Open(Of frmResolver)(Function() Forms.frmMain.IPAddressResolverToolStripMenuItem)
        OnUi(Sub()
                 resolver.urltxt.Text = url
                 resolver.getipbtn.PerformClick()
                 Assert.Equal("127.0.0.1" & vbCrLf, resolver.resolvediptxt.Text)
                 resolver.exitbtn.PerformClick()
             End Sub)
        Dim pinger As frmPingTool = Open(Of frmPingTool)(Function() Forms.frmMain.PingToolToolStripMenuItem)
        OnUi(Sub()
                 pinger.pingIPAddress.Text = url
                 pinger.doPingAsynch.PerformClick()
             End Sub)
        WaitUntil(Function() pinger.pingresultxt.Text.Contains("You pinged: " & vbTab & vbTab & "127.0.0.1"))
        OnUi(Sub() pinger.closebtn.PerformClick())
        Dim tracer As frmTracert = Open(Of frmTracert)(Function() Forms.frmMain.TraceRouteToolToolStripMenuItem)
        OnUi(Sub()
                 tracer.hostnametxt.Text = url
                 tracer.startbtn.PerformClick()
             End Sub)
        WaitUntil(Function() tracer.startbtn.Enabled)
        ' Column 1 of the first row holds the hop's address.
        Assert.Equal("127.0.0.1", OnUi(Function() tracer.LV1.Items(0).SubItems(1).Text))
        OnUi(Sub() tracer.closebtn.PerformClick())
    End Sub
End Class
