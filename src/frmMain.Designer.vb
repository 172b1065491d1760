<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.currentiplbl = New System.Windows.Forms.Label
        Me.iptxt = New System.Windows.Forms.TextBox
        Me.closebtn = New System.Windows.Forms.Button
        Me.copybtn = New System.Windows.Forms.Button
        Me.notico = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.menubar = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CompleteNetworkInformationToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IPAddressResolverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MACAddressViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PingToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TraceRouteToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadMeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.timermain = New System.Windows.Forms.Timer(Me.components)
        Me.refreshbtn = New System.Windows.Forms.Button
        Me.bgworkermain = New System.ComponentModel.BackgroundWorker
        Me.bgworkerupdate = New System.ComponentModel.BackgroundWorker
        Me.menubar.SuspendLayout()
        Me.SuspendLayout()
        '
        'currentiplbl
        '
        Me.currentiplbl.AutoSize = True
        Me.currentiplbl.Font = New System.Drawing.Font("Palatino Linotype", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.currentiplbl.Location = New System.Drawing.Point(78, 41)
        Me.currentiplbl.Name = "currentiplbl"
        Me.currentiplbl.Size = New System.Drawing.Size(230, 26)
        Me.currentiplbl.TabIndex = 0
        Me.currentiplbl.Text = "Your Current IP Address :"
        Me.currentiplbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'iptxt
        '
        Me.iptxt.BackColor = System.Drawing.Color.White
        Me.iptxt.Font = New System.Drawing.Font("Palatino Linotype", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iptxt.Location = New System.Drawing.Point(53, 93)
        Me.iptxt.Name = "iptxt"
        Me.iptxt.ReadOnly = True
        Me.iptxt.Size = New System.Drawing.Size(280, 33)
        Me.iptxt.TabIndex = 1
        Me.iptxt.Text = "Retrieving .."
        Me.iptxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'closebtn
        '
        Me.closebtn.BackColor = System.Drawing.SystemColors.Control
        Me.closebtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closebtn.Location = New System.Drawing.Point(250, 159)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(61, 30)
        Me.closebtn.TabIndex = 4
        Me.closebtn.Text = "Close"
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'copybtn
        '
        Me.copybtn.BackColor = System.Drawing.SystemColors.Control
        Me.copybtn.Location = New System.Drawing.Point(75, 159)
        Me.copybtn.Name = "copybtn"
        Me.copybtn.Size = New System.Drawing.Size(61, 30)
        Me.copybtn.TabIndex = 2
        Me.copybtn.Text = "Copy"
        Me.copybtn.UseVisualStyleBackColor = True
        '
        'notico
        '
        Me.notico.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.notico.BalloonTipTitle = "Your IP"
        Me.notico.Icon = CType(resources.GetObject("notico.Icon"), System.Drawing.Icon)
        Me.notico.Visible = True
        '
        'menubar
        '
        Me.menubar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.menubar.Location = New System.Drawing.Point(0, 0)
        Me.menubar.Name = "menubar"
        Me.menubar.Size = New System.Drawing.Size(386, 24)
        Me.menubar.TabIndex = 5
        Me.menubar.Text = "Menu Bar"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefrToolStripMenuItem, Me.ToolStripSeparator4, Me.ImportSettingsToolStripMenuItem, Me.ExportSettingsToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'RefrToolStripMenuItem
        '
        Me.RefrToolStripMenuItem.Name = "RefrToolStripMenuItem"
        Me.RefrToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.RefrToolStripMenuItem.Text = "&Refresh IP"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(156, 6)
        '
        'ImportSettingsToolStripMenuItem
        '
        Me.ImportSettingsToolStripMenuItem.Name = "ImportSettingsToolStripMenuItem"
        Me.ImportSettingsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ImportSettingsToolStripMenuItem.Text = "&Import Settings"
        '
        'ExportSettingsToolStripMenuItem
        '
        Me.ExportSettingsToolStripMenuItem.Name = "ExportSettingsToolStripMenuItem"
        Me.ExportSettingsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ExportSettingsToolStripMenuItem.Text = "&Export Settings"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(156, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogViewerToolStripMenuItem, Me.ToolStripSeparator2, Me.CompleteNetworkInformationToolToolStripMenuItem, Me.IPAddressResolverToolStripMenuItem, Me.MACAddressViewerToolStripMenuItem, Me.PingToolToolStripMenuItem, Me.TraceRouteToolToolStripMenuItem, Me.ToolStripSeparator6, Me.SettingsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'LogViewerToolStripMenuItem
        '
        Me.LogViewerToolStripMenuItem.Name = "LogViewerToolStripMenuItem"
        Me.LogViewerToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.LogViewerToolStripMenuItem.Text = "&Log Viewer"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(223, 6)
        '
        'CompleteNetworkInformationToolToolStripMenuItem
        '
        Me.CompleteNetworkInformationToolToolStripMenuItem.Name = "CompleteNetworkInformationToolToolStripMenuItem"
        Me.CompleteNetworkInformationToolToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CompleteNetworkInformationToolToolStripMenuItem.Text = "&Network Info Tool"
        '
        'IPAddressResolverToolStripMenuItem
        '
        Me.IPAddressResolverToolStripMenuItem.Name = "IPAddressResolverToolStripMenuItem"
        Me.IPAddressResolverToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.IPAddressResolverToolStripMenuItem.Text = "&IP Address Resolver"
        '
        'MACAddressViewerToolStripMenuItem
        '
        Me.MACAddressViewerToolStripMenuItem.Name = "MACAddressViewerToolStripMenuItem"
        Me.MACAddressViewerToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.MACAddressViewerToolStripMenuItem.Text = "LAN IP / &MAC Address Viewer"
        '
        'PingToolToolStripMenuItem
        '
        Me.PingToolToolStripMenuItem.Name = "PingToolToolStripMenuItem"
        Me.PingToolToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.PingToolToolStripMenuItem.Text = "&Ping Tool"
        '
        'TraceRouteToolToolStripMenuItem
        '
        Me.TraceRouteToolToolStripMenuItem.Name = "TraceRouteToolToolStripMenuItem"
        Me.TraceRouteToolToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.TraceRouteToolToolStripMenuItem.Text = "&Trace Route Tool"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(223, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadMeToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ReadMeToolStripMenuItem
        '
        Me.ReadMeToolStripMenuItem.Name = "ReadMeToolStripMenuItem"
        Me.ReadMeToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ReadMeToolStripMenuItem.Text = "&Read Me"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for &Updates.."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(179, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'timermain
        '
        Me.timermain.Interval = 1000
        '
        'refreshbtn
        '
        Me.refreshbtn.BackColor = System.Drawing.SystemColors.Control
        Me.refreshbtn.Location = New System.Drawing.Point(159, 159)
        Me.refreshbtn.Name = "refreshbtn"
        Me.refreshbtn.Size = New System.Drawing.Size(68, 30)
        Me.refreshbtn.TabIndex = 3
        Me.refreshbtn.Text = "Refresh IP"
        Me.refreshbtn.UseVisualStyleBackColor = True
        '
        'bgworkermain
        '
        '
        'bgworkerupdate
        '
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(386, 217)
        Me.Controls.Add(Me.refreshbtn)
        Me.Controls.Add(Me.menubar)
        Me.Controls.Add(Me.copybtn)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.iptxt)
        Me.Controls.Add(Me.currentiplbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menubar
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Show My IP Software"
        Me.menubar.ResumeLayout(False)
        Me.menubar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents currentiplbl As System.Windows.Forms.Label
    Friend WithEvents iptxt As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents closebtn As System.Windows.Forms.Button
    Friend WithEvents copybtn As System.Windows.Forms.Button
    Friend WithEvents notico As System.Windows.Forms.NotifyIcon
    Friend WithEvents menubar As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timermain As System.Windows.Forms.Timer
    Friend WithEvents RefrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents refreshbtn As System.Windows.Forms.Button
    Friend WithEvents MACAddressViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IPAddressResolverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompleteNetworkInformationToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PingToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadMeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgworkermain As System.ComponentModel.BackgroundWorker
    Friend WithEvents ExportSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraceRouteToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgworkerupdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents LogViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
