Imports System.Net

''' <summary>
''' Both lookups use the blocking Dns calls, so the window does not respond until each one returns.
''' </summary>
Public Class frmResolver

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = frmMain.Icon
    End Sub

    ''' <summary>
    ''' Results are written one per line with CRLF, the same separator geturlbtn splits on, so
    ''' resolved addresses can be turned straight back into names.
    ''' </summary>
    Private Sub getipbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getipbtn.Click

        ' Clear the last values.
        resolvediptxt.Text = ""
        Dim ips As IPAddress()
        ips = Nothing

        ' Null/Empty check
        If urltxt.Text <> "" Then

            ' Get the Text within the textbox
            Dim site As String

            ' Each line of the box is one site.
            For Each line As String In urltxt.Text.Trim().Split({vbCrLf, vbLf}, StringSplitOptions.None)
                ' Trim the text and put it in
                site = line.Trim()

                ' Special condition for the Dns.GetHostAddresses
                If site.StartsWith("http://") Then
                    ' Remove "http://" part
                    site = site.Remove(0, 7)
                ElseIf site.StartsWith("https://") Then
                    site = site.Remove(0, 8)
                End If
                ' Remove a path after the host
                If site.Contains("/") Then site = site.Remove(site.IndexOf("/"))

                Try
                    ' Get the ip address for the "site" url and pass it to ips array 
                    ips = Dns.GetHostAddresses(site)

                    Dim ip As IPAddress

                    ' Populate all ipaddresses resolved to the textbox
                    For Each ip In ips
                        ' Every address gets a trailing CRLF, e.g. "a" and "b" give "a" CRLF "b" CRLF.
                        resolvediptxt.Text += ip.ToString() & vbCrLf
                    Next

                Catch ex As Exception
                    ' Show error if something is wrong
                    MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                End Try
            Next
        Else
            ' Show Information box if the textbox is empty
            MsgBox("URL text is empty", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "URL Empty")
        End If

    End Sub

    ''' <summary>
    ''' urltxt is only replaced after every line resolves; the first failing address stops the loop
    ''' and leaves it as it was.
    ''' </summary>
    Private Sub geturlbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles geturlbtn.Click

        ' Clear last values.
        Dim url As String
        Dim entries As IPHostEntry
        url = ""
        entries = Nothing

        ' Null/Empty check
        If resolvediptxt.Text <> "" Then
            Try
                Dim iplines As String()
                ' Trim the text and ...
                ' split all multiple lines if there are any addresses on multiple lines
                iplines = resolvediptxt.Text.Trim().Split({vbCrLf, vbLf}, StringSplitOptions.None)

                Dim i As Integer

                ' Loop through the array
                For i = 0 To iplines.Length - 1

                    ' Do a reverse dns query to get the information back.
                    entries = Dns.GetHostEntry(iplines(i).Trim())

                    ' Host names come out in the same order as the address lines.
                    url = url + entries.HostName + vbCrLf

                Next
                ' Put the values in the url textbox
                urltxt.Text = url
                url = ""

            Catch ex As Exception
                ' Show error if something is wrong
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End Try
        Else
            ' Show Information box if the textbox is empty
            MsgBox("IP Address text is empty", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "IP Address Empty")
        End If

    End Sub

    Private Sub exitbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbtn.Click
        ' Closes the window
        Me.Close()
    End Sub

    Private Sub clearbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearbtn.Click
        ' Clear the textboxes
        urltxt.Clear()
        resolvediptxt.Clear()
    End Sub

    Private Sub frmResolver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the form loads, set the focus to the url textbox and select the text in it.
        urltxt.Select()
        urltxt.Focus()
    End Sub
End Class
