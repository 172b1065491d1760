' Main window of a tray utility that shows the machine's public IP address. A background worker
' fetches a web page, strips its tags and keeps the text after the first colon. It then writes
' that text into the text box and the tray icon on the UI thread, with a balloon and a sound only
' when the value changes. The timer, the refresh button and menu item, and the system
' network-change events all start that same worker, each skipping the start if it is already
' running. A second worker compares a version number from a server with currentversion.
' My.Settings drives fonts, colors, the timer interval and the start state, and can be exported to
' and imported from a file of one value per line, whose order both sides share.
Imports System.Net
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' These fields are used by bgworkermain; bgworkerupdate, which can run at the same time,
    ''' keeps its own.
    ''' </summary>
    Dim request As HttpWebRequest
    Dim response As HttpWebResponse
    Dim reader As StreamReader
    Dim str As String
    Dim strarray() As String
    Dim OFD1 As OpenFileDialog
    Dim SFD1 As SaveFileDialog

    Private Sub bgworkermain_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgworkermain.DoWork
        ' The request is rebuilt on every run because an HttpWebRequest can only be sent once; the
        ' 4.5 second timeout turns a dead connection into the error path below instead of a
        ' hanging worker.
        request = HttpWebRequest.Create("http://checkip.dyndns.org/")
        request.Timeout = 4500
        Try
            response = CType(request.GetResponse, HttpWebResponse)
        Catch ex As Exception
            ' The controls are changed on the thread that owns them.
            Me.Invoke(New MethodInvoker(Sub()
            Dim tbtxt, errortxt As String
            tbtxt = iptxt.Text
            errortxt = "Network Error"
            iptxt.Text = errortxt
            notico.Text = errortxt
            ' The old text is read first so the balloon and error sound fire only on the change
            ' into the error state; repeated failures leave the text at "Network Error" and stay
            ' silent.
            If tbtxt <> iptxt.Text Then
                If Me.WindowState = FormWindowState.Minimized Then
                    notico.BalloonTipText = errortxt
                    notico.BalloonTipIcon = ToolTipIcon.Error
                    If My.Settings.enablenotifyvar Then
                        notico.ShowBalloonTip(5000)
                    End If
                End If
                PlaySoundAfterIPChangeError()
            End If
            ' Cleared on both the error and success paths, so whichever result arrives first is
            ' the silent one and later changes make sound.
            dontplayatstart = False
            End Sub))
            Exit Sub
        End Try

        ' Reached only when GetResponse succeeded; a failed request has already left through Exit
        ' Sub above.
        reader = New StreamReader(response.GetResponseStream)
        str = reader.ReadToEnd
        reader.Close()

        Dim pattern As String = "<[^>]*>"

        str = System.Text.RegularExpressions.Regex.Replace(str, pattern, "")
        strarray = Split(str, ":")

        Dim textboxtext As String
        ' The controls are changed on the thread that owns them.
        Me.Invoke(New MethodInvoker(Sub()
        textboxtext = iptxt.Text
        iptxt.Text = strarray(1).Trim
        notico.BalloonTipIcon = ToolTipIcon.Info
        notico.Text = "Current IP : " + strarray(1).Trim
        notico.BalloonTipText = "Current IP : " + strarray(1).Trim
        ' Comparing with the previous text means an unchanged address only refreshes the tray
        ' text; the balloon and sound need a new value, and the first value after start also
        ' counts as new.
        If textboxtext <> strarray(1).Trim Then
            If Me.WindowState = FormWindowState.Minimized AndAlso My.Settings.enablenotifyvar Then
                notico.ShowBalloonTip(10000)
            End If
            PlaySoundAfterIPChange()
        End If
        strarray = Nothing
        str = ""
        dontplayatstart = False
        iptxt.Focus()
        End Sub))
    End Sub

    ''' <summary>
    ''' Applies the saved look and timer to the form. ImportSettings passes restoring=True so an
    ''' import does not minimize or hide the window; only the constructor's call applies the start
    ''' mode.
    ''' </summary>
    Friend Sub SetPropertise(Optional ByVal restoring As Boolean = False)
        currentiplbl.Font = My.Settings.txtfontvar
        currentiplbl.ForeColor = My.Settings.txtcolorvar
        iptxt.Font = My.Settings.ipfontvar
        iptxt.ForeColor = My.Settings.ipcolorvar
        If Not restoring Then
            If My.Settings.windowstartmodevar = FormWindowState.Minimized Then
                Me.ShowInTaskbar = False
                Me.WindowState = My.Settings.windowstartmodevar
            End If
        End If

        Dim str() As String
        ' The setting holds "value,unit", for example "5,1": the value 5 and unit 1 (minutes) give
        ' CalculateInterval(5, 1) = 5 * 1000 * 60 = 300000 ms for the timer.
        str = Split(My.Settings.timertimeinmilisec, ",")
        Timer1.Interval = CalculateInterval(CInt(str(0)), CInt(str(1)))
        If My.Settings.autostarttimervar = True Then
            Timer1.Start()
        End If
        str = Nothing
    End Sub

    Friend Sub PositionLabel()
        Dim xx As Integer
        ' Centers the label across the form at a fixed top of 41. For a form 300 wide and a label
        ' 100 wide, 150 - 50 = 100. The Double result is rounded when stored in the Integer.
        xx = Me.Width / 2 - (currentiplbl.Width / 2)
        currentiplbl.Location = New Point(xx, 41)
    End Sub

    ''' <summary>
    ''' Turns a count into milliseconds: choice 0 multiplies by 1000 (seconds), 1 by 60000
    ''' (minutes), and any other choice returns the number unchanged. The declared String parameter
    ''' receives an Integer from SetPropertise and is converted back with CDbl.
    ''' </summary>
    Private Function CalculateInterval(ByVal str As String, Optional ByVal choice As Integer = 1)
        Dim intvariable As Double
        intvariable = CDbl(str)
        If choice = 0 Then
            intvariable = intvariable * 1000
        ElseIf choice = 1 Then
            intvariable = intvariable * 1000 * 60
        End If
        Return intvariable
    End Function

    ''' <summary>
    ''' Subscribed in the constructor to a shared system event raised off the UI thread; it only
    ''' starts the worker, which marshals its own UI updates.
    ''' </summary>
    Public Sub NetworkChange_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As System.Net.NetworkInformation.NetworkAvailabilityEventArgs)
        If Not bgworkermain.IsBusy Then
            bgworkermain.RunWorkerAsync()
        End If
    End Sub

    Public Sub NetworkChange_NetworkAddressChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bgworkermain.IsBusy Then
            bgworkermain.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' True until the first main-worker result has been shown, and checked by both sound methods,
    ''' so the check made at startup never plays a sound.
    ''' </summary>
    Dim dontplayatstart As Boolean = True

    Private Sub PlaySoundAfterIPChange()
        If Not dontplayatstart Then
            Try
                If My.Settings.playsoundvar Then
                    ' The sound file is looked up next to the executable; a failure to play is
                    ' reported in a message box instead of ending the caller.
                    My.Computer.Audio.Play(Windows.Forms.Application.StartupPath + "\playsoundip.wav", AudioPlayMode.Background)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            End Try
        End If
    End Sub

    Private Sub PlaySoundAfterIPChangeError()
        If Not dontplayatstart Then
            Try
                If My.Settings.playsounderrorvar Then
                    My.Computer.Audio.Play(Windows.Forms.Application.StartupPath + "\playsounderror.wav", AudioPlayMode.Background)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Compared as a number with the version the update server returns.
    ''' </summary>
    Friend currentversion As Double = 1.12
    Private Sub bgworkerupdate_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerupdate.DoWork
        ' Locals shadow the class fields of the same names, so this worker and bgworkermain do not
        ' overwrite each other's request or text.
        Dim request As HttpWebRequest, response As HttpWebResponse, reader As StreamReader, str As String, strarray() As String
        request = HttpWebRequest.Create("http://site.example/update/smisoftupdatecheck")
        request.Timeout = 3000
        Try
            response = CType(request.GetResponse, HttpWebResponse)
        Catch ex As Exception
            ' The constructor passes True for the automatic check, which stays silent on failure.
            ' The menu item passes no argument, and its Nothing compares equal to False, so a
            ' manual check reports the problem.
            If e.Argument = False Then
                MsgBox("Enable to contact the server. Please try again later.", MsgBoxStyle.Exclamation, "Problem")
            End If
            Exit Sub
        End Try
        reader = New StreamReader(response.GetResponseStream)
        str = reader.ReadToEnd
        reader.Close()
        ' The reply is read as "label:version", and the version is compared to currentversion as a
        ' Double, read with a dot whatever the locale. For example "x:1.2" gives 1.2 > 1.12, so the
        ' update prompt appears.
        strarray = Split(str, ":")
        ' Only a strictly greater version prompts. An equal or lower one gives the "latest
        ' version" message, and only for a manual check.
        If Double.Parse(strarray(1), Globalization.CultureInfo.InvariantCulture) > currentversion Then
            Dim dr As DialogResult = MessageBox.Show("Version " + strarray(1) + " is available. Do you want to check the website for more details now ?", "Update Notification", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr = Windows.Forms.DialogResult.Yes Then
                System.Diagnostics.Process.Start("http://site.example/projects/smisoft.html")
            End If
        Else
            If e.Argument = False Then
                MsgBox("You are using the latest version of Show My IP Software.", MsgBoxStyle.Information, "Info")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticks arriving while a check is still running are dropped, not queued; the next tick tries
    ''' again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not bgworkermain.IsBusy Then
            bgworkermain.RunWorkerAsync()
        End If
    End Sub

    Private Sub copybtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copybtn.Click
        Clipboard.SetText(iptxt.Text)
    End Sub

    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Application.Exit()
    End Sub

    Private Sub refreshbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshbtn.Click
        If Not bgworkermain.IsBusy Then
            bgworkermain.RunWorkerAsync()
        End If
    End Sub
    Private Sub RefrToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefrToolStripMenuItem.Click
        If Not bgworkermain.IsBusy Then
            bgworkermain.RunWorkerAsync()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Clipboard.SetText(iptxt.Text)
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        frmSettings.ShowDialog()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        If Not bgworkerupdate.IsBusy Then
            bgworkerupdate.RunWorkerAsync()
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Brings back a window that frmMain_SizeChanged hid when it was minimized; a window already
    ''' shown is left as it is.
    ''' </summary>
    Private Sub notico_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles notico.DoubleClick
        If Me.WindowState = FormWindowState.Minimized OrElse Not Me.Visible Then
            Me.Show()
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub notico_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles notico.MouseDown
        ' Right-click copying happens on mouse down and only when the setting is on; other buttons
        ' fall through to the icon's normal handling.
        If My.Settings.rightclickcopyipvar = True And e.Button = Windows.Forms.MouseButtons.Right Then
            Clipboard.SetText(iptxt.Text)
        End If
    End Sub

    Private Sub MACAddressViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MACAddressViewerToolStripMenuItem.Click
        frmMACviewer.ShowDialog()
    End Sub

    Private Sub IPAddressResolverToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPAddressResolverToolStripMenuItem.Click
        frmResolver.ShowDialog()
    End Sub

    Private Sub CompleteNetworkInformationToolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompleteNetworkInformationToolToolStripMenuItem.Click
        frmCompleteInfo.ShowDialog()
    End Sub

    Private Sub PingToolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PingToolToolStripMenuItem.Click
        frmPingTool.ShowDialog()
    End Sub

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Minimizing hides the form, so the tray icon is the only way back, through a
        ' double-click.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If
    End Sub

    Private Sub ReadMeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadMeToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start(Windows.Forms.Application.StartupPath + "\Readme.rtf")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

