' Runs the main window's features end to end, either on the window already open in the test
' process or on a fresh copy started with mono. Clicks go through OnUi when they return at once
' and through PostUi when they open a modal box, which AnswerMessageBox or AnswerFileDialog then
' answers. The tests share Log.txt, Update.log and SettingsBackup.dat in the program folder, the
' Settings values, the published version and the server behind StandIn, so each test puts these
' back in a Finally block. The xUnit collection "Program" keeps these tests from running alongside
' the other classes that drive the same window.
Imports System.Threading

<Collection("Program")>
Public Class MainWindowTests

    ''' <summary>
    ''' The program's file name is quoted because it contains spaces, and it runs from the startup
    ''' folder so it finds its files there. The caller owns the returned process and must kill it.
    ''' </summary>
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
                ' Killing in Finally stops the second copy even when the wait times out.
                program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NetworkErrorThenAddressAgainPlaysSoundsWithoutErrorBox()
        ' The line count is taken up front because the last assertion checks that the error and
        ' the three checks after it add exactly one line in total.
        Dim logLines As Integer = If(File.Exists(ProgramFile("Log.txt")), File.ReadAllLines(ProgramFile("Log.txt")).Length, 0)
        ' With StandIn stopped the refresh cannot reach the server. StandIn is started again in
        ' Finally so later steps and tests have it even if an assertion fails.
        StandIn.Stop()
        Try
            OnUi(Sub() Forms.frmMain.refreshbtn.PerformClick())
            WaitUntil(Function() Forms.frmMain.iptxt.Text = "Network Error")
            Assert.Equal("Network Error", OnUi(Function() Forms.frmMain.notico.Text))
        Finally
            StandIn.Start()
        End Try
        ' Each check reaches the server, however many come in a row.
        For check As Integer = 1 To 3
            ' The count is taken before each click, and the wait needs both a higher count and an
            ' idle worker, so the text read afterwards comes from this check and not the previous
            ' one.
            Dim served As Integer = IpChecks
            OnUi(Sub() Forms.frmMain.RefrToolStripMenuItem.PerformClick())
            WaitUntil(Function() IpChecks > served AndAlso Not Forms.frmMain.bgworkermain.IsBusy)
            Assert.Equal("127.0.0.1", OnUi(Function() Forms.frmMain.iptxt.Text))
        Next
        ' The pause gives any error box time to appear before the test asserts that none is open.
        Thread.Sleep(1000)
        Assert.Empty(OpenMessageBoxes())
        Assert.Equal("Current IP : 127.0.0.1", OnUi(Function() Forms.frmMain.notico.Text))
        Assert.Equal(logLines + 1, File.ReadAllLines(ProgramFile("Log.txt")).Length)
    End Sub

    <Fact>
    Public Sub CopyPutsTheAddressOnTheClipboard()
        ' Three ways to copy: the button, the menu item, and a right click on the tray icon raised
        ' through its private OnMouseDown.
        For Each copy As Action In {Sub() Forms.frmMain.copybtn.PerformClick(), Sub() Forms.frmMain.CopyToolStripMenuItem.PerformClick(),
                                    Sub() CallPrivate(Forms.frmMain.notico, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))}
            ' The clipboard is set to other text first, so a pass cannot come from the previous
            ' copy.
            OnUi(Sub() Clipboard.SetText("empty"))
            OnUi(copy)
            Assert.Equal("127.0.0.1", OnUi(Function() Clipboard.GetText()))
        Next
    End Sub

    <Fact>
    Public Sub ExportThenImportBringsTheSettingsBack()
        ' A new GUID name keeps the exported file apart from any earlier run.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".dat")
        ' A colour chosen in the colour dialog has no name.
        Dim custom As Color = Color.FromArgb(30, 144, 200)
        OnUi(Sub()
                 Settings.txtfontvar = New Font("DejaVu Sans", 10)
                 Settings.txtcolorvar = Color.Red
                 Settings.ipcolorvar = custom
                 ' "5,0" is an amount of 5 in unit 0, seconds, which the window later turns into
                 ' 5000 ms.
                 Settings.timertimeinmilisec = "5,0"
                 Settings.rightclickcopyipvar = False
                 Settings.playsoundvar = False
             End Sub)
        ' The click is posted because it opens a modal save dialog that blocks the UI thread until
        ' AnswerFileDialog answers it.
        PostUi(Sub() Forms.frmMain.ExportSettingsToolStripMenuItem.PerformClick())
        AnswerFileDialog(file)
        WaitUntil(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllText(file).Contains("Please dont modify"))
        ' Export leaves the file read-only.
        Assert.True(IO.File.GetAttributes(file).HasFlag(FileAttributes.ReadOnly))
        ' Resetting between export and import means every value checked after the import must have
        ' come from the file.
        OnUi(Sub() Settings.Reset())

        PostUi(Sub() Forms.frmMain.ImportSettingsToolStripMenuItem.PerformClick())
        AnswerFileDialog(file)
        ' The text colour turning red again shows that the import has run.
        WaitUntil(Function() Settings.txtcolorvar = Color.Red)
        OnUi(Sub()
                 Assert.Equal("DejaVu Sans", Settings.txtfontvar.Name)
                 Assert.Equal(10, Settings.txtfontvar.Size)
                 Assert.Equal("5,0", Settings.timertimeinmilisec)
                 Assert.False(Settings.rightclickcopyipvar)
                 Assert.False(Settings.playsoundvar)
                 Assert.Equal(Color.Red, Forms.frmMain.currentiplbl.ForeColor)
                 Assert.Equal(custom, Forms.frmMain.iptxt.ForeColor)
                 ' 5 seconds times 1000 gives 5000.
                 Assert.Equal(5000, Forms.frmMain.timermain.Interval)
                 ' Defaults are restored and pushed to the window so later tests start from the
                 ' same look and interval.
                 Settings.Reset()
                 Forms.frmMain.SetPropertise(True)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartedWithRRestoresTheBackupAndDeletesIt()
        Dim backup As String = ProgramFile("SettingsBackup.dat")
        ' Sixteen lines in the order the import reads them; "7,0" is the timer value and "Blue" a
        ' colour, both looked for in the saved user settings afterwards.
        File.WriteAllLines(backup, {"DejaVu Sans, 12pt", "Blue", "DejaVu Sans, 12pt", "Blue", "0", "False", "True", "True", "7,0",
                                    "True", "True", "True", "True", "False", "True", "False"})
        ' With "/r" the program restores the backup at start and deletes it, so the file vanishing
        ' marks the end of the restore.
        Using program As Process = RunProgram("/r")
            Try
                WaitUntil(Function() Not File.Exists(backup), 60)
            Finally
                program.Kill()
            End Try
        End Using
        ' Single fails when no user.config, or more than one, is found under the program's local
        ' application data folder.
        Dim saved As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Show My IP"), "user.config", SearchOption.AllDirectories).Single())
        Assert.Contains("<value>7,0</value>", saved)
        Assert.Contains("<value>Blue</value>", saved)
    End Sub

    <Fact>
    Public Sub UpdateCheckSaysLatestOrOffersTheNewerVersionAndStartsTheUpdater()
        Try
            ' Also where the locale writes decimals with a comma, the server's "1.17" is this version.
            Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("de-DE")
            ' Waiting for the update worker to be idle keeps this click from landing while an
            ' earlier check is still running.
            WaitUntil(Function() Not Forms.frmMain.bgworkerupdate.IsBusy)
            PostUi(Sub() Forms.frmMain.CheckForUpdatesToolStripMenuItem.PerformClick())
            Assert.Equal("Info: You are using the latest version of Show My IP Software.", AnswerMessageBox())
            Globalization.CultureInfo.DefaultThreadCurrentCulture = Nothing

            ' Publish sets the version the update server answers with; 1.20 is newer than the
            ' current 1.17.
            Publish("1.20")
            ' The log is deleted so that its existence proves the updater ran for this check.
            File.Delete(ProgramFile("Update.log"))
            WaitUntil(Function() Not Forms.frmMain.bgworkerupdate.IsBusy)
            PostUi(Sub() Forms.frmMain.CheckForUpdatesToolStripMenuItem.PerformClick())
            Assert.Equal("Update Notification: Version 1.20 is available. Do you want to download & install the updates now ?", AnswerMessageBox(DialogResult.Yes))
            ' Three lines are the updater's three arguments: the file-list address, the program's
            ' file name and the backup's name.
            WaitUntil(Function() File.Exists(ProgramFile("Update.log")) AndAlso File.ReadAllLines(ProgramFile("Update.log")).Length = 3)
            Assert.Equal({"https://updates.example/updatefiles/smisoft/filelist.txt", "Show My IP.exe", "SettingsBackup.dat"}, File.ReadAllLines(ProgramFile("Update.log")))
            ' A settings backup is written before the updater starts, so settings survive the
            ' update.
            Assert.Contains("SMISoft Settings File", File.ReadAllText(ProgramFile("SettingsBackup.dat")))
        Finally
            ' The culture, the published version, the window state and the running timer are all
            ' put back so later tests start from the same state.
            Globalization.CultureInfo.DefaultThreadCurrentCulture = Nothing
            Publish("1.17")
            OnUi(Sub()
                     Forms.frmMain.WindowState = FormWindowState.Normal
                     Forms.frmMain.timermain.Start()
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCheckReportsAnUnreachableServerAndUpdatesSilentlyWhenAutoUpdateIsOn()
        StandIn.Stop()
        Try
            WaitUntil(Function() Not Forms.frmMain.bgworkerupdate.IsBusy)
            PostUi(Sub() Forms.frmMain.CheckForUpdatesToolStripMenuItem.PerformClick())
            ' The message text must match exactly, wording included.
            Assert.Equal("Problem: Enable to contact the server. Please try again later.", AnswerMessageBox())
        Finally
            StandIn.Start()
        End Try

        Publish("1.20")
        File.Delete(ProgramFile("Update.log"))
        File.Delete(ProgramFile("SettingsBackup.dat"))
        Try
            ' With auto-update on, the check starts the updater without asking, so the click runs
            ' through OnUi and no box is answered.
            OnUi(Sub() Settings.autoupdatevar = True)
            WaitUntil(Function() Not Forms.frmMain.bgworkerupdate.IsBusy)
            OnUi(Sub() Forms.frmMain.CheckForUpdatesToolStripMenuItem.PerformClick())
            WaitUntil(Function() File.Exists(ProgramFile("Update.log")) AndAlso File.ReadAllLines(ProgramFile("Update.log")).Length = 3)
            Assert.Contains("SMISoft Settings File", File.ReadAllText(ProgramFile("SettingsBackup.dat")))
            ' Not read-only, so that the restarted program can delete it.
            Assert.False(File.GetAttributes(ProgramFile("SettingsBackup.dat")).HasFlag(FileAttributes.ReadOnly))
            Assert.Empty(OpenMessageBoxes())
        Finally
            Publish("1.17")
            ' The attributes are reset to Normal so the next test can delete the file.
            File.SetAttributes(ProgramFile("SettingsBackup.dat"), FileAttributes.Normal)
            OnUi(Sub()
                     Settings.autoupdatevar = False
                     Forms.frmMain.WindowState = FormWindowState.Normal
                     Forms.frmMain.timermain.Start()
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub ReadMeIsShippedInTheProgramFolder()
        Using viewer As New RichTextBox
            ' LoadFile parses the file as RTF, so the check covers both that the file is present
            ' and that it is readable.
            viewer.LoadFile(ProgramFile("Readme.rtf"))
            Assert.Contains("Check for Updates", viewer.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTitleAndVersion()
        PostUi(Sub() Forms.frmMain.AboutToolStripMenuItem.PerformClick())
        ' "Version 1.17" matches the version the other tests publish back in their Finally blocks.
        Dim about As frmAbout = CType(WaitForForm(Function(f) TypeOf f Is frmAbout), frmAbout)
        OnUi(Sub()
                 Assert.Equal("About " & about.titlelbl.Text, about.Text)
                 Assert.Equal("Version 1.17", about.versionlbl.Text)
                 about.okbtn.PerformClick()
             End Sub)
        WaitUntil(Function() Not about.Visible)
    End Sub

    <Fact>
    Public Sub LogViewerListsNewestFirstCopiesAndClears()
        ' Two entries in the "date | address" form; the viewer numbers them in file order and
        ' lists the newest first, so the rows read 2 then 1.
        File.WriteAllText(ProgramFile("Log.txt"), "12/1/2026 10:00:00 AM | 10.0.0.1" & vbCrLf & "12/2/2026 11:00:00 AM | 10.0.0.2" & vbCrLf)
        ' The viewer reads the file when it is made; the one that logged the start goes.
        OnUi(Sub() Forms.frmLogViewer = Nothing)
        PostUi(Sub() Forms.frmMain.LogViewerToolStripMenuItem.PerformClick())
        Dim viewer As frmLogViewer = CType(WaitForForm(Function(f) TypeOf f Is frmLogViewer), frmLogViewer)
        OnUi(Sub()
                 Assert.Equal({"2", "1"}, viewer.LV1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                 viewer.LV1.Items(0).Selected = True
                 viewer.copybtn.PerformClick()
                 ' The copied text is the row number followed by the file line.
                 Assert.Equal("2 | 12/2/2026 11:00:00 AM | 10.0.0.2", Clipboard.GetText())
             End Sub)
        PostUi(Sub() viewer.clearbtn.PerformClick())
        ' Answering Yes empties the file rather than deleting it, as the next check shows.
        Assert.Equal("Confirmation: Do you really want to clear the logs?", AnswerMessageBox(DialogResult.Yes))
        WaitUntil(Function() viewer.LV1.Items.Count = 0)
        Assert.Equal("", File.ReadAllText(ProgramFile("Log.txt")))
        OnUi(Sub() viewer.Close())

        ' With logging off, the menu item shows a message instead of opening the viewer; logging
        ' is turned back on for later tests.
        OnUi(Sub() Settings.logvar = False)
        PostUi(Sub() Forms.frmMain.LogViewerToolStripMenuItem.PerformClick())
        Assert.Equal("Logs: Logging is disabled. Please enable Logging feature from General Settings", AnswerMessageBox())
        OnUi(Sub() Settings.logvar = True)
    End Sub

    <Fact>
    Public Sub MinimizedGoesToTheTrayAndDoubleClickBringsItBack()
        ' The window manager may pass over a request that comes while it is still mapping the window.
        For attempt As Integer = 1 To 5
            ' ShowInTaskbar turning false is the sign the window has gone to the tray. Each
            ' attempt waits two seconds, and the When filter lets the fifth timeout fail the test.
            OnUi(Sub() Forms.frmMain.WindowState = FormWindowState.Minimized)
            Try
                WaitUntil(Function() Not Forms.frmMain.ShowInTaskbar, 2)
                Exit For
            Catch ex As TimeoutException When attempt < 5
            End Try
        Next
        OnUi(Sub()
                 Assert.True(Forms.frmMain.notico.Visible)
                 ' The double click is raised through the icon's private OnDoubleClick, since no
                 ' real tray click can be made.
                 CallPrivate(Forms.frmMain.notico, "OnDoubleClick", EventArgs.Empty)
             End Sub)
        WaitUntil(Function() Forms.frmMain.WindowState = FormWindowState.Normal, 5)
    End Sub
End Class
