Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Threading
Imports Microsoft.Win32
Imports System.Configuration
Imports System.Net.NetworkInformation

Public Class frmMain
    'All Variables
    Dim request As HttpWebRequest
    Dim response As HttpWebResponse
    Dim reader As StreamReader
    Dim str As String
    Dim strarray() As String
    Dim OFD1 As OpenFileDialog
    Dim SFD1 As SaveFileDialog
    Dim dontplayatstart As Boolean = True
    Friend currentversion As Double = 1.17
    Dim setlogviewericon As Boolean = True
    '----------------------------------------------------------------------------------
    Public Sub New()
        'Initialize the Form
        InitializeComponent()
        'Setup Preference and Call Manager
        SetPropertise()
        'Call Manager for Command Line Args
        CmdLineArgsActions()
        'Start process to get actual IP automatically
        If Not bgworkermain.IsBusy Then
            bgworkermain.RunWorkerAsync()
        End If
        'Check for Update
        If My.Settings.autocheckupdatevar Then
            bgworkerupdate.RunWorkerAsync(True)
        End If
        ' Control[currentiplbl] must be placed in the center of the form
        PositionLabel()
        'Disable Playing Message until the first IP retrieval has finished
        dontplayatstart = True
        'Initializing OpenFileDalog Class
        OFD1 = New OpenFileDialog()
        'Initializing SaveFileDialog Class
        SFD1 = New SaveFileDialog()
        'Used as a FIX when the form is created in a newthread
        AddHandler System.Net.NetworkInformation.NetworkChange.NetworkAddressChanged, AddressOf NetworkChange_NetworkAddressChanged
        AddHandler System.Net.NetworkInformation.NetworkChange.NetworkAvailabilityChanged, AddressOf NetworkChange_NetworkAvailabilityChanged
        'Enable Cross Threading Access
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub
    '---------------------------------------------------------------------------
    'Call Apply Setttings to Variables and Controls
    Friend Sub SetPropertise(Optional ByVal restoring As Boolean = False)
        Dim arrtxt() As String
        'Applying Font and color to Control [currentiplbl]
        currentiplbl.Font = My.Settings.txtfontvar
        currentiplbl.ForeColor = My.Settings.txtcolorvar
        'Applying Font and color to Control [iptxt]
        iptxt.Font = My.Settings.ipfontvar
        iptxt.ForeColor = My.Settings.ipcolorvar
        'Applying Visibility of Main Form on Startup
        If Not restoring Then
            If My.Settings.windowstartmodevar = FormWindowState.Minimized Then
                ShowInTaskbar = False
                WindowState = My.Settings.windowstartmodevar
            End If
        End If
        'Initialize Array of Values
        arrtxt = Split(My.Settings.timertimeinmilisec, ",")
        'Applying timer interval
        timermain.Interval = CalculateInterval(CInt(arrtxt(0)), CInt(arrtxt(1)))
        'Applying Timer Enable Status
        If My.Settings.autostarttimervar Then
            timermain.Start()
        End If
        'clear all
        arrtxt = Nothing
    End Sub
    '---------------------------------------------------------------------------
    'used to position label in center
    Friend Sub PositionLabel()
        ' Control[currentiplbl] must be placed in the center of the form
        Dim x As Integer = CInt((Me.Width / 2) - (currentiplbl.Width / 2))
        currentiplbl.Location = New Point(x, 41)
    End Sub
    '---------------------------------------------------------------------------
    'Tells SMI to convert the minutes into Milliseconds
    'Value contains the stored value of time
    'choice : 1 ,Milliseconds * 1000 * 60 
    'OR       0 ,MilliSeconds * 1000
    Private Function CalculateInterval(ByVal value As String, Optional ByVal choice As Integer = 1) As Integer
        'Setting variable time as double 
        Dim time As Double = CDbl(value)
        If choice = 0 Then
            time = time * 1000
        ElseIf choice = 1 Then
            time = time * 1000 * 60
        End If
        'Return result as integer
        CalculateInterval = CInt(time)
    End Function
    '---------------------------------------------------------------------------
    'Following 2 Call functions used to fix a bug when a shortcut is created in notification area
    'the call is triggered manually by changing the network state 
    'Vack and Forth or Vice Versa
    Public Sub NetworkChange_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As System.Net.NetworkInformation.NetworkAvailabilityEventArgs)
        If Not bgworkermain.IsBusy Then bgworkermain.RunWorkerAsync()
    End Sub
    Public Sub NetworkChange_NetworkAddressChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not bgworkermain.IsBusy Then bgworkermain.RunWorkerAsync()
    End Sub
    '---------------------------------------------------------------------------
    'Play a sound when ip is successfully Changed
    Private Sub PlaySoundAfterIPChange()
        'Check only after User has checked the option from setting page
        'This code ensures not to play sound on Startup
        If Not dontplayatstart Then
            Try
                If My.Settings.playsoundvar Then
                    My.Computer.Audio.Play(Application.StartupPath & "\playsoundip.wav", AudioPlayMode.Background)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            End Try
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'Play a sound When IP Retrieval fails
    Private Sub PlaySoundAfterIPChangeError()
        'Check only after User has checked the option from setting page
        'This code ensures not to play sound on Startup
        If Not dontplayatstart Then
            Try
                If My.Settings.playsounderrorvar Then
                    My.Computer.Audio.Play(Application.StartupPath & "\playsounderror.wav", AudioPlayMode.Background)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            End Try
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'Call manager to update log
    'Pass ip as arguement
    Private Sub UpdateLog(ByVal ip As String)
        frmLogViewer.UpdateLog(ip)
    End Sub
    '---------------------------------------------------------------------------
    'used as command line arguements
    Private Sub CmdLineArgsActions()
        Dim filepath As String

        If My.Application.CommandLineArgs.Count > 0 Then
            If My.Application.CommandLineArgs.Item(0) = "/r" Then
                filepath = Application.StartupPath & "\SettingsBackup.dat"
                ImportSettings(filepath)
                Try
                    File.Delete(Application.StartupPath & "\SettingsBackup.dat")
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'used in delegate
    Private Delegate Function MsgBoxDelegate(ByVal text As String, ByVal title As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult

    'Function definintion for the delegate
    Private Function FuncMsgBox(ByVal text As String, ByVal title As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(text, title, buttons, icon)
    End Function
    '----------------------------------------------------------------------------------
    'It will try to retrieve the IP if it fails then it will display as network error
    'It is a multithreaded code
    'Main Logic Starts From here 
    Private Sub bgworkermain_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgworkermain.DoWork
        'Variable Used
        Dim oldip As String

        'Setting up HTTP request to retrieve HTML data from checkip.dyn.org site
        request = DirectCast(WebRequest.Create("http://checkip.dyndns.org/"), HttpWebRequest)
        request.Timeout = 6500
        'See if IP can be retrieved
        Try
            response = DirectCast(request.GetResponse(), HttpWebResponse)
            'Soon as data is retrieved the control will proceed ahead 
            'Else there will be a faster controlled thread switching between ip condition and catch portion of the code.
        Catch ex As Exception
            'The controls are changed on the thread that owns them
            Me.Invoke(New MethodInvoker(Sub()
            'Changing form icon text if no internet connection is present
            Dim oldtxt As String = iptxt.Text
            iptxt.Text = "Network Error"
            notico.Text = "Network Error"

            If Not oldtxt = iptxt.Text Then
                'Diplaying BaloonTip Text if form is collapsed
                If Me.WindowState = FormWindowState.Minimized Then
                    notico.BalloonTipText = "Network Error"
                    notico.BalloonTipIcon = ToolTipIcon.Error
                    If My.Settings.enablenotifyvar Then
                        notico.ShowBalloonTip(5000)
                    End If
                End If
                PlaySoundAfterIPChangeError()
            End If
            dontplayatstart = False
            End Sub))
            'end operation
            Return
        End Try

        reader = New StreamReader(response.GetResponseStream())
        str = reader.ReadToEnd()
        reader.Close()

        '$$ Regular Expression is used to remove HTML tags
        str = Regex.Replace(str, "<[^>]*>", "")

        '$$ The seperation of Current IP Address : xxx.xxx.xxx.xxx
        '$$ 1st part is <current ip address> and second part is <ip>
        'Attach the colon (:) to split the current ip with the ip
        strarray = Split(str, ":")

        'The controls are changed on the thread that owns them
        Me.Invoke(New MethodInvoker(Sub()
        'storing ip address to viw
        oldip = iptxt.Text

        'stored html tags is removed and the actual ip is assigned
        str = strarray(1).Trim()

        'Getting ip
        iptxt.Text = str

        'Change Tooltip text for Control[notico]
        notico.BalloonTipIcon = ToolTipIcon.Info
        notico.Text = "Current IP : " & str
        notico.BalloonTipText = "Current IP : " & str

        'Display a baloon tip if IP is changed
        If Not oldip = str Then
            'Diplaying BaloonTip Text if form is collapsed
            If Me.WindowState = FormWindowState.Minimized Then
                If My.Settings.enablenotifyvar Then
                    notico.ShowBalloonTip(10000)
                End If
            End If
            PlaySoundAfterIPChange()
            If My.Settings.logvar Then UpdateLog(str)
        End If

        'clear all
        strarray = Nothing
        str = ""
        dontplayatstart = False
        'Focus On Txtbox
        iptxt.Focus()
        End Sub))
    End Sub
    '----------------------------------------------------------------------------------
    'Check for Updates for software from Main side
    'Multithreading Code
    Private Sub bgworkerupdate_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerupdate.DoWork
        'Used for storing result and showing it in dialog box
        Dim dlgresult As DialogResult
        Dim updmsg As String

        'Setting up HTTP request to retrieve HTML data from updater from my site
        Dim requestupdate As HttpWebRequest = DirectCast(WebRequest.Create("http://updates.example/update/smisoftupdatecheck"), HttpWebRequest)
        requestupdate.Timeout = 5000
        Dim responseupdate As HttpWebResponse
        Dim readerupdate As StreamReader
        Dim strupdate() As String
        'See if the update server can be contacted
        Try
            responseupdate = DirectCast(requestupdate.GetResponse(), HttpWebResponse)
            'Soon as data is retrieved the control will proceed ahead 
        Catch errr As Exception
            If e.Argument = False Then
                dlgresult = Me.Invoke(New MsgBoxDelegate(AddressOf FuncMsgBox), "Enable to contact the server. Please try again later.", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return
        End Try

        Dim backupfilepath As String

        'Get latest version from the site        
        readerupdate = New StreamReader(responseupdate.GetResponseStream())
        updmsg = readerupdate.ReadToEnd()
        readerupdate.Close()
        strupdate = Split(updmsg, ":")
        backupfilepath = Application.StartupPath & "\SettingsBackup.dat"

        'The version is written with a dot whatever the user's locale
        If Double.Parse(strupdate(1), Globalization.CultureInfo.InvariantCulture) > currentversion Then
            'Before Exporting settings the function will check if auto update is enabled or not,
            'If enabled it will silently export the setting file and install update
            'If disabled it will show a confirmation on updating
            If Not My.Settings.autoupdatevar Then
                'Deciding the version 
                'If version number is above current then show a dialog
                dlgresult = Me.Invoke(New MsgBoxDelegate(AddressOf FuncMsgBox), "Version " + strupdate(1) + " is available. Do you want to download & install the updates now ?", "Update Notification", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dlgresult = Windows.Forms.DialogResult.Yes Then
                    If File.Exists(backupfilepath) Then File.Delete(backupfilepath)
                    ExportSettings(backupfilepath, True)
                    'The timer and the window are changed on the thread that owns them
                    Me.Invoke(New MethodInvoker(Sub()
                    'Stopping timermain control
                    timermain.Stop()
                    'Updating Variables
                    Me.WindowState = FormWindowState.Minimized
                    End Sub))
                    'Opening updater process
                    Try
                        Process.Start(Application.StartupPath & "\Update.exe", """https://updates.example/updatefiles/smisoft/filelist.txt"" ""Show My IP.exe"" ""SettingsBackup.dat""")
                    Catch er As Exception
                        Me.Invoke(New MsgBoxDelegate(AddressOf FuncMsgBox), er.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Else
                ExportSettings(backupfilepath, True)
                'The timer and the window are changed on the thread that owns them
                Me.Invoke(New MethodInvoker(Sub()
                'Stopping timermain control
                timermain.Stop()
                'Updating Variables
                Me.WindowState = FormWindowState.Minimized
                End Sub))
                'Opening updater process
                Try
                    Process.Start(Application.StartupPath & "\Update.exe", """https://updates.example/updatefiles/smisoft/filelist.txt"" ""Show My IP.exe"" ""SettingsBackup.dat""")
                Catch er As Exception
                    Me.Invoke(New MsgBoxDelegate(AddressOf FuncMsgBox), er.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If


        Else
            If e.Argument = False Then
                'The version is same or less then current version
                'Show a msgbox if invoked through menuitems
                dlgresult = Me.Invoke(New MsgBoxDelegate(AddressOf FuncMsgBox), "You are using the latest version of Show My IP Software.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        dlgresult = Windows.Forms.DialogResult.None
    End Sub
    '----------------------------------------------------------------------------------
    'Main Code Working with Tick Event of ip retrieval
    Private Sub timermain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timermain.Tick
        If Not bgworkermain.IsBusy Then bgworkermain.RunWorkerAsync()
    End Sub
    '----------------------------------------------------------------------------------
    'Code for Copy Button
    Private Sub copybtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copybtn.Click
        'Settign iptxt data to clipboard
        Clipboard.SetText(iptxt.Text)
    End Sub
    '----------------------------------------------------------------------------------
    'Used to Close the application on exit button.
    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Application.Exit()
    End Sub
    '----------------------------------------------------------------------------------
    'Retrives the ip manually when button is clicked
    Private Sub refreshbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshbtn.Click
        If Not bgworkermain.IsBusy Then bgworkermain.RunWorkerAsync()
    End Sub
    '----------------------------------------------------------------------------------
    'Retrives the ip manually when menu item is clicked
    Private Sub RefrToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefrToolStripMenuItem.Click
        If Not bgworkermain.IsBusy Then bgworkermain.RunWorkerAsync()
    End Sub
    '----------------------------------------------------------------------------------
    'Code for Exit Menu Item from Menu strip
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub
    '----------------------------------------------------------------------------------
    'Code for Copy Menu item in menu strip
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        'Code for copying only the ip address to clipboard instead of current ip address : xxxx 
        Clipboard.SetText(iptxt.Text)
    End Sub
    '----------------------------------------------------------------------------------
    'Code for opening settings dialog
    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        frmSettings.ShowDialog()
    End Sub
    '----------------------------------------------------------------------------------
    'Code for Cheking for updates menu item
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        'Check for Update
        If Not bgworkerupdate.IsBusy Then
            bgworkerupdate.RunWorkerAsync()
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'Show About Form
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub
    '----------------------------------------------------------------------------------
    'Double Click on Notification Area
    Private Sub notico_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles notico.DoubleClick
        'Checks for window state, if it is minimized then unhide the form
        If Me.WindowState = FormWindowState.Minimized OrElse Me.Visible = False Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Activate()
    End Sub

    Private Sub notico_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles notico.MouseDown
        If My.Settings.rightclickcopyipvar = True And e.Button = MouseButtons.Right Then
            Clipboard.SetText(iptxt.Text)
        End If
    End Sub
    '---------------------------------------------------------------------------
    Private Sub MACAddressViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MACAddressViewerToolStripMenuItem.Click
        'Showing the LAN IP and MAC Address
        frmMACviewer.ShowDialog()
    End Sub
    '----------------------------------------------------------------------------------
    Private Sub IPAddressResolverToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPAddressResolverToolStripMenuItem.Click
        frmResolver.ShowDialog()
    End Sub
    '----------------------------------------------------------------------------------
    'Complete Network Information Tool
    Private Sub CompleteNetworkInformationToolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompleteNetworkInformationToolToolStripMenuItem.Click
        frmCompleteInfo.ShowDialog()
    End Sub
    '----------------------------------------------------------------------------------
    'Show Form
    Private Sub PingToolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PingToolToolStripMenuItem.Click
        frmPingTool.ShowDialog()
    End Sub
    '----------------------------------------------------------------------------------
    Private Sub TraceRouteToolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TraceRouteToolToolStripMenuItem.Click
        frmTracert.ShowDialog()
    End Sub

    'To detect if form is minimized or not
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'Checks for window state, if it is minimized then hide the form from the taskbar
        If Me.WindowState = FormWindowState.Minimized Then
            notico.Visible = True
            'Hides from taskbar
            Me.ShowInTaskbar = False
        Else
            Me.ShowInTaskbar = True
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'Open Read me 
    Private Sub ReadMeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadMeToolStripMenuItem.Click
        Try
            Process.Start(Application.StartupPath & "\Readme.rtf")
        Catch es As Exception
            MsgBox(es.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub LogViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogViewerToolStripMenuItem.Click
        If My.Settings.logvar = True Then
            'Add Icon Only once
            If setlogviewericon Then
                frmLogViewer.Icon = Me.Icon
                setlogviewericon = False
            End If
            frmLogViewer.ShowDialog()
        Else
            MsgBox("Logging is disabled. Please enable Logging feature from General Settings", MsgBoxStyle.Information, "Logs")
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'Called when exporting settings from withing the app.
    Private Sub ExportSettings(ByVal Filename As String, Optional ByVal IsUpdating As Boolean = False)
        Dim fs As StreamWriter

        Try
            'A file exported before is read-only; it is replaced
            If File.Exists(Filename) Then File.SetAttributes(Filename, FileAttributes.Normal)
            fs = New StreamWriter(Filename, False)
            With My.Settings.PropertyValues
                fs.WriteLine(.Item("txtfontvar").SerializedValue.ToString)
                fs.WriteLine(.Item("txtcolorvar").SerializedValue.ToString)
                fs.WriteLine(.Item("ipfontvar").SerializedValue.ToString)
                fs.WriteLine(.Item("ipcolorvar").SerializedValue.ToString)
                fs.WriteLine(.Item("windowstartmodevar").SerializedValue.ToString)
                fs.WriteLine(.Item("autostartvar").SerializedValue.ToString)
                fs.WriteLine(.Item("rightclickcopyipvar").SerializedValue.ToString)
                fs.WriteLine(.Item("autostarttimervar").SerializedValue.ToString)
                fs.WriteLine(.Item("timertimeinmilisec").SerializedValue.ToString)
                fs.WriteLine(.Item("playsoundvar").SerializedValue.ToString)
                fs.WriteLine(.Item("closeapplyvar").SerializedValue.ToString)
                fs.WriteLine(.Item("playsounderrorvar").SerializedValue.ToString)
                fs.WriteLine(.Item("enablenotifyvar").SerializedValue.ToString)
                fs.WriteLine(.Item("autocheckupdatevar").SerializedValue.ToString)
                fs.WriteLine(.Item("logvar").SerializedValue.ToString)
                fs.WriteLine(.Item("autoupdatevar").SerializedValue.ToString)
            End With
            'Writing some comments
            fs.WriteLine()
            fs.WriteLine("SMISoft Settings File. Please dont modify these settings.")

            'Everything is copied over 
            'release all resources
            fs.Close()
            fs.Dispose()

        Catch ex As Exception
            'If there is error then delete it as fast as possible
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            If fs IsNot Nothing Then fs.Close()
            My.Computer.FileSystem.DeleteFile(Filename, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            Exit Sub
        End Try

        'Setting File Attribute
        If Not IsUpdating Then
            File.SetAttributes(Filename, FileAttributes.ReadOnly)
        Else
            'Hide file if invoked during update process
            File.SetAttributes(Filename, FileAttributes.Hidden)
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'Import Settings
    Private Sub ImportSettings(ByVal Filename As String)
        Dim ts As New StreamReader(Filename)
        Dim arrtxt() As String
        Dim stemp As String
        Dim reg As RegistryKey

        Try
            ReDim arrtxt(1)
            Dim mysettings = My.Settings

            'loading font setting
            'Replacing string pt to nothing like 9pt to 9 so it can be converted into a single
            'Creating a font object
            arrtxt = Split(ts.ReadLine.Trim, ",")
            arrtxt(1) = arrtxt(1).Remove(arrtxt(1).IndexOf("pt"))
            mysettings.txtfontvar = New Font(arrtxt(0), CSng(arrtxt(1)))

            'loading color
            mysettings.txtcolorvar = TypeDescriptor.GetConverter(GetType(Color)).ConvertFromString(ts.ReadLine.Trim)

            'loading font setting
            'Replacing string pt to nothing like 9pt to 9 so it can be converted into a single
            'Creating a font object
            arrtxt = Split(ts.ReadLine.Trim, ",")
            arrtxt(1) = arrtxt(1).Remove(arrtxt(1).IndexOf("pt"))
            mysettings.ipfontvar = New Font(arrtxt(0), CSng(arrtxt(1)))

            'loading color
            mysettings.ipcolorvar = TypeDescriptor.GetConverter(GetType(Color)).ConvertFromString(ts.ReadLine.Trim)

            'windowstartmodevar()
            mysettings.windowstartmodevar = CInt(ts.ReadLine.Trim)

            'autostartvar
            mysettings.autostartvar = CBool(ts.ReadLine.Trim)
            'LOAD REGISTRY VALUE
            If mysettings.autostartvar = True Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "ShowMyIPSoftware", Application.ExecutablePath, RegistryValueKind.String)
            Else
                reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                reg.DeleteValue("ShowMyIPSoftware", False)
                reg.Close()
            End If

            'rightclickcopyipvar
            mysettings.rightclickcopyipvar = CBool(ts.ReadLine.Trim)

            'autostarttimervar
            mysettings.autostarttimervar = CBool(ts.ReadLine.Trim)

            'timertimeinmilisec
            mysettings.timertimeinmilisec = ts.ReadLine.Trim

            'playsoundvar
            mysettings.playsoundvar = CBool(ts.ReadLine.Trim)

            'closeapplyvar
            mysettings.closeapplyvar = CBool(ts.ReadLine.Trim)

            'playsounderrorvar
            mysettings.playsounderrorvar = CBool(ts.ReadLine.Trim)

            'enablenotifyvar
            mysettings.enablenotifyvar = CBool(ts.ReadLine.Trim)

            'autocheckupdatevar
            mysettings.autocheckupdatevar = CBool(ts.ReadLine.Trim)

            stemp = ts.ReadLine
            If stemp = "" Then
                mysettings.logvar = True
            Else
                mysettings.logvar = CBool(stemp)
            End If

            'autoupdatevar
            stemp = ts.ReadLine
            If stemp = "" Then
                mysettings.autoupdatevar = True
            Else
                mysettings.autoupdatevar = CBool(stemp)
            End If

            'clearing 
            mysettings = Nothing
            ts.Close()
            Array.Clear(arrtxt, 0, arrtxt.Length)
        Catch ex As Exception
            MsgBox(ex.Message)
            ts.Close()
            Exit Sub
        End Try
        'When Dialog is OKed
        'Save settings for the next time the app executes
        My.Settings.Save()
        'Call Loading Function
        SetPropertise(True)
        PositionLabel()
    End Sub
    '----------------------------------------------------------------------------------
    'Saving settings into a single dat file
    Private Sub ExportSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSettingsToolStripMenuItem.Click
        With SFD1
            .DefaultExt = "dat"
            .InitialDirectory = Application.StartupPath
            .OverwritePrompt = True
            .Filter = "DAT File|*.dat"
            Try

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ExportSettings(SFD1.FileName)       'calling the export function
                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        End With
    End Sub
    '----------------------------------------------------------------------------------
    'Import Settings
    Private Sub ImportSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportSettingsToolStripMenuItem.Click
        With OFD1
            .DefaultExt = "dat"
            .InitialDirectory = Application.StartupPath
            .Filter = "DAT File|*.dat"
            Try
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ImportSettings(OFD1.FileName)       'calling the import function
                End If
                frmSettings.LoadSettings()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        End With
    End Sub
    '----------------------------------------------------------------------------------
End Class
