''' <summary>
''' A settings window that edits the main form's fonts, colours and refresh timer, the sound files,
''' and start-up options, writing each choice into My.Settings. It reaches the main form through its
''' default instance, changing currentiplbl, iptxt and Timer1 directly, so changes show at once. The
''' constructor runs LoadSettings to copy stored values into the controls, and the apply and
''' defaults handlers copy them back and call My.Settings.Save. The timer period is stored as text
''' "count,unit", where unit 0 means seconds and 1 means minutes, and CalculateInterval turns it
''' into milliseconds.
''' </summary>
Public Class frmSettings

Private Sub font1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles font1.Click
        ' The dialog opens on the label's current font, so cancelling leaves everything as it was
        ' and only OK writes anything.
        fontdial.Font = frmMain.currentiplbl.Font
        If (fontdial.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            frmMain.currentiplbl.Font = fontdial.Font
            UpdateText()
            ' This comes after the font is applied, so centring uses the label's width under the
            ' new font.
            PositionLabel()
            ' The setting is only changed in memory here; it reaches disk when a later handler
            ' calls My.Settings.Save.
            My.Settings.txtfontvar = CType(fontdial.Font, Font)
        End If
    End Sub

    Private Sub textcolbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textcolbtn.Click
        ' Same pattern as the font button: start from the current colour, and apply and store it
        ' only on OK.
        colordial.Color = frmMain.currentiplbl.ForeColor
        If (colordial.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            frmMain.currentiplbl.ForeColor = colordial.Color
            UpdateText()
            My.Settings.txtcolorvar = colordial.Color
        End If
    End Sub

    Private Sub ipfontbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ipfontbtn.Click
        fontdial.Font = frmMain.iptxt.Font
        If (fontdial.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            frmMain.iptxt.Font = fontdial.Font
            UpdateText()
            ' Unlike the label font, iptxt is not re-centred after its font changes.
            My.Settings.ipfontvar = CType(fontdial.Font, Font)
        End If
    End Sub

    Private Sub ipcolbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ipcolbtn.Click
        colordial.Color = frmMain.iptxt.ForeColor
        If (colordial.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            frmMain.iptxt.ForeColor = colordial.Color
            UpdateText()
            My.Settings.ipcolorvar = colordial.Color
        End If
    End Sub

    Private Sub okbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okbtn.Click
        My.Settings.Save()
        ' This reads the stored closeapplyvar, not the check box, so an unapplied change to
        ' closeapplychk has no effect here.
        If My.Settings.closeapplyvar = True Then Me.Close()


    End Sub
    ''' <summary>
    ''' Both helpers set Checked to the value it already has, which raises no further
    ''' CheckedChanged, so this handler does not recurse.
    ''' </summary>
    Private Sub autostarttimer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autostarttimer.CheckedChanged
        'Call Function toggle the controls as checkbox is checked or unchecked
        If (autostarttimer.Checked = True) Then
            EnableControls()
        Else
            DisableControls()
            ' Unchecking stops a running timer at once, before any Apply, but does not touch the
            ' stored autostarttimervar.
            If (frmMain.Timer1.Enabled = True) Then
                frmMain.Timer1.Stop()
            End If
        End If
    End Sub

    Private Sub timerok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerok.Click
        Const auto As Boolean = True
        ' The timer is stopped before its Interval changes and restarted afterwards, so the new
        ' period counts from the restart.
        If (frmMain.Timer1.Enabled = True) Then frmMain.Timer1.Stop()
        Select Case autostarttimer.Checked
            Case False
                My.Settings.autostarttimervar = False

            ' The constant True lets Select Case match the checked state; only False and True are
            ' possible.
            Case auto
                My.Settings.autostarttimervar = True
        End Select
        If (autostarttimer.Checked = True) Then
            Dim oldinter, temptext As String
            oldinter = autotxt.Text
            temptext = combo2.Text
            Try
                ' If combo2 holds text matching neither item, neither branch runs: the setting is
                ' not written and the timer restarts with its old interval.
                If temptext = combo2.Items(0) Then
                    ' Timer.Interval rejects values below 1, so a count of 0 throws here, before
                    ' the setting is written, and the timer restarts with its previous interval.
                    frmMain.Timer1.Interval = CalculateInterval(autotxt.Text, 0)
                    ' Stored as "count,unit", for example "90,0", which LoadSettings splits on the
                    ' comma.
                    oldinter += ",0"
                    My.Settings.timertimeinmilisec = oldinter
                ElseIf temptext = combo2.Items(1) Then
                    ' Non-numeric text in autotxt makes CDbl throw inside CalculateInterval; the
                    ' Catch shows the message and the timer still restarts with its old interval.
                    frmMain.Timer1.Interval = CalculateInterval(autotxt.Text, 1)
                    oldinter += ",1"
                    My.Settings.timertimeinmilisec = oldinter
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
            ' The restart happens even after an error, so a running timer keeps its previous
            ' period rather than staying stopped.
            frmMain.Timer1.Start()
            oldinter = ""
        End If

        My.Settings.Save()
        If My.Settings.closeapplyvar = True Then Me.Close()


    End Sub

    Private Sub timerdefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerdefaults.Click
        If frmMain.Timer1.Enabled = True Then frmMain.Timer1.Stop()

        My.Settings.autostarttimervar = True
        autostarttimer.Checked = True

        ' "2,1" is two minutes, which matches the interval set below: 2 × 1000 × 60 = 120000 ms.
        My.Settings.timertimeinmilisec = "2,1"
        My.Settings.Save()
        combo2.Text = combo2.Items(1)
        autotxt.Text = "2"

        ' The timer was stopped above, and the interval is set before Start, so the new period
        ' applies from the first tick.
        frmMain.Timer1.Interval = CalculateInterval("2", 1)
        If My.Settings.autostarttimervar = True Then frmMain.Timer1.Start()

    End Sub

    Private Sub fontdefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontdefaults.Click
        If (frmMain.Timer1.Enabled = True) Then
            frmMain.Timer1.Stop()
        End If

        My.Settings.txtcolorvar = Color.Black
        My.Settings.txtfontvar = New System.Drawing.Font("Palatino Linotype", 14, FontStyle.Regular)

        My.Settings.ipcolorvar = Color.Black
        My.Settings.ipfontvar = New System.Drawing.Font("Palatino Linotype", 14, FontStyle.Regular)
        My.Settings.Save()

        ' The settings are saved before these calls on the main form, so anything it reads from
        ' My.Settings sees the new values.
        frmMain.SetPropertise(True)
        frmMain.PositionLabel()
        UpdateText()

    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        UpdateText()

    End Sub

    Private Sub soundsapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soundsapply.Click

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

        ' This reads the check box directly, so an unsaved change to closeapplychk still decides
        ' whether the window closes.
        If closeapplychk.Checked = True Then Me.Close()

    End Sub

    Private Sub soundsdefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soundsdefault.Click
        My.Settings.playsoundvar = True
        playsound.Checked = True

        My.Settings.playsounderrorvar = True
        playsounderror.Checked = True

        My.Settings.Save()

    End Sub

    Private Sub generaldefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles generaldefaults.Click
        My.Settings.autostartvar = False
        autostart.Checked = False
        My.Settings.rightclickcopyipvar = True
        rightclickcopy.Checked = True
        My.Settings.closeapplyvar = True
        closeapplychk.Checked = True
        My.Settings.enablenotifyvar = True
        enablenotifychk.Checked = True

        My.Settings.Save()


    End Sub

    Private Sub generalok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles generalok.Click
        Dim mykeyx As Microsoft.Win32.RegistryKey

        If autostart.Checked = True Then
            My.Settings.autostartvar = True
            ' The value in the machine-wide Run key makes Windows launch this executable at logon;
            ' writing under HKEY_LOCAL_MACHINE needs administrative rights.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "ShowMyIPSoftware", Application.ExecutablePath, Microsoft.Win32.RegistryValueKind.String)
        Else
            My.Settings.autostartvar = False
            mykeyx = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing False means no exception is thrown when the value is already absent.
            mykeyx.DeleteValue("ShowMyIPSoftware", False)
            mykeyx.Close()

        End If

        If rightclickcopy.Checked = True Then
            My.Settings.rightclickcopyipvar = True
        Else
            My.Settings.rightclickcopyipvar = False

        End If

        If enablenotifychk.Checked = True Then
            My.Settings.enablenotifyvar = True
        Else
            My.Settings.enablenotifyvar = False
        End If

        If closeapplychk.Checked = True Then
            My.Settings.closeapplyvar = True
        Else
            My.Settings.closeapplyvar = False
        End If

        My.Settings.Save()
        If closeapplychk.Checked = True Then Me.Close()

    End Sub

    Private Sub autostartdefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autostartdefaults.Click
        My.Settings.windowstartmodevar = 0
        ' Items(1) is "Normal", which matches windowstartmodevar 0 in the mapping used by
        ' autostartok and LoadSettings.
        combo1.Text = combo1.Items(1)
        My.Settings.autocheckupdatevar = False
        autocheckupdatechk.Checked = False


        My.Settings.Save()

    End Sub

    Private Sub autostartok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autostartok.Click
        ' Text outside the two listed entries leaves windowstartmodevar unchanged.
        Select Case combo1.Text
            Case "Minimized"
                My.Settings.windowstartmodevar = 1
            Case "Normal"
                My.Settings.windowstartmodevar = 0
        End Select

        If autocheckupdatechk.Checked = True Then
            My.Settings.autocheckupdatevar = True
        Else
            My.Settings.autocheckupdatevar = False
        End If
        My.Settings.Save()
        If closeapplychk.Checked = True Then Me.Close()

    End Sub

    Private Sub selectipsoundbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectipsoundbtn.Click
        With openfiledial
            .DefaultExt = "wav"
            .InitialDirectory = Application.StartupPath
            .Filter = "WAV Audio Files|*.wav"
            .FileName = ""
            .Title = "Select sound file for IP Change"
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Try
                    ' The chosen file is copied over a fixed name in the start-up folder,
                    ' overwriting any earlier copy; a failed copy, such as a locked or read-only
                    ' target, only shows a message.
                    My.Computer.FileSystem.CopyFile(.FileName, Application.StartupPath() + ("\playsoundip.wav"), True)
                Catch ex As Exception
                    MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error")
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
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                Try
                    ' Same fixed-name copy as the IP sound, with a different target name for the
                    ' error sound.
                    My.Computer.FileSystem.CopyFile(.FileName, Application.StartupPath() + ("\playsounderror.wav"), True)
                Catch ex As Exception
                    MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error")
                End Try

            End If
        End With
    End Sub

    Private Sub playsound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles playsound.CheckedChanged
        ' The file-picker button is usable only while its sound is switched on; LoadSettings sets
        ' the same pairing at start-up.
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

    ''' <summary>
    ''' The three dialogs are created in the constructor and reused for every pick, so each handler
    ''' resets the properties it relies on before showing one.
    ''' </summary>
    Dim openfiledial As OpenFileDialog
    Dim fontdial As FontDialog
    Dim colordial As ColorDialog

    Public Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadSettings()
        fontdial = New FontDialog()
        colordial = New ColorDialog
        openfiledial = New OpenFileDialog()
        Me.Icon = frmMain.Icon
    End Sub


    Private Sub UpdateText()
        ' Color.Name gives a known colour's name, or a hex ARGB string for a custom colour.
        lbl1.Text = (frmMain.currentiplbl.Font.Name)
        lbl2.Text = (frmMain.currentiplbl.ForeColor.Name)
        lbl3.Text = (frmMain.iptxt.Font.Name)
        lbl4.Text = (frmMain.iptxt.ForeColor.Name)

    End Sub


    Private Sub PositionLabel()
        Dim xpos As Integer
        ' Integer division by "/" yields a Double that is rounded to the nearest even integer on
        ' assignment: a 400-wide form and a 151-wide label give 200 − 75.5 = 124.5, which becomes
        ' 124.
        xpos = frmMain.Width / 2 - frmMain.currentiplbl.Width / 2
        ' The vertical position is fixed at 41; only the horizontal position follows the width.
        frmMain.currentiplbl.Location = New Point(xpos, 41)
    End Sub

    Private Sub EnableControls()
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
    ''' With no As clause the result is returned as Object holding a Double. For example "90" with
    ''' choice 0 gives 90000 ms, and "2" with choice 1 gives 2 × 1000 × 60 = 120000 ms. Any other
    ''' choice leaves the number as given, which is then read as milliseconds.
    ''' </summary>
    Private Function CalculateInterval(ByVal str As String, Optional ByVal choice As Integer = 1)
        Dim number As Double
        number = CDbl(str)
        If choice = 0 Then
            number *= 1000
        ElseIf choice = 1 Then
            number *= 1000
            number *= 60
        End If
        Return number
    End Function


    ''' <summary>
    ''' Items are appended, so calling this more than once would list each combo entry twice.
    ''' Setting check boxes here also raises their CheckedChanged handlers.
    ''' </summary>
    Friend Sub LoadSettings()

        combo1.Items.Add("Minimized")
        combo1.Items.Add("Normal")

        combo2.Items.Add("Seconds")
        combo2.Items.Add("Minutes")
        ' Seconds is preselected and is replaced below only when the timer setting is on and names
        ' a unit.
        combo2.Text = combo2.Items(0)

        Select Case My.Settings.windowstartmodevar
            Case 1
                combo1.Text = combo1.Items(0)
            Case 0
                combo1.Text = combo1.Items(1)
        End Select

        Const autovar As Boolean = True
        Select Case My.Settings.autostartvar
            Case False
                autostart.Checked = False
            Case autovar
                autostart.Checked = True

        End Select

        Select Case My.Settings.rightclickcopyipvar
            Case False
                rightclickcopy.Checked = False
            Case autovar
                rightclickcopy.Checked = True

        End Select


        Select Case My.Settings.autostarttimervar
            Case False
                DisableControls()
            Case autovar
                EnableControls()

        End Select
        If My.Settings.autostarttimervar = True Then

            Dim arrcon() As String
            ' A stored "5" with no comma gives one element; the array is then widened and its unit
            ' is set to 0, so it reads as 5 seconds.
            arrcon = Split(My.Settings.timertimeinmilisec, ",")
            autotxt.Text = arrcon(0)
            If arrcon.Length = 1 Then
                Array.Resize(arrcon, 2)
                arrcon(1) = 0
            End If

            ' A unit that is not an integer makes CType throw here; a unit other than 0 or 1 keeps
            ' the Seconds default.
            Select Case CType(arrcon(1), Integer)

                Case 0
                    combo2.Text = combo2.Items(0)
                Case 1
                    combo2.Text = combo2.Items(1)
            End Select
            arrcon = Nothing

        End If


        If (My.Settings.playsoundvar = True) Then
            playsound.Checked = True
            selectipsoundbtn.Enabled = True
        Else
            playsound.Checked = False
            selectipsoundbtn.Enabled = False
        End If

        If (My.Settings.playsounderrorvar = True) Then
            playsounderror.Checked = True
            selecterrorsoundbtn.Enabled = True
        Else
            playsounderror.Checked = False
            selecterrorsoundbtn.Enabled = False
        End If


        If (My.Settings.closeapplyvar = True) Then
            closeapplychk.Checked = True
        Else
            closeapplychk.Checked = False
        End If


        If (My.Settings.enablenotifyvar = True) Then
            enablenotifychk.Checked = True
        Else
            enablenotifychk.Checked = False
        End If

        If (My.Settings.autocheckupdatevar = True) Then
            autocheckupdatechk.Checked = True
        Else
            autocheckupdatechk.Checked = False
        End If

    End Sub

End Class
