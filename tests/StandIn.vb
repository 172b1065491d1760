Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Runs the stand-in server of stubs/, built beside the tests, on the port that http_proxy names, so
''' that the program's requests reach it as they do under the start command.
''' </summary>
Friend Module StandIn
    Private server As Process
    Private ReadOnly versionFile As String = ProgramFile("published-version.txt")
    ''' <summary>IP checks that have reached the server.</summary>
    Friend IpChecks As Integer

    Sub Publish(ByVal version As String)
        File.WriteAllText(versionFile, version)
    End Sub

    Sub Start()
        Dim port As Integer = New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port
        server = Process.Start(New ProcessStartInfo("mono", "StandInServer.exe " & port & " """ & versionFile & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Application.StartupPath})
        AddHandler server.OutputDataReceived, Sub(sender, e) If e.Data IsNot Nothing AndAlso e.Data.StartsWith("http://checkip.dyndns.org/") Then Interlocked.Increment(IpChecks)
        server.BeginOutputReadLine()
        Do
            Try
                Using New TcpClient("127.0.0.1", port)
                End Using
                Exit Do
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Sub [Stop]()
        server.Kill()
        server.WaitForExit()
    End Sub
End Module

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

''' <summary>Starts the stand-in server and shows the main window once for all tests.</summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Sub New()
        Publish("1.17")
        StandIn.Start()
        OnUi(Sub() Forms.frmMain.Show())
        WaitUntil(Function() Forms.frmMain.iptxt.Text = "127.0.0.1")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        StandIn.Stop()
        ' Forms left to the finalizers at exit would be laid out after their fonts are finalized.
        OnUi(Sub()
                 For Each formField As Reflection.FieldInfo In GetType(Show_My_IP.My.MyProject.MyForms).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                     If GetType(Form).IsAssignableFrom(formField.FieldType) Then CType(formField.GetValue(Forms), Form)?.Dispose()
                 Next
                 GC.Collect()
                 GC.WaitForPendingFinalizers()
             End Sub)
    End Sub
End Class
