' Drives each tab of the settings window the way a user would: it opens the window from the main
' menu, picks a tab, changes controls and presses that tab's Apply or OK button. It then checks
' the stored Settings value and its effect on the main window, such as colours, fonts, the timer
' interval or the registry Run entry. Each test ends by pressing the tab's defaults button and
' closing the window. This leaves the shared state as the next test expects and relies on "close
' after Apply" being on.
Imports Microsoft.Win32

<Collection("Program")>
Public Class SettingsTests

    ''' <summary>Opens Tools > Settings on the given tab.</summary>
    Private Shared Function OpenSettings(ByVal tab As Func(Of frmSettings, TabPage)) As frmSettings
        ' Open shows the window through the given menu item and returns it once it is up.
        Dim window As frmSettings = Open(Of frmSettings)(Function() Forms.frmMain.SettingsToolStripMenuItem)
        ' Settings here is the window's tab control, not the program's stored settings.
        OnUi(Sub() window.Settings.SelectedTab = tab(window))
        Return window
    End Function

    ''' <summary>Presses a button that closes the window when "close after Apply" is on, and waits for it to close.</summary>
    Private Shared Sub ApplyAndClose(ByVal window As frmSettings, ByVal apply As Func(Of Button))
        OnUi(Sub() apply().PerformClick())
        WaitUntil(Function() Not window.Visible)
    End Sub

    <Fact>
    Public Sub FontTabAppliesAColourToTheMainWindowAndDefaultsResetIt()
        Dim window As frmSettings = OpenSettings(Function(w) w.FontSettings)
        PostUi(Sub() window.textcolbtn.PerformClick())
        ' The colour picker is a separate form; its owning dialog and OK button are reached
        ' through private fields, because the picker has no public way to choose a colour.
        Dim picker As Form = WaitForForm(Function(f) f.GetType().Name = "DialogForm")
        OnUi(Sub()
                 Dim dialog As ColorDialog = CType(Field(picker, "owner"), ColorDialog)
                 dialog.Color = Color.Red
                 CType(Field(dialog, "okButton"), Button).PerformClick()
             End Sub)
        ' The colour reaches the main window as soon as it is chosen, before OK is pressed.
        WaitUntil(Function() Forms.frmMain.currentiplbl.ForeColor = Color.Red)
        OnUi(Sub()
                 Assert.Equal("Red", window.lbl2.Text)
                 Assert.Equal(Color.Red, Settings.txtcolorvar)
             End Sub)
        ApplyAndClose(window, Function() window.okbtn)

        window = OpenSettings(Function(w) w.FontSettings)
        OnUi(Sub()
                 ' Defaults give black text and an IP font size of 14.
                 window.fontdefaults.PerformClick()
                 Assert.Equal(Color.Black, Forms.frmMain.currentiplbl.ForeColor)
                 Assert.Equal(14, Forms.frmMain.iptxt.Font.Size)
                 Assert.Equal(Color.Black, Settings.txtcolorvar)
                 Assert.Equal("Black", window.lbl2.Text)
             End Sub)
        ApplyAndClose(window, Function() window.okbtn)
    End Sub

    <Fact>
    Public Sub TimerTabSetsTheMainWindowsIntervalAndDefaultsResetIt()
        Dim window As frmSettings = OpenSettings(Function(w) w.TimerSettings)
        OnUi(Sub()
                 ' 30 in unit 0 is stored as "30,0" and gives 30000 ms, and autostarttimer leaves
                 ' the timer running.
                 window.autostarttimer.Checked = True
                 window.autotxt.Text = "30"
                 window.combo2.SelectedIndex = 0
             End Sub)
        ApplyAndClose(window, Function() window.timerok)
        OnUi(Sub()
                 Assert.Equal("30,0", Settings.timertimeinmilisec)
                 Assert.Equal(30000, Forms.frmMain.timermain.Interval)
                 Assert.True(Forms.frmMain.timermain.Enabled)
             End Sub)

        window = OpenSettings(Function(w) w.TimerSettings)
        OnUi(Sub()
                 ' Defaults give "2,1", 2 minutes, which is 120000 ms.
                 window.timerdefaults.PerformClick()
                 Assert.Equal("2,1", Settings.timertimeinmilisec)
                 Assert.Equal(120000, Forms.frmMain.timermain.Interval)
                 Assert.Equal("2", window.autotxt.Text)
             End Sub)
        ApplyAndClose(window, Function() window.timerok)

        ' A count of zero is refused: the interval, its setting and the running timer stay.
        window = OpenSettings(Function(w) w.TimerSettings)
        OnUi(Sub() window.autotxt.Text = "0")
        PostUi(Sub() window.timerok.PerformClick())
        ' The error box still lets the window close, but nothing is applied.
        Assert.StartsWith("Error: ", AnswerMessageBox())
        WaitUntil(Function() Not window.Visible)
        OnUi(Sub()
                 Assert.Equal("2,1", Settings.timertimeinmilisec)
                 Assert.Equal(120000, Forms.frmMain.timermain.Interval)
                 Assert.True(Forms.frmMain.timermain.Enabled)
                 window.autotxt.Text = "2"
             End Sub)
    End Sub

    <Fact>
    Public Sub SoundsTabSwitchesSoundsAndCopiesTheChosenWave()
        Dim window As frmSettings = OpenSettings(Function(w) w.soundstab)
        ' Turning the error sound off is stored only when Apply is pressed.
        OnUi(Sub() window.playsounderror.Checked = False)
        ApplyAndClose(window, Function() window.soundsapply)
        Assert.False(OnUi(Function() Settings.playsounderrorvar))

        window = OpenSettings(Function(w) w.soundstab)
        OnUi(Sub()
                 ' Defaults turn the error sound back on, which also enables its select button.
                 window.soundsdefault.PerformClick()
                 Assert.True(Settings.playsounderrorvar)
                 Assert.True(window.selecterrorsoundbtn.Enabled)
             End Sub)
        Dim original As Byte() = File.ReadAllBytes(ProgramFile("playsoundip.wav"))
        Dim chosen As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".wav")
        Dim wave As Byte() = CType(original.Clone(), Byte())
        ' Changing the last byte makes the chosen file differ from the shipped one, so a
        ' byte-for-byte match proves it was copied over playsoundip.wav.
        wave(wave.Length - 1) = 1
        File.WriteAllBytes(chosen, wave)
        Try
            PostUi(Sub() window.selectipsoundbtn.PerformClick())
            AnswerFileDialog(chosen)
            WaitUntil(Function() File.ReadAllBytes(ProgramFile("playsoundip.wav")).SequenceEqual(wave))
        Finally
            ' The shipped wave is written back even if the wait fails.
            File.WriteAllBytes(ProgramFile("playsoundip.wav"), original)
        End Try
        ApplyAndClose(window, Function() window.soundsapply)
    End Sub

    <Fact>
    Public Sub OnStartTabSavesStartModeAndUpdateSwitches()
        Dim window As frmSettings = OpenSettings(Function(w) w.startuptab)
        Try
            OnUi(Sub()
                     ' List index 0 is stored as mode 1, and the defaults below pair mode 0 with
                     ' index 1.
                     window.combo1.SelectedIndex = 0
                     window.autocheckupdatechk.Checked = True
                     window.autoupdatechk.Checked = True
                 End Sub)
            ApplyAndClose(window, Function() window.autostartok)
            OnUi(Sub()
                     Assert.Equal(1, Settings.windowstartmodevar)
                     Assert.True(Settings.autoupdatevar)
                 End Sub)

            window = OpenSettings(Function(w) w.startuptab)
            OnUi(Sub()
                     window.autostartdefaults.PerformClick()
                     Assert.Equal(0, Settings.windowstartmodevar)
                     Assert.Equal(1, window.combo1.SelectedIndex)
                     Assert.False(Settings.autocheckupdatevar)
                     ' With the update check off, the auto-update box is disabled.
                     Assert.False(window.autoupdatechk.Enabled)
                 End Sub)
            ApplyAndClose(window, Function() window.autostartok)
        Finally
            ' These two switches go back to the values that the update tests expect.
            OnUi(Sub()
                     Settings.autocheckupdatevar = True
                     Settings.autoupdatevar = False
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub GeneralTabWritesTheRunValueAndTheSwitches()
        ' The startup entry lives under the current user's Run key, so no elevated rights are
        ' needed.
        Dim run As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        Dim window As frmSettings = OpenSettings(Function(w) w.generaltab)
        OnUi(Sub()
                 window.autostart.Checked = True
                 window.rightclickcopy.Checked = False
             End Sub)
        ApplyAndClose(window, Function() window.generalok)
        ' Turning autostart on writes the executable's path under the value name
        ' "ShowMyIPSoftware".
        Assert.Equal(Application.ExecutablePath, Registry.CurrentUser.OpenSubKey(run).GetValue("ShowMyIPSoftware"))
        Assert.False(OnUi(Function() Settings.rightclickcopyipvar))

        window = OpenSettings(Function(w) w.generaltab)
        OnUi(Sub()
                 window.autostart.Checked = False
                 ' With "close after Apply" off, the window stays open, so the checks that follow
                 ' can run in the same UI call.
                 window.closeapplychk.Checked = False
                 window.generalok.PerformClick()
                 Assert.True(window.Visible)
                 ' Turning autostart off removes the value rather than leaving it empty.
                 Assert.Null(Registry.CurrentUser.OpenSubKey(run).GetValue("ShowMyIPSoftware"))
                 Assert.False(Settings.closeapplyvar)
                 ' Defaults turn right-click copy and "close after Apply" back on, so the last
                 ' step closes the window.
                 window.generaldefaults.PerformClick()
                 Assert.True(Settings.rightclickcopyipvar)
                 Assert.True(Settings.closeapplyvar)
                 Assert.True(window.closeapplychk.Checked)
             End Sub)
        ApplyAndClose(window, Function() window.generalok)
    End Sub
End Class
