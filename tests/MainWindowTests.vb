Imports System.Threading

<Collection("Program")>
Public Class MainWindowTests

    Private Function RunProgram(ByVal ParamArray args As String()) As Process
        Return Process.Start(New ProcessStartInfo("mono", """Show My IP.exe"" " & String.Join(" ", args)) With {
            .UseShellExecute = False, .WorkingDirectory = Application.StartupPath})
    End Function

    <Fact>
    Public Sub StartShowsAndLogsTheAddress()
        File.Delete(ProgramFile("Log.txt"))
        Using program As Process = RunProgram()
            Try
                WaitUntil(Function() File.Exists(ProgramFile("Log.txt")) AndAlso File.ReadAllText(ProgramFile("Log.txt")).Contains(" | 127.0.0.1"), 60)
            Finally
                program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NetworkErrorThenAddressAgainPlaysSoundsWithoutErrorBox()
        Dim logLines As Integer = If(File.Exists(ProgramFile("Log.txt")), File.ReadAllLines(ProgramFile("Log.txt")).Length, 0)
        StandIn.Stop()
        Try
            OnUi(Sub() Forms.frmMain.refreshbtn.PerformClick())
            WaitUntil(Function() Forms.frmMain.iptxt.Text = "Network Error")
            Assert.Equal("Network Error", OnUi(Function() Forms.frmMain.notico.Text))
        Finally
            StandIn.Start()
        End Try
        OnUi(Sub() Forms.frmMain.RefrToolStripMenuItem.PerformClick())
        WaitUntil(Function() Forms.frmMain.iptxt.Text = "127.0.0.1")
        Thread.Sleep(1000)
        Assert.Empty(OnUi(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()))
        Assert.Equal("Current IP : 127.0.0.1", OnUi(Function() Forms.frmMain.notico.Text))
        Assert.Equal(logLines + 1, File.ReadAllLines(ProgramFile("Log.txt")).Length)
    End Sub

    <Fact>
    Public Sub CopyPutsTheAddressOnTheClipboard()
        For Each copy As Action In {Sub() Forms.frmMain.copybtn.PerformClick(), Sub() Forms.frmMain.CopyToolStripMenuItem.PerformClick(),
                                    Sub() CallPrivate(Forms.frmMain.notico, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))}
            OnUi(Sub() Clipboard.SetText("empty"))
            OnUi(copy)
            Assert.Equal("127.0.0.1", OnUi(Function() Clipboard.GetText()))
        Next
    End Sub
End Class
