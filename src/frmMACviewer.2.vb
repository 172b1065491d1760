' Lists the machine's network adapters and builds two parallel text reports as it goes: one for
' the text box and one kept for saving, differing only in whitespace. The search button runs the
' listing. The clear button empties the kept report and the collected MAC list. The copy button
' copies only while that MAC list is non-empty. The save button appends the kept report, headed by
' the current time and host name, to a chosen text file.
Imports System.Net
Imports System.Net.NetworkInformation

Public Class frmMACviewer

#Region "Declarations"
    ''' <summary>
    ''' Collects every formatted MAC across searches, since only the clear button empties it; the
    ''' copy button treats it as a has-data check.
    ''' </summary>
    Private addr As String
    Private str, strsave As String
    ''' <summary>
    ''' Numbers the listed adapters, and GetInfo sets it back to zero after displaying it, so each
    ''' search numbers from 1.
    ''' </summary>
    Private count As Integer = 0
#End Region

#Region "Functions and Subroutines"

    'Gets all the IP and MAC Addresses of active network adapters
    Private Sub GetInfo()

        ' The saved report is emptied at the start of each run while the display text is emptied
        ' at the end, so both begin fresh per search.
        strsave = ""
        Dim mac As String
        Dim adapters As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Dim ni As NetworkInterface
        For Each ni In adapters
            Dim uipis As UnicastIPAddressInformation
            ' Adapters whose name contains "MS TCP" are skipped and not counted.
            If ni.Name.Contains("MS TCP") Then
            Else
                count += 1
                str &= CStr(count) & "]  "
                strsave &= CStr(count) & "]   "
                str &= "Name : 	 " & ni.Name & Chr(13) & Chr(10)
                strsave &= "Name : 		 " & ni.Name & Chr(13) & Chr(10)
                ' An adapter with no physical address is shown as virtual and adds nothing to
                ' addr.
                If ni.GetPhysicalAddress.ToString = "" Then
                    str &= "     MAC Address : 	 (Virtual)" & Chr(13) & Chr(10)
                    strsave &= "     MAC Address : 	 (Virtual)" & Chr(13) & Chr(10)
                Else
                    mac = FormatMAC(ni.GetPhysicalAddress.ToString)
                    str &= "     MAC Address : 	 " & mac & Chr(13) & Chr(10)
                    strsave &= "     MAC Address : 	 " & mac & Chr(13) & Chr(10)
                    addr &= mac & Chr(13) & Chr(10)
                End If
                For Each uipis In ni.GetIPProperties.UnicastAddresses
                    str &= "     IP Address : 	 " & uipis.Address.ToString & Chr(13) & Chr(10)
                    strsave &= "     IP Address : 	 " & uipis.Address.ToString & Chr(13) & Chr(10)
                Next
                Select Case ni.OperationalStatus
                    Case OperationalStatus.Up : str &= "     Status : 	 Enabled" & vbCrLf & vbCrLf
                        strsave &= "     Status : 		 Enabled" & vbCrLf & vbCrLf
                    Case OperationalStatus.Down : str &= "     Status : 	 Disabled" & vbCrLf & vbCrLf
                        strsave &= "     Status : 		 Disabled" & vbCrLf & vbCrLf
                    Case Else
                        str &= "     Status : 	 " & ni.OperationalStatus.ToString & vbCrLf & vbCrLf
                        strsave &= "     Status : 		 " & ni.OperationalStatus.ToString & vbCrLf & vbCrLf
                End Select
            End If
        Next
        ' The count is shown here before being reset below.
        netadapttxt.Text = CStr(count)
        tb1.Text = str
        str = ""
        mac = ""
        count = 0
    End Sub

    'Converts the regular MAC Address to 00-AB-CD-EF-GH-IJ format
    Friend Function FormatMAC(ByVal str As String)
        ' Inserts a dash after each two characters and checks the length only after inserting, so
        ' it expects at least two characters; "001122AABBCC" becomes "00-11-22-AA-BB-CC", stopping
        ' when i reaches 17 against length 17.
        Dim bstr As String = str
        Dim i As Integer = 2
        Do
            bstr = bstr.Insert(i, "-")
            i += 3
        Loop Until i > bstr.Length - 1
        Return bstr
    End Function

    'Sets the text of the Hostname TextBox
    Private Sub SetHostName()
        hostnametxt.Text = Dns.GetHostName.ToString
    End Sub
#End Region

#Region "Controls"
    Private Sub searchbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchbtn.Click
        GetInfo()
    End Sub

    Private Sub exitbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbtn.Click
        Me.Close()
    End Sub

    Private Sub copybtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copybtn.Click
        ' Copies only with a selection and at least one MAC found since the last clear.
        If tb1.SelectionLength = 0 Or addr = "" Then
        Else
            My.Computer.Clipboard.SetText(tb1.SelectedText.Trim)
        End If
    End Sub

    Private Sub clearbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearbtn.Click
        addr = ""
        strsave = ""
        netadapttxt.Text = 0
        tb1.Clear()
    End Sub

    Private Sub saveinfobtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveinfobtn.Click
        If tb1.Text = "" Then Exit Sub
        Dim sfd As New SaveFileDialog
        With sfd
            .DefaultExt = "txt"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "Text Files|*.txt"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The final True appends, so saving to the same file again adds another
                ' timestamped entry.
                My.Computer.FileSystem.WriteAllText(sfd.FileName, Now & " - " & hostnametxt.Text & vbCrLf & vbCrLf & _
                strsave & vbCrLf, True)
            End If
        End With
    End Sub
#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        SetHostName()
        Me.Icon = frmMain.Icon
    End Sub
#End Region

End Class
