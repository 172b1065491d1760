Imports System.Net
Imports System.Net.NetworkInformation

''' <summary>
''' Lists the computer's network adapters on Search and builds two reports from them at once: one
''' shown in tb1 and one, with slightly different tab spacing, kept in strsave for the file. GetInfo
''' fills both through the shared fields and uses FormatMAC for hardware addresses. Copy reads tb1's
''' selection, Save appends strsave to a chosen file, and Clear resets the shared fields. The host
''' name is read once, when the form is built.
''' </summary>
Public Class frmMACviewer

    ''' <summary>
    ''' Formatted MAC addresses from every search since the last Clear; Copy does nothing while this
    ''' is empty, since VB compares Nothing as equal to an empty string.
    ''' </summary>
    Dim addr As String
    ''' <summary>
    ''' Display report being built; GetInfo empties it after showing it, so each search starts from
    ''' nothing.
    ''' </summary>
    Dim str As String
    ''' <summary>
    ''' File report; it is reset at the start of each GetInfo and by Clear, so it holds only the
    ''' latest search.
    ''' </summary>
    Dim strsave As String
    Dim count As Integer = 0

    Private Sub GetInfo()

        strsave = ""
        Dim mac As String

        For Each netinterface As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            ' Interfaces whose Id contains "MS TCP" are left out of both the reports and the
            ' count.
            If Not netinterface.Id.Contains("MS TCP") Then
                count += 1
                str += count & "]    "
                strsave += count & "]   "

                str += "Name : " & vbTab & " " & netinterface.Name & vbNewLine
                strsave += "Name : " & vbTab & vbTab & " " & netinterface.Name & vbNewLine

                ' An adapter with no hardware address is labelled virtual and is not added to
                ' addr.
                If netinterface.GetPhysicalAddress.ToString = "" Then
                    str += "       MAC Address : " & vbTab & " (Virtual)" & vbNewLine
                    strsave += "     MAC Address : " & vbTab & " (Virtual)" & vbNewLine
                Else
                    mac = FormatMAC(netinterface.GetPhysicalAddress.ToString)
                    str += "       MAC Address : " & vbTab & " " & mac & vbNewLine
                    strsave += "     MAC Address : " & vbTab & " " & mac & vbNewLine

                    addr += mac & vbNewLine
                End If

                Dim addrinfo As UnicastIPAddressInformation
                For Each addrinfo In netinterface.GetIPProperties.UnicastAddresses
                    str += "       IP Address : " & vbTab & " " & addrinfo.Address.ToString & vbNewLine
                    strsave += "     IP Address : " & vbTab & " " & addrinfo.Address.ToString & vbNewLine
                Next


                Select Case netinterface.OperationalStatus
                    Case OperationalStatus.Up
                        str += "       Status : " & vbTab & " Enabled" & vbNewLine & vbNewLine
                        strsave += "     Status : " & vbTab & vbTab & " Enabled" & vbNewLine & vbNewLine
                    Case OperationalStatus.Down
                        str += "       Status : " & vbTab & " Disabled" & vbNewLine & vbNewLine
                        strsave += "     Status : " & vbTab & vbTab & " Disabled" & vbNewLine & vbNewLine
                    Case Else
                        str += "       Status : " & vbTab & " " & netinterface.OperationalStatus.ToString & vbNewLine & vbNewLine
                        strsave += "     Status : " & vbTab & vbTab & " " & netinterface.OperationalStatus.ToString & vbNewLine & vbNewLine
                End Select
            End If
        Next

        netadapttxt.Text = count
        tb1.Text = str
        ' Resetting these after display stops the next search from continuing this one's numbering
        ' and text.
        str = ""
        mac = ""
        count = 0

    End Sub

    ''' <summary>
    ''' Inserts a hyphen after every two characters, e.g. "001A2B3C4D5E": hyphens go in at 2, 5, 8,
    ''' 11 and 14, giving "00-1A-2B-3C-4D-5E"; at i = 17 the length is 17, so the loop stops.
    ''' </summary>
    Friend Function FormatMAC(ByVal str As String)
        Dim i As Integer
        Dim mystr As String = str
        i = 2
        Do
            mystr = mystr.Insert(i, "-")
            i += 3
        Loop While i <= mystr.Length - 1

        Return mystr
    End Function

    Private Sub SetHostName()
        hostnametxt.Text = Dns.GetHostName()
    End Sub

    Private Sub searchbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchbtn.Click
        GetInfo()
    End Sub

    Private Sub exitbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbtn.Click
        Me.Close()
    End Sub

    Private Sub copybtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copybtn.Click
        ' Needs both a selection and at least one MAC found since the last Clear; the selection is
        ' trimmed before copying.
        If (tb1.SelectionLength <> 0) And (addr <> "") Then
            My.Computer.Clipboard.SetText(tb1.SelectedText.Trim)
        Else
            Return
        End If
    End Sub

    Private Sub clearbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearbtn.Click
        addr = ""
        strsave = ""
        netadapttxt.Text = 0
        tb1.Clear()
    End Sub

    Private Sub saveinfobtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveinfobtn.Click
        ' Nothing is saved once Clear has emptied the text box.
        If tb1.Text = "" Then
            Return
        End If

        With New SaveFileDialog
            .DefaultExt = "txt"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "Text Files|*.txt"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The final True appends, so repeated saves to one file stack up reports, each
                ' headed by the current date and time and the host name.
                My.Computer.FileSystem.WriteAllText(.FileName, Now & " - " & hostnametxt.Text & vbNewLine & vbNewLine & strsave & vbNewLine, True)
            End If

        End With

    End Sub

    ''' <summary>
    ''' The host name is set only after InitializeComponent, because hostnametxt is created there.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Adds code after the call to InitializeComponent
        SetHostName()
        Me.Icon = frmMain.Icon
    End Sub

End Class