#Region "ImportExport"
    ''' <summary>
    ''' Writes fourteen serialized settings in a fixed order, then a blank line and a notice.
    ''' ImportSettings reads the lines back by position, so the two lists must change together.
    ''' </summary>
    Private Sub ExportSettings(ByVal Filename As String)
        ' A file exported before is read-only; it is replaced.
        If File.Exists(Filename) Then File.SetAttributes(Filename, FileAttributes.Normal)
        Dim settingsfile As StreamWriter = New StreamWriter(Filename, False)
        Try
            Dim collection As Configuration.SettingsPropertyValueCollection
            collection = My.Settings.PropertyValues

            settingsfile.WriteLine(collection.Item("txtfontvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("txtcolorvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("ipfontvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("ipcolorvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("windowstartmodevar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("autostartvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("rightclickcopyipvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("autostarttimervar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("timertimeinmilisec").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("playsoundvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("closeapplyvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("playsounderrorvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("enablenotifyvar").SerializedValue.ToString)
            settingsfile.WriteLine(collection.Item("autocheckupdatevar").SerializedValue.ToString)
            collection = Nothing

            settingsfile.WriteLine()
            settingsfile.WriteLine("SMISoft Settings File. Please dont modify these settings.")
            settingsfile.Close()
            settingsfile.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            ' A write that fails partway deletes the file, so no partial settings file is left
            ' behind; the read-only mark is set only after a complete write.
            My.Computer.FileSystem.DeleteFile(Filename, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            Exit Sub
        End Try
        System.IO.File.SetAttributes(Filename, IO.FileAttributes.ReadOnly)
    End Sub

    ''' <summary>
    ''' Reads the lines in the order ExportSettings wrote them. Any failure stops the import before
    ''' Save, SetPropertise and PositionLabel run. Values assigned before the failing line stay in
    ''' memory unsaved.
    ''' </summary>
    Private Sub ImportSettings(ByVal Filename As String)
        Dim settingsfile As StreamReader = New StreamReader(Filename)
        Try
            Dim str() As String
            ReDim str(1)
            With My.Settings
                ' A serialized font looks like "Arial, 12pt": the split gives "Arial" and " 12pt",
                ' cutting at "pt" leaves " 12", and CSng gives size 12. Only the name and size are
                ' rebuilt, so any style written after the size is not restored.
                str = Split(settingsfile.ReadLine.Trim, ",")
                str(1) = str(1).Remove(str(1).IndexOf("pt"))
                .txtfontvar = New Font(str(0), CSng(str(1)))
                ' The converter reads a named color as well as an "R, G, B" one.
                .txtcolorvar = ComponentModel.TypeDescriptor.GetConverter(GetType(Color)).ConvertFromString(settingsfile.ReadLine.Trim)
                str = Split(settingsfile.ReadLine.Trim, ",")
                str(1) = str(1).Remove(str(1).IndexOf("pt"))
                .ipfontvar = New Font(str(0), CSng(str(1)))
                .ipcolorvar = ComponentModel.TypeDescriptor.GetConverter(GetType(Color)).ConvertFromString(settingsfile.ReadLine.Trim)
                .windowstartmodevar = CInt(settingsfile.ReadLine.Trim)
                .autostartvar = CBool(settingsfile.ReadLine.Trim)
                .rightclickcopyipvar = CBool(settingsfile.ReadLine.Trim)
                .autostarttimervar = CBool(settingsfile.ReadLine.Trim)
                .timertimeinmilisec = settingsfile.ReadLine.Trim
                .playsoundvar = CBool(settingsfile.ReadLine.Trim)
                .closeapplyvar = CBool(settingsfile.ReadLine.Trim)
                .playsounderrorvar = CBool(settingsfile.ReadLine.Trim)
                .enablenotifyvar = CBool(settingsfile.ReadLine.Trim)
                Dim tmp As String
                ' A file whose last value is missing reaches the blank separator line here, so ""
                ' reads as False. A line missing entirely gives Nothing, Trim fails, and the Catch
                ' below handles it.
                tmp = settingsfile.ReadLine.Trim
                If tmp = "" Then
                    .autocheckupdatevar = False
                Else
                    .autocheckupdatevar = CBool(tmp)
                End If
            End With
            settingsfile.Close()
            Array.Clear(str, 0, str.Length())
        Catch ex As Exception
            MsgBox(ex.Message)
            settingsfile.Close()
            Exit Sub
        End Try
        ' Saved only after every line parsed, then reapplied with restoring=True so the window
        ' state is kept while fonts, colors and the timer change.
        My.Settings.Save()
        SetPropertise(True)
        PositionLabel()
    End Sub

    Private Sub ExportSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSettingsToolStripMenuItem.Click
        With SFD1
            .DefaultExt = "dat"
            .InitialDirectory = Application.StartupPath
            ' Exporting over a file needs the user's confirmation first; ExportSettings then
            ' clears the old file's read-only mark before writing.
            .OverwritePrompt = True
            .Filter = "DAT File|*.dat"
            Try
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ExportSettings(SFD1.FileName)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        End With
    End Sub

    Private Sub ImportSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportSettingsToolStripMenuItem.Click
        With OFD1
            .DefaultExt = "dat"
            .InitialDirectory = Application.StartupPath
            .Filter = "DAT File|*.dat"
            Try
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ImportSettings(OFD1.FileName)
                End If
                ' Runs whether or not a file was chosen, so the settings form always reloads from
                ' My.Settings afterwards.
                frmSettings.LoadSettings()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        End With
    End Sub
#End Region

    ''' <summary>
    ''' The order matters: InitializeComponent creates the controls that SetPropertise styles.
    ''' SetPropertise sets the start state and timer before the first check begins. The automatic
    ''' update check passes True to stay silent.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetPropertise()
        If Not bgworkermain.IsBusy Then
            bgworkermain.RunWorkerAsync()
        End If
        If My.Settings.autocheckupdatevar Then
            bgworkerupdate.RunWorkerAsync(True)
        End If
        PositionLabel()
        dontplayatstart = True

        ' The dialogs are created once here and reused by the export and import menu items, which
        ' read their FileName after ShowDialog.
        OFD1 = New OpenFileDialog
        SFD1 = New SaveFileDialog
        ' The network events are system-wide and raised on other threads; their handlers only
        ' start bgworkermain, which uses Invoke for the controls.
        AddHandler System.Net.NetworkInformation.NetworkChange.NetworkAddressChanged, AddressOf NetworkChange_NetworkAddressChanged
        AddHandler System.Net.NetworkInformation.NetworkChange.NetworkAvailabilityChanged, AddressOf NetworkChange_NetworkAvailabilityChanged
        ' This turns off the framework's check that throws when a control is touched from a thread
        ' other than its owner.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
    End Sub

End Class
