<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.FontSettings = New System.Windows.Forms.TabPage
        Me.fontdefaults = New System.Windows.Forms.Button
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.okbtn = New System.Windows.Forms.Button
        Me.ipcolbtn = New System.Windows.Forms.Button
        Me.ipfontbtn = New System.Windows.Forms.Button
        Me.textcolbtn = New System.Windows.Forms.Button
        Me.font1 = New System.Windows.Forms.Button
        Me.ipfont = New System.Windows.Forms.Label
        Me.textfont = New System.Windows.Forms.Label
        Me.ipcolor = New System.Windows.Forms.Label
        Me.textcolorlbl = New System.Windows.Forms.Label
        Me.TimerSettings = New System.Windows.Forms.TabPage
        Me.timerdefaults = New System.Windows.Forms.Button
        Me.typelbl = New System.Windows.Forms.Label
        Me.combo2 = New System.Windows.Forms.ComboBox
        Me.autostarttimer = New System.Windows.Forms.CheckBox
        Me.timerok = New System.Windows.Forms.Button
        Me.autotxt = New System.Windows.Forms.TextBox
        Me.autolbl = New System.Windows.Forms.Label
        Me.Settings = New System.Windows.Forms.TabControl
        Me.soundstab = New System.Windows.Forms.TabPage
        Me.selecterrorsoundbtn = New System.Windows.Forms.Button
        Me.selectipsoundbtn = New System.Windows.Forms.Button
        Me.playsounderror = New System.Windows.Forms.CheckBox
        Me.soundsdefault = New System.Windows.Forms.Button
        Me.soundsapply = New System.Windows.Forms.Button
        Me.playsound = New System.Windows.Forms.CheckBox
        Me.startuptab = New System.Windows.Forms.TabPage
        Me.autocheckupdatechk = New System.Windows.Forms.CheckBox
        Me.autostartdefaults = New System.Windows.Forms.Button
        Me.autostartok = New System.Windows.Forms.Button
        Me.combo1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.generaltab = New System.Windows.Forms.TabPage
        Me.autostart = New System.Windows.Forms.CheckBox
        Me.enablenotifychk = New System.Windows.Forms.CheckBox
        Me.closeapplychk = New System.Windows.Forms.CheckBox
        Me.generaldefaults = New System.Windows.Forms.Button
        Me.rightclickcopy = New System.Windows.Forms.CheckBox
        Me.generalok = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.FontSettings.SuspendLayout()
        Me.TimerSettings.SuspendLayout()
        Me.Settings.SuspendLayout()
        Me.soundstab.SuspendLayout()
        Me.startuptab.SuspendLayout()
        Me.generaltab.SuspendLayout()
        Me.SuspendLayout()
        '
        'FontSettings
        '
        Me.FontSettings.Controls.Add(Me.fontdefaults)
        Me.FontSettings.Controls.Add(Me.lbl4)
        Me.FontSettings.Controls.Add(Me.lbl3)
        Me.FontSettings.Controls.Add(Me.lbl2)
        Me.FontSettings.Controls.Add(Me.lbl1)
        Me.FontSettings.Controls.Add(Me.okbtn)
        Me.FontSettings.Controls.Add(Me.ipcolbtn)
        Me.FontSettings.Controls.Add(Me.ipfontbtn)
        Me.FontSettings.Controls.Add(Me.textcolbtn)
        Me.FontSettings.Controls.Add(Me.font1)
        Me.FontSettings.Controls.Add(Me.ipfont)
        Me.FontSettings.Controls.Add(Me.textfont)
        Me.FontSettings.Controls.Add(Me.ipcolor)
        Me.FontSettings.Controls.Add(Me.textcolorlbl)
        Me.FontSettings.Location = New System.Drawing.Point(4, 22)
        Me.FontSettings.Name = "FontSettings"
        Me.FontSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.FontSettings.Size = New System.Drawing.Size(382, 187)
        Me.FontSettings.TabIndex = 2
        Me.FontSettings.Text = "Font"
        Me.FontSettings.UseVisualStyleBackColor = True
        '
        'fontdefaults
        '
        Me.fontdefaults.Location = New System.Drawing.Point(243, 148)
        Me.fontdefaults.Name = "fontdefaults"
        Me.fontdefaults.Size = New System.Drawing.Size(58, 23)
        Me.fontdefaults.TabIndex = 11
        Me.fontdefaults.Text = "Defaults"
        Me.ToolTip1.SetToolTip(Me.fontdefaults, "Press this button to load default settings for current page only.")
        Me.fontdefaults.UseVisualStyleBackColor = True
        '
        'lbl4
        '
        Me.lbl4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl4.Location = New System.Drawing.Point(114, 89)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(165, 15)
        Me.lbl4.TabIndex = 13
        Me.lbl4.Text = "Label4"
        '
        'lbl3
        '
        Me.lbl3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl3.Location = New System.Drawing.Point(114, 64)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(165, 17)
        Me.lbl3.TabIndex = 12
        Me.lbl3.Text = "Label3"
        '
        'lbl2
        '
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl2.Location = New System.Drawing.Point(91, 39)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(188, 17)
        Me.lbl2.TabIndex = 11
        Me.lbl2.Text = "Label2"
        '
        'lbl1
        '
        Me.lbl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl1.Location = New System.Drawing.Point(91, 16)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(188, 17)
        Me.lbl1.TabIndex = 10
        Me.lbl1.Text = "Label1"
        '
        'okbtn
        '
        Me.okbtn.Location = New System.Drawing.Point(307, 148)
        Me.okbtn.Name = "okbtn"
        Me.okbtn.Size = New System.Drawing.Size(56, 23)
        Me.okbtn.TabIndex = 10
        Me.okbtn.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.okbtn, "Press this button to save settings for current page only.")
        Me.okbtn.UseVisualStyleBackColor = True
        '
        'ipcolbtn
        '
        Me.ipcolbtn.Location = New System.Drawing.Point(285, 86)
        Me.ipcolbtn.Name = "ipcolbtn"
        Me.ipcolbtn.Size = New System.Drawing.Size(47, 21)
        Me.ipcolbtn.TabIndex = 9
        Me.ipcolbtn.Text = "Set"
        Me.ipcolbtn.UseVisualStyleBackColor = True
        '
        'ipfontbtn
        '
        Me.ipfontbtn.Location = New System.Drawing.Point(285, 63)
        Me.ipfontbtn.Name = "ipfontbtn"
        Me.ipfontbtn.Size = New System.Drawing.Size(47, 21)
        Me.ipfontbtn.TabIndex = 8
        Me.ipfontbtn.Text = "Set"
        Me.ipfontbtn.UseVisualStyleBackColor = True
        '
        'textcolbtn
        '
        Me.textcolbtn.Location = New System.Drawing.Point(285, 35)
        Me.textcolbtn.Name = "textcolbtn"
        Me.textcolbtn.Size = New System.Drawing.Size(47, 21)
        Me.textcolbtn.TabIndex = 7
        Me.textcolbtn.Text = "Set"
        Me.textcolbtn.UseVisualStyleBackColor = True
        '
        'font1
        '
        Me.font1.Location = New System.Drawing.Point(285, 12)
        Me.font1.Name = "font1"
        Me.font1.Size = New System.Drawing.Size(47, 21)
        Me.font1.TabIndex = 6
        Me.font1.Text = "Set"
        Me.font1.UseVisualStyleBackColor = True
        '
        'ipfont
        '
        Me.ipfont.AutoSize = True
        Me.ipfont.Location = New System.Drawing.Point(24, 65)
        Me.ipfont.Name = "ipfont"
        Me.ipfont.Size = New System.Drawing.Size(84, 13)
        Me.ipfont.TabIndex = 3
        Me.ipfont.Text = "IP Display Font :"
        '
        'textfont
        '
        Me.textfont.AutoSize = True
        Me.textfont.Location = New System.Drawing.Point(24, 16)
        Me.textfont.Name = "textfont"
        Me.textfont.Size = New System.Drawing.Size(58, 13)
        Me.textfont.TabIndex = 2
        Me.textfont.Text = "Text Font :"
        '
        'ipcolor
        '
        Me.ipcolor.AutoSize = True
        Me.ipcolor.Location = New System.Drawing.Point(23, 87)
        Me.ipcolor.Name = "ipcolor"
        Me.ipcolor.Size = New System.Drawing.Size(87, 13)
        Me.ipcolor.TabIndex = 1
        Me.ipcolor.Text = "IP Display Color :"
        '
        'textcolorlbl
        '
        Me.textcolorlbl.AutoSize = True
        Me.textcolorlbl.Location = New System.Drawing.Point(24, 39)
        Me.textcolorlbl.Name = "textcolorlbl"
        Me.textcolorlbl.Size = New System.Drawing.Size(61, 13)
        Me.textcolorlbl.TabIndex = 0
        Me.textcolorlbl.Text = "Text Color :"
        '
        'TimerSettings
        '
        Me.TimerSettings.Controls.Add(Me.timerdefaults)
        Me.TimerSettings.Controls.Add(Me.typelbl)
        Me.TimerSettings.Controls.Add(Me.combo2)
        Me.TimerSettings.Controls.Add(Me.autostarttimer)
        Me.TimerSettings.Controls.Add(Me.timerok)
        Me.TimerSettings.Controls.Add(Me.autotxt)
        Me.TimerSettings.Controls.Add(Me.autolbl)
        Me.TimerSettings.Location = New System.Drawing.Point(4, 22)
        Me.TimerSettings.Name = "TimerSettings"
        Me.TimerSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TimerSettings.Size = New System.Drawing.Size(382, 187)
        Me.TimerSettings.TabIndex = 0
        Me.TimerSettings.Text = "Timer Settings"
        Me.TimerSettings.UseVisualStyleBackColor = True
        '
        'timerdefaults
        '
        Me.timerdefaults.Location = New System.Drawing.Point(243, 148)
        Me.timerdefaults.Name = "timerdefaults"
        Me.timerdefaults.Size = New System.Drawing.Size(58, 23)
        Me.timerdefaults.TabIndex = 5
        Me.timerdefaults.Text = "Defaults"
        Me.ToolTip1.SetToolTip(Me.timerdefaults, "Press this button to load default settings for current page only.")
        Me.timerdefaults.UseVisualStyleBackColor = True
        '
        'typelbl
        '
        Me.typelbl.AutoSize = True
        Me.typelbl.Location = New System.Drawing.Point(16, 88)
        Me.typelbl.Name = "typelbl"
        Me.typelbl.Size = New System.Drawing.Size(37, 13)
        Me.typelbl.TabIndex = 13
        Me.typelbl.Text = "Type :"
        '
        'combo2
        '
        Me.combo2.FormattingEnabled = True
        Me.combo2.Location = New System.Drawing.Point(102, 85)
        Me.combo2.Name = "combo2"
        Me.combo2.Size = New System.Drawing.Size(143, 21)
        Me.combo2.TabIndex = 3
        '
        'autostarttimer
        '
        Me.autostarttimer.AutoSize = True
        Me.autostarttimer.Location = New System.Drawing.Point(19, 17)
        Me.autostarttimer.Name = "autostarttimer"
        Me.autostarttimer.Size = New System.Drawing.Size(241, 17)
        Me.autostarttimer.TabIndex = 1
        Me.autostarttimer.Text = "Automatically start Timer when program starts."
        Me.autostarttimer.UseVisualStyleBackColor = True
        '
        'timerok
        '
        Me.timerok.Location = New System.Drawing.Point(307, 148)
        Me.timerok.Name = "timerok"
        Me.timerok.Size = New System.Drawing.Size(56, 23)
        Me.timerok.TabIndex = 4
        Me.timerok.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.timerok, "Press this button to save settings for current page only.")
        Me.timerok.UseVisualStyleBackColor = True
        '
        'autotxt
        '
        Me.autotxt.Location = New System.Drawing.Point(155, 48)
        Me.autotxt.Name = "autotxt"
        Me.autotxt.Size = New System.Drawing.Size(90, 20)
        Me.autotxt.TabIndex = 2
        '
        'autolbl
        '
        Me.autolbl.AutoSize = True
        Me.autolbl.Location = New System.Drawing.Point(16, 51)
        Me.autolbl.Name = "autolbl"
        Me.autolbl.Size = New System.Drawing.Size(133, 13)
        Me.autolbl.TabIndex = 0
        Me.autolbl.Text = "Automatically Check after :"
        '
        'Settings
        '
        Me.Settings.Controls.Add(Me.TimerSettings)
        Me.Settings.Controls.Add(Me.FontSettings)
        Me.Settings.Controls.Add(Me.soundstab)
        Me.Settings.Controls.Add(Me.startuptab)
        Me.Settings.Controls.Add(Me.generaltab)
        Me.Settings.Location = New System.Drawing.Point(12, 12)
        Me.Settings.Name = "Settings"
        Me.Settings.SelectedIndex = 0
        Me.Settings.Size = New System.Drawing.Size(390, 213)
        Me.Settings.TabIndex = 0
        '
        'soundstab
        '
        Me.soundstab.Controls.Add(Me.selecterrorsoundbtn)
        Me.soundstab.Controls.Add(Me.selectipsoundbtn)
        Me.soundstab.Controls.Add(Me.playsounderror)
        Me.soundstab.Controls.Add(Me.soundsdefault)
        Me.soundstab.Controls.Add(Me.soundsapply)
        Me.soundstab.Controls.Add(Me.playsound)
        Me.soundstab.Location = New System.Drawing.Point(4, 22)
        Me.soundstab.Name = "soundstab"
        Me.soundstab.Padding = New System.Windows.Forms.Padding(3)
        Me.soundstab.Size = New System.Drawing.Size(382, 187)
        Me.soundstab.TabIndex = 4
        Me.soundstab.Text = "Sounds"
        Me.soundstab.UseVisualStyleBackColor = True
        '
        'selecterrorsoundbtn
        '
        Me.selecterrorsoundbtn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.selecterrorsoundbtn.Location = New System.Drawing.Point(243, 47)
        Me.selecterrorsoundbtn.Name = "selecterrorsoundbtn"
        Me.selecterrorsoundbtn.Size = New System.Drawing.Size(43, 18)
        Me.selecterrorsoundbtn.TabIndex = 15
        Me.selecterrorsoundbtn.Text = "..."
        Me.selecterrorsoundbtn.UseVisualStyleBackColor = True
        '
        'selectipsoundbtn
        '
        Me.selectipsoundbtn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.selectipsoundbtn.Location = New System.Drawing.Point(243, 22)
        Me.selectipsoundbtn.Name = "selectipsoundbtn"
        Me.selectipsoundbtn.Size = New System.Drawing.Size(43, 18)
        Me.selectipsoundbtn.TabIndex = 13
        Me.selectipsoundbtn.Text = "..."
        Me.selectipsoundbtn.UseVisualStyleBackColor = True
        '
        'playsounderror
        '
        Me.playsounderror.AutoSize = True
        Me.playsounderror.Location = New System.Drawing.Point(16, 47)
        Me.playsounderror.Name = "playsounderror"
        Me.playsounderror.Size = New System.Drawing.Size(213, 17)
        Me.playsounderror.TabIndex = 14
        Me.playsounderror.Text = "Play sound when Network Error occurs."
        Me.playsounderror.UseVisualStyleBackColor = True
        '
        'soundsdefault
        '
        Me.soundsdefault.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.soundsdefault.Location = New System.Drawing.Point(243, 148)
        Me.soundsdefault.Name = "soundsdefault"
        Me.soundsdefault.Size = New System.Drawing.Size(58, 23)
        Me.soundsdefault.TabIndex = 17
        Me.soundsdefault.Text = "Defaults"
        Me.ToolTip1.SetToolTip(Me.soundsdefault, "Press this button to load default settings for current page only.")
        Me.soundsdefault.UseVisualStyleBackColor = True
        '
        'soundsapply
        '
        Me.soundsapply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.soundsapply.Location = New System.Drawing.Point(307, 148)
        Me.soundsapply.Name = "soundsapply"
        Me.soundsapply.Size = New System.Drawing.Size(56, 23)
        Me.soundsapply.TabIndex = 16
        Me.soundsapply.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.soundsapply, "Press this button to save settings for current page only.")
        Me.soundsapply.UseVisualStyleBackColor = True
        '
        'playsound
        '
        Me.playsound.AutoSize = True
        Me.playsound.Location = New System.Drawing.Point(16, 22)
        Me.playsound.Name = "playsound"
        Me.playsound.Size = New System.Drawing.Size(167, 17)
        Me.playsound.TabIndex = 12
        Me.playsound.Text = "Play sound when IP changes."
        Me.playsound.UseVisualStyleBackColor = True
        '
        'startuptab
        '
        Me.startuptab.Controls.Add(Me.autocheckupdatechk)
        Me.startuptab.Controls.Add(Me.autostartdefaults)
        Me.startuptab.Controls.Add(Me.autostartok)
        Me.startuptab.Controls.Add(Me.combo1)
        Me.startuptab.Controls.Add(Me.Label2)
        Me.startuptab.Location = New System.Drawing.Point(4, 22)
        Me.startuptab.Name = "startuptab"
        Me.startuptab.Padding = New System.Windows.Forms.Padding(3)
        Me.startuptab.Size = New System.Drawing.Size(382, 187)
        Me.startuptab.TabIndex = 5
        Me.startuptab.Text = "On Start"
        Me.startuptab.UseVisualStyleBackColor = True
        '
        'autocheckupdatechk
        '
        Me.autocheckupdatechk.AutoSize = True
        Me.autocheckupdatechk.Location = New System.Drawing.Point(22, 59)
        Me.autocheckupdatechk.Name = "autocheckupdatechk"
        Me.autocheckupdatechk.Size = New System.Drawing.Size(214, 17)
        Me.autocheckupdatechk.TabIndex = 20
        Me.autocheckupdatechk.Text = "Check for updates when program starts."
        Me.autocheckupdatechk.UseVisualStyleBackColor = True
        '
        'autostartdefaults
        '
        Me.autostartdefaults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.autostartdefaults.Location = New System.Drawing.Point(243, 148)
        Me.autostartdefaults.Name = "autostartdefaults"
        Me.autostartdefaults.Size = New System.Drawing.Size(58, 23)
        Me.autostartdefaults.TabIndex = 22
        Me.autostartdefaults.Text = "Defaults"
        Me.ToolTip1.SetToolTip(Me.autostartdefaults, "Press this button to load default settings for current page only.")
        Me.autostartdefaults.UseVisualStyleBackColor = True
        '
        'autostartok
        '
        Me.autostartok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.autostartok.Location = New System.Drawing.Point(307, 148)
        Me.autostartok.Name = "autostartok"
        Me.autostartok.Size = New System.Drawing.Size(56, 23)
        Me.autostartok.TabIndex = 21
        Me.autostartok.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.autostartok, "Press this button to save settings for current page only.")
        Me.autostartok.UseVisualStyleBackColor = True
        '
        'combo1
        '
        Me.combo1.FormattingEnabled = True
        Me.combo1.Location = New System.Drawing.Point(146, 19)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(153, 21)
        Me.combo1.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Starting Window Mode :"
        '
        'generaltab
        '
        Me.generaltab.Controls.Add(Me.autostart)
        Me.generaltab.Controls.Add(Me.enablenotifychk)
        Me.generaltab.Controls.Add(Me.closeapplychk)
        Me.generaltab.Controls.Add(Me.generaldefaults)
        Me.generaltab.Controls.Add(Me.rightclickcopy)
        Me.generaltab.Controls.Add(Me.generalok)
        Me.generaltab.Location = New System.Drawing.Point(4, 22)
        Me.generaltab.Name = "generaltab"
        Me.generaltab.Padding = New System.Windows.Forms.Padding(3)
        Me.generaltab.Size = New System.Drawing.Size(382, 187)
        Me.generaltab.TabIndex = 6
        Me.generaltab.Text = "General"
        Me.generaltab.UseVisualStyleBackColor = True
        '
        'autostart
        '
        Me.autostart.AutoSize = True
        Me.autostart.Location = New System.Drawing.Point(18, 20)
        Me.autostart.Name = "autostart"
        Me.autostart.Size = New System.Drawing.Size(117, 17)
        Me.autostart.TabIndex = 23
        Me.autostart.Text = "Start with windows."
        Me.autostart.UseVisualStyleBackColor = True
        '
        'enablenotifychk
        '
        Me.enablenotifychk.AutoSize = True
        Me.enablenotifychk.Location = New System.Drawing.Point(18, 66)
        Me.enablenotifychk.Name = "enablenotifychk"
        Me.enablenotifychk.Size = New System.Drawing.Size(123, 17)
        Me.enablenotifychk.TabIndex = 25
        Me.enablenotifychk.Text = "Enable Notifications."
        Me.enablenotifychk.UseVisualStyleBackColor = True
        '
        'closeapplychk
        '
        Me.closeapplychk.AutoSize = True
        Me.closeapplychk.Location = New System.Drawing.Point(18, 89)
        Me.closeapplychk.Name = "closeapplychk"
        Me.closeapplychk.Size = New System.Drawing.Size(251, 17)
        Me.closeapplychk.TabIndex = 26
        Me.closeapplychk.Text = "Close this window after pressing ""Apply"" button."
        Me.closeapplychk.UseVisualStyleBackColor = True
        '
        'generaldefaults
        '
        Me.generaldefaults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.generaldefaults.Location = New System.Drawing.Point(243, 148)
        Me.generaldefaults.Name = "generaldefaults"
        Me.generaldefaults.Size = New System.Drawing.Size(58, 23)
        Me.generaldefaults.TabIndex = 28
        Me.generaldefaults.Text = "Defaults"
        Me.ToolTip1.SetToolTip(Me.generaldefaults, "Press this button to load default settings for current page only.")
        Me.generaldefaults.UseVisualStyleBackColor = True
        '
        'rightclickcopy
        '
        Me.rightclickcopy.AutoSize = True
        Me.rightclickcopy.Location = New System.Drawing.Point(18, 43)
        Me.rightclickcopy.Name = "rightclickcopy"
        Me.rightclickcopy.Size = New System.Drawing.Size(227, 17)
        Me.rightclickcopy.TabIndex = 24
        Me.rightclickcopy.Text = "Enable right click IP Copy when minimized."
        Me.rightclickcopy.UseVisualStyleBackColor = True
        '
        'generalok
        '
        Me.generalok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.generalok.Location = New System.Drawing.Point(307, 148)
        Me.generalok.Name = "generalok"
        Me.generalok.Size = New System.Drawing.Size(56, 23)
        Me.generalok.TabIndex = 27
        Me.generalok.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.generalok, "Press this button to save settings for current page only.")
        Me.generalok.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(243, 148)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Defaults"
        Me.ToolTip1.SetToolTip(Me.Button1, "Press this button to load default settings for current page only.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(307, 148)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(56, 23)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.Button2, "Press this button to save settings for current page only.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(22, 101)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(251, 17)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = "Close this window after pressing ""Apply"" button."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(22, 124)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(244, 17)
        Me.CheckBox2.TabIndex = 17
        Me.CheckBox2.Text = "Play sound when IP changes or error occures."
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(22, 78)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(227, 17)
        Me.CheckBox3.TabIndex = 14
        Me.CheckBox3.Text = "Enable right click IP Copy when minimized."
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(146, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(153, 21)
        Me.ComboBox1.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Starting Window Mode :"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(22, 55)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox4.TabIndex = 13
        Me.CheckBox4.Text = "Start with windows."
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 237)
        Me.Controls.Add(Me.Settings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.FontSettings.ResumeLayout(False)
        Me.FontSettings.PerformLayout()
        Me.TimerSettings.ResumeLayout(False)
        Me.TimerSettings.PerformLayout()
        Me.Settings.ResumeLayout(False)
        Me.soundstab.ResumeLayout(False)
        Me.soundstab.PerformLayout()
        Me.startuptab.ResumeLayout(False)
        Me.startuptab.PerformLayout()
        Me.generaltab.ResumeLayout(False)
        Me.generaltab.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
