' Checks single rules of the program by calling its private methods and setting its private fields
' directly through reflection, without going through the menus. The rules covered are how an
' interval is built from an amount and unit, how a MAC address is formatted, how a stored timer
' value is split, how an import treats a short or broken file, and how ping statistics are summed
' up. Like the other classes in the "Program" collection, each test restores any Settings value it
' changes.
Imports System.Net.NetworkInformation

''' <summary>The rules that the jobs rest on, each through the program's own code.</summary>
<Collection("Program")>
Public Class RuleTests

    <Fact>
    Public Sub CalculateIntervalTakesSecondsOrMinutesAndLeavesOtherUnits()
        OnUi(Sub()
                 Using settingsWindow As New frmSettings
                     ' The main window and the settings window each have their own
                     ' CalculateInterval, and both must give the same results.
                     For Each owner As Form In {Forms.frmMain, settingsWindow}
                         ' Unit 0 is seconds: 5 times 1000 gives 5000.
                         Assert.Equal(5000, CInt(CallPrivate(owner, "CalculateInterval", "5", 0)))
                         ' Unit 1 is minutes: 2 times 60000 gives 120000.
                         Assert.Equal(120000, CInt(CallPrivate(owner, "CalculateInterval", "2", 1)))
                         ' Any other unit index returns the amount unchanged, so 7 stays 7.
                         Assert.Equal(7, CInt(CallPrivate(owner, "CalculateInterval", "7", 2)))
                     Next
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub FormatMacPutsAHyphenAfterEachByte()
        ' Twelve hex digits become six pairs joined by hyphens.
        Assert.Equal("00-1A-2B-3C-4D-5E", OnUi(Function() Forms.frmMACviewer.FormatMAC("001A2B3C4D5E")))
    End Sub

    <Fact>
    Public Sub LoadSettingsSplitsAmountAndUnit()
        Try
            ' Each case is the stored value, the expected amount text and the expected unit index;
            ' "5" without a comma gives unit 0.
            For Each stored As String() In {New String() {"3,1", "3", "1"}, New String() {"5", "5", "0"}}
                OnUi(Sub()
                         Settings.timertimeinmilisec = stored(0)
                         Using window As New frmSettings
                             Assert.Equal(stored(1), window.autotxt.Text)
                             Assert.Equal(CInt(stored(2)), window.combo2.SelectedIndex)
                         End Using
                     End Sub)
            Next
        Finally
            ' "2,1", two minutes, is the value the timer defaults restore.
            OnUi(Sub() Settings.timertimeinmilisec = "2,1")
        End Try
    End Sub

    <Fact>
    Public Sub ImportTakesAFileWithoutTheLastTwoValuesAndRejectsABadOne()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".dat")
        Try
            ' Fourteen lines instead of sixteen. The sixth line, "False", becomes enablenotifyvar,
            ' and the third gives the IP font its size of 12.
            IO.File.WriteAllLines(file, {"DejaVu Sans, 11pt", "Green", "DejaVu Sans, 12pt", "Blue", "0", "False", "True", "True", "2,1",
                                         "True", "True", "True", "False", "True"})
            OnUi(Sub()
                     ' Both switches start off, so reading True afterwards shows that the two
                     ' missing values are taken as True.
                     Settings.logvar = False
                     Settings.autoupdatevar = False
                     CallPrivate(Forms.frmMain, "ImportSettings", file)
                     Assert.Equal(Color.Green, Settings.txtcolorvar)
                     Assert.Equal(12, Settings.ipfontvar.Size)
                     Assert.False(Settings.enablenotifyvar)
                     Assert.True(Settings.logvar)
                     Assert.True(Settings.autoupdatevar)
                 End Sub)

            ' A two-line file with no parsable font makes the import fail with an index error,
            ' which is shown in a message box.
            IO.File.WriteAllLines(file, {"no font here", "Red"})
            PostUi(Sub() CallPrivate(Forms.frmMain, "ImportSettings", file))
            Assert.EndsWith(": Index was outside the bounds of the array.", AnswerMessageBox())
            ' The colour stays Green, so "Red" from the broken file is not applied.
            Assert.Equal(Color.Green, OnUi(Function() Settings.txtcolorvar))
        Finally
            OnUi(Sub()
                     Settings.Reset()
                     Forms.frmMain.SetPropertise(True)
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub PingStatisticsGiveLossMinimumMaximumAndAverage()
        ' A real ping to loopback supplies a PingReply, since the class has no public constructor.
        Dim reply As PingReply = New Ping().Send("127.0.0.1")
        Dim text As String = OnUi(Function()
                                      Using pinger As New frmPingTool
                                          Dim setField = Sub(name As String, value As Object) GetType(frmPingTool).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(pinger, value)
                                          setField("statsreply", reply)
                                          setField("dispSuccesscount", 3)
                                          setField("dispFailedcount", 1)
                                          setField("dispApproxroundtime", 60)
                                          ' Times 30, 10 and 20 give a minimum of 10, a maximum of
                                          ' 30 and an average of 60 / 3 = 20.
                                          CType(Field(pinger, "timearray"), List(Of Long)).AddRange({30, 10, 20})
                                          pinger.pinguntillstopchk.Checked = True
                                          CallPrivate(pinger, "Stats")
                                          Return pinger.pingresultxt.Text
                                      End Using
                                  End Function)
        ' Sent is 3 received plus 1 failed, 4; one lost of four is 25%.
        Assert.Contains("Packets: Sent = 4, Received = 3,  Lost = 1 (25% loss)", text)
        Assert.Contains("Minimum = 10, Maximum = 30, Average = 20", text)
    End Sub
End Class
