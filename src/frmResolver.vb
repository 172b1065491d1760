Imports System.Net
Public Class frmResolver

    Private Sub getipbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getipbtn.Click
        'empty the result text
        resolvediptxt.Text = ""

        'dim the variables used
        Dim iphostent As Net.IPAddress() = Nothing

        'check if url is empty
        If urltxt.Text <> "" Then
            ' Each line of the input box is one host; each line is trimmed below, and blank lines
            ' between entries stay in the array.
            Dim urls As String() = urltxt.Text.Trim.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            For z As Integer = 0 To urls.Length - 1
                urls(z) = urls(z).Trim
                With urls(z)
                    'remove some unnecessary string from the url
                    If .StartsWith("http://") Then
                        urls(z) = .Remove(0, 7)
                    ElseIf .StartsWith("https://") Then
                        urls(z) = .Remove(0, 8)
                    ElseIf .StartsWith("ftp://") Then
                        urls(z) = .Remove(0, 6)
                    End If
                End With
                If urls(z).Contains("/") Then
                    ' Everything from the first slash on is cut, so "example.com/" and
                    ' "example.com/a/b" both become "example.com".
                    urls(z) = urls(z).Remove(urls(z).IndexOf("/"))
                End If
                Try
                    iphostent = Dns.GetHostAddresses(urls(z))
                    For Each add As IPAddress In iphostent
                        ' With several lines, every address is tagged with its line number; two
                        ' hosts where the first has two addresses give "1)  a", "1)  b", "2)  c".
                        ' A single line gives bare addresses.
                        If urls.Length <> 1 Then
                            resolvediptxt.Text = resolvediptxt.Text & (z + 1) & ")  " & add.ToString & vbCrLf
                        Else
                            resolvediptxt.Text &= add.ToString & vbCrLf
                        End If
                    Next
                Catch ex As Exception
                    ' A lone host reports the exception in a dialog. With several hosts, the
                    ' failure is written inline and the loop moves on to the next line.
                    If urls.Length = 1 Then
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Else
                        resolvediptxt.Text &= (z + 1) & ")  No such host is known." & vbCrLf
                    End If
                End Try
            Next
        Else
            MsgBox("URL text is empty.", MsgBoxStyle.Exclamation, "URL Empty")
        End If
    End Sub

    Private Sub geturlbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles geturlbtn.Click
        Dim iphe As Net.IPHostEntry
        Dim result As String = ""
        iphe = Nothing

        'check if ip address is empty
        If resolvediptxt.Text <> "" Then
            Dim ips As String()
            Dim ix As Integer
            ' One failing lookup jumps straight to the handler, so the hosts already resolved are
            ' lost and urltxt keeps its old text.
            Try
                ips = resolvediptxt.Text.Trim.Split({vbCrLf, vbLf}, StringSplitOptions.None)
                For ix = 0 To ips.Length - 1
                    ' A line-number prefix such as "1)  " is cut before the lookup.
                    iphe = Dns.GetHostEntry(ips(ix).Substring(ips(ix).IndexOf(")") + 1).Trim)
                    result &= iphe.HostName & vbCrLf
                Next
                urltxt.Text = result
                result = ""
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        Else
            MsgBox("IP Address text is empty.", MsgBoxStyle.Exclamation, "IP Address Empty")
        End If
    End Sub

    Private Sub exitbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbtn.Click
        Me.Close()
    End Sub

    Private Sub clearbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearbtn.Click
        ' Only the result box is emptied; the host list in urltxt stays.
        resolvediptxt.Clear()
    End Sub

    Private Sub frmResolver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        urltxt.Select()
        urltxt.Focus()
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Forms.frmMain.Icon
        ' AcceptButton is getipbtn, so a plain Enter in these multiline boxes triggers a resolve;
        ' the tips tell the user to press Ctrl+Enter for a new line.
        ToolTip1.SetToolTip(urltxt, "Can be hostname(s) or url(s)." & vbCrLf & "Please press Ctrl + Enter to goto next line.")
        ToolTip1.SetToolTip(resolvediptxt, "IP Address(es)" & vbCrLf & "Please press Ctrl + Enter to goto next line.")
    End Sub
End Class
