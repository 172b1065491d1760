' Lists every network interface of the machine in a tree, one node per interface with its
' properties as child nodes, and builds a plain-text copy of the same data in the form-level
' string str as it goes. Each interface node keeps its NetworkInterface object in Tag. The hover,
' selection and details handlers read that Tag, so only interface nodes get tooltips and open the
' detailed dialog. Refresh rebuilds the tree, and Save appends the accumulated text to a chosen
' file.
Imports System.Net.NetworkInformation
Public Class frmCompleteInfo

    ''' <summary>
    ''' Stays Nothing when the constructor finds no network available, until Refresh fills it.
    ''' </summary>
    Dim interfaces() As NetworkInterface
    ''' <summary>
    ''' The interface of the last selected interface node, or Nothing after a property node or the
    ''' top node is selected; read by the details handler.
    ''' </summary>
    Dim _currentInterface As NetworkInterface
    Dim SelectedNode As TreeNode
    ''' <summary>
    ''' The text report, which grows with every load because nothing here ever resets it.
    ''' </summary>
    Dim str As String

    Private Sub LoadTreeView(ByVal interfaces() As NetworkInterface)
        'interfaces parameter holds all the network interfaces
        'of this machine. Let's now load the TreeView

        str = str + Now() + "  " + System.Net.Dns.GetHostName() + vbNewLine + vbNewLine
        ' Suspends repainting while many nodes are added; EndUpdate at the end redraws once.
        infoTree.BeginUpdate()

        Dim topLevelNode As New TreeNode
        topLevelNode.Text = "Network Interfaces"


        ' Guards against Nothing, which the constructor passes when no network is available; the
        ' top node is still added, just without children.
        If interfaces IsNot Nothing AndAlso interfaces.GetLength(0) > 0 Then
            'this machine has a network interface

            For Each iinterface As NetworkInterface In interfaces
                'enumerate all interfaces and add them
                'as child nodes of top level node

                Dim macAddress As System.Net.NetworkInformation.PhysicalAddress = iinterface.GetPhysicalAddress()
                Dim bytes As Byte() = macAddress.GetAddressBytes()

                'interface node
                Dim interfaceNode As New TreeNode()
                interfaceNode.Text = iinterface.Name
                str = str + interfaceNode.Text
                str = str + vbNewLine

                ' Keeping the interface object in Tag is what lets the hover and select handlers
                ' tell interface nodes from property nodes.
                interfaceNode.Tag = iinterface

                'each interface has many properties that we want to show
                'so the properties must be child nodes

                'Add Description property
                Dim node As New TreeNode()
                ' An empty description is shown as "None" in both the tree and the report.
                node.Text = "Description: " + IIf(iinterface.Description = String.Empty, "None", iinterface.Description)
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'add MAC address property
                node = New TreeNode()
                node.Text = "MAC Address: " + IIf(macAddress.ToString = String.Empty, "None", macAddress.ToString)
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'Add Id
                node = New TreeNode()
                node.Text = "Id: " + iinterface.Id.ToString()
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'add interface type
                node = New TreeNode()
                node.Text = "Type: " + iinterface.NetworkInterfaceType.ToString
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'add operational status
                node = New TreeNode()
                node.Text = "Operational Status: " + iinterface.OperationalStatus.ToString
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'add interface speed(bandwidth)
                node = New TreeNode()
                node.Text = "Speed: " + iinterface.Speed.ToString("N") + " bytes"
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'Is receive only
                node = New TreeNode()
                node.Text = "Receive Only: " + iinterface.IsReceiveOnly.ToString()
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'Support Multicast?
                node = New TreeNode()
                node.Text = "Support Multicast: " + iinterface.SupportsMulticast.ToString
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'Does it support IPV4?
                node = New TreeNode()
                node.Text = "Support IPv4: " + iinterface.Supports(NetworkInterfaceComponent.IPv4).ToString
                str = str + node.Text
                str = str + vbNewLine
                interfaceNode.Nodes.Add(node)

                'Does it support IPV6?
                node = New TreeNode()
                node.Text = "Support IPv6: " + iinterface.Supports(NetworkInterfaceComponent.IPv6).ToString
                str = str + node.Text
                ' An extra blank line separates this interface's block from the next one in the
                ' report.
                str = str + vbNewLine + vbNewLine
                interfaceNode.Nodes.Add(node)

                'add interface node as child of top level node
                topLevelNode.Nodes.Add(interfaceNode)
            Next
        End If

        ' Added only after all its children are built, so the tree receives the whole branch at
        ' once.
        infoTree.Nodes.Add(topLevelNode)
        'expand the top level node
        topLevelNode.Expand()
        infoTree.EndUpdate()
    End Sub
    Private Sub PositionPanel()
        ' The halves are Double and the result is converted to Integer with VB's
        ' round-half-to-even, e.g. width 801 and panel 300 give 400.5 - 150 = 250.5, which becomes
        ' 250.
        Dim x As Integer = ((Me.Width / 2) - (Panel1.Width / 2))
        ' The vertical position stays fixed at 39; only the horizontal position follows the form
        ' width.
        Panel1.Location = New Point(x, 39)
    End Sub
    Private Sub infoTree_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles infoTree.NodeMouseHover
        'set the tooltip to the interface description
        'get NetworkInterface object saved in the Tag property
        Dim iinterface As NetworkInterface = e.Node.Tag

        ' Property nodes and the top node carry no Tag, so they get no tooltip.
        If Not iinterface Is Nothing Then
            e.Node.ToolTipText = iinterface.Description
        End If
    End Sub
    Private Sub infoTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles infoTree.AfterSelect
        SelectedNode = e.Node
        Dim iinterface As NetworkInterface = e.Node.Tag
        If Not iinterface Is Nothing Then
            ' The details button is enabled only while an interface node is selected.
            ShowInterfaceDetails.Enabled = True
            _currentInterface = iinterface
        Else
            ShowInterfaceDetails.Enabled = False
            _currentInterface = Nothing
        End If
    End Sub
    Private Sub ShowInterfaceDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowInterfaceDetails.Click, infoTree.NodeMouseDoubleClick
        ' Also handles node double-clicks, so this check stops the dialog from opening when no
        ' interface node has been selected.
        If _currentInterface Is Nothing Then Exit Sub

        Dim dlgDetailedInfo As New frmDetailedInfo
        ' Statistics and IP properties are read fresh from the interface each time the dialog
        ' opens.
        dlgDetailedInfo.LoadIPv4InterfaceStats(_currentInterface.GetIPv4Statistics())
        dlgDetailedInfo.LoadIPProperties(_currentInterface.GetIPProperties())
        dlgDetailedInfo.ShowDialog()
    End Sub
    Private Sub frmCompleteInfo_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Skipped while minimized, when the form's width doesn't reflect its normal layout.
        If Me.WindowState <> FormWindowState.Minimized Then
            PositionPanel()
        End If
    End Sub
    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub
    Private Sub copybtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copybtn.Click
        If SelectedNode IsNot Nothing Then
            ' Copies the text of whichever node was last selected, property nodes included.
            My.Computer.Clipboard.SetText(SelectedNode.Text)
        End If
    End Sub
    Private Sub savebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savebtn.Click
        Dim mysfd As New SaveFileDialog
        With mysfd
            .DefaultExt = "txt"
            ' The dialog is shown only when there is report text to save.
            If str <> "" Then 'No point saving if nothing to save
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .Filter = "Text Files|*.txt"
                If (mysfd.ShowDialog() = DialogResult.OK) Then
                    ' The final True appends, so saving to an existing file adds the report after
                    ' its current contents.
                    My.Computer.FileSystem.WriteAllText(.FileName, str, True)
                End If
            End If

        End With
    End Sub
    Private Sub refreshbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshbtn.Click
        ' Only the tree is cleared; str keeps its earlier text, so the next save includes a new
        ' timestamped block after the old ones.
        infoTree.Nodes.Clear()
        ' Unlike the constructor, this reads the interfaces without first checking whether a
        ' network is available.
        interfaces = NetworkInterface.GetAllNetworkInterfaces()
        LoadTreeView(interfaces)
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If NetworkInterface.GetIsNetworkAvailable() Then
            'get all available interfaces of this machine
            interfaces = NetworkInterface.GetAllNetworkInterfaces()
        End If
        'pop the properties in a treeview
        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        LoadTreeView(interfaces)
        ' Takes its icon from frmMain, so that form's Icon must already be available when this one
        ' is built.
        Me.Icon = frmMain.Icon

    End Sub

End Class
