''' <summary>
''' Gives the IP display program a tabbed settings window whose choices are held in My.Settings and
''' partly pushed straight onto frmMain's labels and timermain. The constructor calls LoadSettings
''' to fill the combo boxes and check boxes from the stored settings before the window is shown.
''' Each tab then has its own Apply and Defaults buttons that write only that tab's settings and
''' call My.Settings.Save. Font and colour picks take effect at once and are saved only by Apply or
''' Defaults, while UpdateText keeps the four preview labels in step with frmMain.
''' </summary>
Public Class frmSettings

    ''' <summary>
    ''' The three dialogs are created once in the constructor and reused on every click, so each
    ''' handler reseeds the dialog's font, colour or file name before showing it.
    ''' </summary>
    Dim openfiledial As OpenFileDialog
    Dim fontdial As FontDialog
    Dim colordial As ColorDialog

    Private Sub font1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles font1.Click

        ' Seeding the dialog with the label's current font makes it open on what is already
        ' displayed, and Cancel leaves everything untouched.
        fontdial.Font = frmMain.currentiplbl.Font

        Dim re As DialogResult = fontdial.ShowDialog()
        If re = Windows.Forms.DialogResult.OK Then
            frmMain.currentiplbl.Font = fontdial.Font
            UpdateText()
            ' Only the text font changes currentiplbl's width, so only this handler recentres the
            ' label.
            PositionLabel()
            ' This setting stays in memory until an Apply or Defaults handler calls
            ' My.Settings.Save.
            My.Settings.txtfontvar = fontdial.Font
        End If

    End Sub
    Private Sub textcolbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textcolbtn.Click
        colordial.Color = frmMain.currentiplbl.ForeColor
        Dim re As DialogResult = colordial.ShowDialog()
        If re = Windows.Forms.DialogResult.OK Then
            frmMain.currentiplbl.ForeColor = colordial.Color
            UpdateText()
            My.Settings.txtcolorvar = colordial.Color
        End If
    End Sub
    Private Sub ipfontbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ipfontbtn.Click
        fontdial.Font = frmMain.iptxt.Font
        Dim re As DialogResult = fontdial.ShowDialog()
        If re = Windows.Forms.DialogResult.OK Then
            frmMain.iptxt.Font = fontdial.Font
            UpdateText()
            My.Settings.ipfontvar = fontdial.Font
        End If

    End Sub
    Private Sub ipcolbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ipcolbtn.Click
        colordial.Color = frmMain.iptxt.ForeColor
        Dim re As DialogResult = colordial.ShowDialog()
        If re = Windows.Forms.DialogResult.OK Then
            frmMain.iptxt.ForeColor = colordial.Color
            UpdateText()
            My.Settings.ipcolorvar = colordial.Color
        End If
    End Sub
    Private Sub okbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okbtn.Click

        My.Settings.Save()
        ' Unlike the other Apply handlers, which read closeapplychk, this one reads the stored
        ' closeapplyvar, so an unsaved tick in the General tab has no effect here.
        If My.Settings.closeapplyvar = True Then
            Me.Close()
        End If

    End Sub
    Private Sub autostarttimer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autostarttimer.CheckedChanged
        ' Unticking stops timermain at once, without waiting for Apply; ticking only re-enables
        ' the interval controls.
        If autostarttimer.Checked = True Then
            EnableControls()
        Else
            DisableControls()
            If frmMain.timermain.Enabled = True Then
                frmMain.timermain.Stop()
            End If
        End If
    End Sub
    Private Sub timerok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerok.Click
        ' The timer is stopped first so the new interval is set on a stopped timer and Start
        ' begins a fresh count.
        If frmMain.timermain.Enabled = True Then
            frmMain.timermain.Stop()
        End If

        If autostarttimer.Checked = True Then
            My.Settings.autostarttimervar = True
        Else
            My.Settings.autostarttimervar = False
        End If

        If autostarttimer.Checked = True Then
            ' The stored form is the typed number, a comma, then the unit index, e.g. "5,0" for
            ' five seconds or "2,1" for two minutes; LoadSettings splits it back apart.
            Dim timer_interval As String
            timer_interval = autotxt.Text

            ' If no unit is selected (index -1), neither branch runs, the interval setting is not
            ' written and the timer restarts with its previous interval. So does a count that is
            ' not a number above zero, after its error message.
            Try
                If combo2.SelectedIndex = 0 Then
                    frmMain.timermain.Interval = CalculateInterval(autotxt.Text, 0)
                    timer_interval += ",0"
                    My.Settings.timertimeinmilisec = timer_interval
                ElseIf combo2.SelectedIndex = 1 Then
                    frmMain.timermain.Interval = CalculateInterval(autotxt.Text, 1)
                    timer_interval += ",1"
                    My.Settings.timertimeinmilisec = timer_interval
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try

            frmMain.timermain.Start()
            timer_interval = ""
        End If

        My.Settings.Save()
        If My.Settings.closeapplyvar = True Then
            Me.Close()
        End If

    End Sub
    Private Sub timerdefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerdefaults.Click
        If frmMain.timermain.Enabled = True Then
            frmMain.timermain.Stop()
        End If

        ' The defaults are a timer that starts automatically and checks every 2 minutes, stored as
        ' "2,1" and giving CalculateInterval(2, 1) = 2 * 1000 * 60 = 120000 ms.
        My.Settings.autostarttimervar = True
        ' Setting Checked raises autostarttimer_CheckedChanged, which re-enables the interval
        ' controls.
        autostarttimer.Checked = True

        My.Settings.timertimeinmilisec = "2,1"
        My.Settings.Save()
        combo2.SelectedIndex = 1
        autotxt.Text = "2"
        frmMain.timermain.Interval = CalculateInterval(2, 1)

        If My.Settings.autostarttimervar = True Then
            frmMain.timermain.Start()
        End If
    End Sub
    Private Sub fontdefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontdefaults.Click
        If frmMain.timermain.Enabled = True Then
            frmMain.timermain.Stop()
        End If

        ' Both text and IP display go back to black 14 point regular Palatino Linotype, saved
        ' before frmMain is told to reapply its properties and reposition its label.
        With My.Settings
            .txtcolorvar = System.Drawing.Color.Black
            .txtfontvar = New Font("Palatino Linotype", 14, FontStyle.Regular)
            .ipcolorvar = System.Drawing.Color.Black
            .ipfontvar = New Font("Palatino Linotype", 14, FontStyle.Regular)
            .Save()
        End With

        frmMain.SetPropertise(True)
        frmMain.PositionLabel()
        ' Called last so the preview labels show the fonts and colours frmMain holds after the
        ' reset.
        UpdateText()
    End Sub
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateText()
    End Sub
    Private Sub soundsapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soundsapply.Click
        ' These flags are saved here; the chosen wave files themselves are copied by the select
        ' buttons as soon as they are picked.
        If playsound.Checked = True Then
            My.Settings.playsoundvar = True
        Else
            My.Settings.playsoundvar = False
        End If

        If playsounderror.Checked = True Then
            My.Settings.playsounderrorvar = True
        Else
            My.Settings.playsounderrorvar = False
        End If

        My.Settings.Save()

        If closeapplychk.Checked = True Then
            Me.Close()
        End If

    End Sub
    Private Sub soundsdefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soundsdefault.Click
        My.Settings.playsoundvar = True
        playsound.Checked = True

        My.Settings.playsounderrorvar = True
        playsounderror.Checked = True

        My.Settings.Save()

    End Sub
    Private Sub generaldefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles generaldefaults.Click

        ' The check boxes are set alongside the settings so the page matches what was saved; the
        ' logging setting and its check box are not part of this reset.
        With My.Settings
            .autostartvar = False
            autostart.Checked = False
            Using Regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                Regkey.DeleteValue("ShowMyIPSoftware", False)
            End Using

            .rightclickcopyipvar = True
            rightclickcopy.Checked = True

            .closeapplyvar = True
            closeapplychk.Checked = True

            .enablenotifyvar = True
            enablenotifychk.Checked = True

            .Save()
        End With

    End Sub
    Private Sub generalok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles generalok.Click
        With My.Settings
            If autostart.Checked = True Then
                .autostartvar = True
                ' Writing the executable path as a string value under the current user's Run key
                ' makes Windows start the program at logon.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "ShowMyIPSoftware", Application.ExecutablePath, Microsoft.Win32.RegistryValueKind.String)
            Else
                .autostartvar = False
                Dim Regkey As Microsoft.Win32.RegistryKey
                Regkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                ' Passing False to DeleteValue means a value that is already absent raises no
                ' error.
                Regkey.DeleteValue("ShowMyIPSoftware", False)
                Regkey.Close()
            End If

            If rightclickcopy.Checked = True Then
                .rightclickcopyipvar = True
            Else
                .rightclickcopyipvar = False
            End If

            If enablenotifychk.Checked = True Then
                .enablenotifyvar = True
            Else
                .enablenotifyvar = False
            End If

            If closeapplychk.Checked = True Then
                .closeapplyvar = True
            Else
                .closeapplyvar = False
            End If

            If enablelogschk.Checked = True Then
                .logvar = True
            Else
                .logvar = False
            End If

            .Save()
        End With

        If closeapplychk.Checked = True Then
            Me.Close()
        End If
    End Sub
    Private Sub autostartdefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autostartdefaults.Click
        ' The stored value is a FormWindowState, while the list shows index 0 "Minimized" and
        ' index 1 "Normal", so the default, Normal, selects index 1.
        My.Settings.windowstartmodevar = FormWindowState.Normal
        combo1.SelectedIndex = 1

        My.Settings.autocheckupdatevar = False
        autocheckupdatechk.Checked = False

        My.Settings.Save()

    End Sub
    Private Sub autostartok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autostartok.Click
        If combo1.SelectedIndex = 0 Then
            My.Settings.windowstartmodevar = FormWindowState.Minimized
        ElseIf combo1.SelectedIndex = 1 Then
            My.Settings.windowstartmodevar = FormWindowState.Normal
        End If

        If autocheckupdatechk.Checked = True Then
            My.Settings.autocheckupdatevar = True
        Else
            My.Settings.autocheckupdatevar = False
        End If

        ' autoupdatevar is written only while update checking is on; otherwise its previous value
        ' is kept.
        If autocheckupdatechk.Checked = True Then
            If autoupdatechk.Checked = True Then
                My.Settings.autoupdatevar = True
            Else
                My.Settings.autoupdatevar = False
            End If
        End If

        My.Settings.Save()

        If closeapplychk.Checked = True Then
            Me.Close()
        End If

    End Sub
    Private Sub selectipsoundbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectipsoundbtn.Click
        With openfiledial
            .DefaultExt = "wav"
            ' The picked file is copied over a fixed name in the program folder, so later picks
            ' overwrite earlier ones and the source file may be moved or deleted afterwards.
            .InitialDirectory = Application.StartupPath
            .Filter = "WAV Audio Files|*.wav"
            .FileName = ""
            .Title = "Select sound file for IP Change"

            If .ShowDialog() = DialogResult.OK Then

                Try
                    My.Computer.FileSystem.CopyFile(.FileName, Application.StartupPath + "\playsoundip.wav", True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                End Try

            End If
        End With
    End Sub
    Private Sub selecterrorsoundbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selecterrorsoundbtn.Click
        With openfiledial
            .DefaultExt = "wav"
            .InitialDirectory = Application.StartupPath
            .Filter = "WAV Audio Files|*.wav"
            .FileName = ""
            .Title = "Select sound file for Network Error"

            If .ShowDialog() = DialogResult.OK Then

                Try
                    My.Computer.FileSystem.CopyFile(.FileName, Application.StartupPath + "\playsounderror.wav", True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                End Try

            End If
        End With
    End Sub
    Private Sub playsound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles playsound.CheckedChanged
        ' The select button is usable only while its sound is switched on; LoadSettings sets the
        ' same state directly at start.
        If playsound.Checked = True Then
            selectipsoundbtn.Enabled = True
        Else
            selectipsoundbtn.Enabled = False
        End If
    End Sub
    Private Sub playsounderror_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles playsounderror.CheckedChanged
        If playsounderror.Checked = True Then
            selecterrorsoundbtn.Enabled = True
        Else
            selecterrorsoundbtn.Enabled = False
        End If
    End Sub
    Private Sub autocheckupdatechk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autocheckupdatechk.CheckedChanged
        ' autoupdatechk starts disabled in the designer and becomes usable only while update
        ' checking is ticked, matching how autostartok saves it.
        If autocheckupdatechk.Checked = True Then
            autoupdatechk.Enabled = True
        Else
            autoupdatechk.Enabled = False
        End If
    End Sub
    Private Sub UpdateText()

        lbl1.Text = frmMain.currentiplbl.Font.Name
        ' Color.Name gives the colour's name for named colours such as "Black" and a hexadecimal
        ' ARGB value for other colours.
        lbl2.Text = frmMain.currentiplbl.ForeColor.Name
        lbl3.Text = frmMain.iptxt.Font.Name
        lbl4.Text = frmMain.iptxt.ForeColor.Name

    End Sub
    Private Sub PositionLabel()
        Dim mypoint As System.Drawing.Point
        Dim mynewposition As Integer
        ' The division gives a Double that is rounded on assignment; for a 400 pixel wide form and
        ' a 120 pixel label the label goes to x = 200 - 60 = 140, always at y = 41.
        mynewposition = frmMain.Width / 2 - frmMain.currentiplbl.Width / 2
        mypoint = New Point(mynewposition, 41)
        frmMain.currentiplbl.Location = mypoint

    End Sub
    Private Sub EnableControls()
        ' When Checked actually changes, this raises autostarttimer_CheckedChanged, which calls
        ' back here; the second assignment sets the same value, so the event does not fire again.
        autostarttimer.Checked = True
        autolbl.Enabled = True
        autotxt.Enabled = True
        typelbl.Enabled = True
        combo2.Enabled = True
    End Sub
    Private Sub DisableControls()
        autostarttimer.Checked = False
        autolbl.Enabled = False
        autotxt.Enabled = False
        typelbl.Enabled = False
        combo2.Enabled = False
    End Sub
    ''' <summary>
    ''' Turns a number of seconds (choice 0) or minutes (choice 1) into milliseconds, e.g. "5" with
    ''' 0 gives 5000 and "2" with 1 gives 120000; any other choice returns the number unchanged, and
    ''' text CDbl cannot read makes it throw.
    ''' </summary>
    Private Function CalculateInterval(ByVal str As String, Optional ByVal choice As Integer = 1)
        Dim temp As Double = CDbl(str)

        If choice = 0 Then
            temp *= 1000
        ElseIf choice = 1 Then
            temp *= 1000
            temp *= 60
        End If

        Return temp
    End Function
    Friend Sub LoadSettings()

        ' Items are added here rather than in the designer, and the settings below depend on this
        ' order: combo1 index 0 is Minimized, combo2 index 0 is Seconds.
        combo1.Items.AddRange(New String() {"Minimized", "Normal"})
        combo2.Items.AddRange(New String() {"Seconds", "Minutes"})
        ' Seconds is preselected so a unit is chosen even when the timer settings below are
        ' skipped.
        combo2.SelectedIndex = 0

        If My.Settings.windowstartmodevar = FormWindowState.Normal Then
            combo1.SelectedIndex = 1
        Else
            combo1.SelectedIndex = 0
        End If

        If My.Settings.autostartvar = True Then
            autostart.Checked = True
        Else
            autostart.Checked = False
        End If

        If My.Settings.rightclickcopyipvar = True Then
            rightclickcopy.Checked = True
        Else
            rightclickcopy.Checked = False
        End If

        If My.Settings.autostarttimervar = True Then
            EnableControls()
        Else
            DisableControls()
        End If

        If My.Settings.autostarttimervar = True Then
            ' For "2,1" this gives "2" in the text box and Minutes in the list; a value with no
            ' comma, such as "5", gets a second entry of 0 and so shows Seconds.
            Dim myArr() As String = Split(My.Settings.timertimeinmilisec, ",")
            autotxt.Text = myArr(0)
            If myArr.Length = 1 Then
                Array.Resize(myArr, 2)
                myArr(1) = 0
            End If
            Dim temp As Integer = CInt(myArr(1))
            If temp = 0 Then
                ' Setting Text on a drop-down list selects the matching item, which updates
                ' SelectedIndex for timerok_Click.
                combo2.Text = combo2.Items(0)
            Else
                combo2.Text = combo2.Items(1)
            End If
            myArr = Nothing
        End If

        If My.Settings.playsoundvar = True Then
            playsound.Checked = True
            selectipsoundbtn.Enabled = True
        Else
            playsound.Checked = False
            selectipsoundbtn.Enabled = False
        End If

        If My.Settings.playsounderrorvar = True Then
            playsounderror.Checked = True
            selecterrorsoundbtn.Enabled = True
        Else
            playsounderror.Checked = False
            selecterrorsoundbtn.Enabled = False
        End If

        If My.Settings.closeapplyvar = True Then
            closeapplychk.Checked = True
        Else
            closeapplychk.Checked = False
        End If

        If My.Settings.enablenotifyvar = True Then
            enablenotifychk.Checked = True
        Else
            enablenotifychk.Checked = False
        End If

        If My.Settings.logvar = True Then
            enablelogschk.Checked = True
        Else
            enablelogschk.Checked = False
        End If

        If My.Settings.autocheckupdatevar = True Then
            ' Setting this check box raises autocheckupdatechk_CheckedChanged, so autoupdatechk
            ' becomes enabled when update checking is on.
            autocheckupdatechk.Checked = True
        Else
            autocheckupdatechk.Checked = False
        End If

        If My.Settings.autoupdatevar = True Then
            autoupdatechk.Checked = True
        Else
            autoupdatechk.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' LoadSettings must follow InitializeComponent because it fills controls created there; the
    ''' dialogs are created afterwards because only the click handlers use them.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadSettings()
        fontdial = New FontDialog
        colordial = New ColorDialog
        openfiledial = New OpenFileDialog
        ' The icon is taken from frmMain, so frmMain's instance is reached from this constructor.
        Me.Icon = frmMain.Icon

    End Sub

End Class
