<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMACviewer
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
        Me.lblmac = New System.Windows.Forms.Label
        Me.netadapttxt = New System.Windows.Forms.TextBox
        Me.searchbtn = New System.Windows.Forms.Button
        Me.copybtn = New System.Windows.Forms.Button
        Me.exitbtn = New System.Windows.Forms.Button
        Me.clearbtn = New System.Windows.Forms.Button
        Me.saveinfobtn = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.hostnametxt = New System.Windows.Forms.TextBox
        Me.hostnamelbl = New System.Windows.Forms.Label
        Me.tb1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblmac
        '
        Me.lblmac.AutoSize = True
        Me.lblmac.Location = New System.Drawing.Point(12, 44)
        Me.lblmac.Name = "lblmac"
        Me.lblmac.Size = New System.Drawing.Size(150, 13)
        Me.lblmac.TabIndex = 5
        Me.lblmac.Text = "Number of Network Adapters :"
        '
        'netadapttxt
        '
        Me.netadapttxt.BackColor = System.Drawing.Color.White
        Me.netadapttxt.Location = New System.Drawing.Point(168, 41)
        Me.netadapttxt.Name = "netadapttxt"
        Me.netadapttxt.ReadOnly = True
        Me.netadapttxt.Size = New System.Drawing.Size(147, 20)
        Me.netadapttxt.TabIndex = 6
        Me.netadapttxt.Text = "0"
        Me.ToolTip1.SetToolTip(Me.netadapttxt, "Displays number of LAN Cards")
        '
        'searchbtn
        '
        Me.searchbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.searchbtn.Location = New System.Drawing.Point(214, 257)
        Me.searchbtn.Name = "searchbtn"
        Me.searchbtn.Size = New System.Drawing.Size(87, 29)
        Me.searchbtn.TabIndex = 0
        Me.searchbtn.Text = "Search"
        Me.ToolTip1.SetToolTip(Me.searchbtn, "Get IP / MAC Address of current system")
        Me.searchbtn.UseVisualStyleBackColor = True
        '
        'copybtn
        '
        Me.copybtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.copybtn.Location = New System.Drawing.Point(120, 257)
        Me.copybtn.Name = "copybtn"
        Me.copybtn.Size = New System.Drawing.Size(69, 29)
        Me.copybtn.TabIndex = 2
        Me.copybtn.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.copybtn, "Copy selected text.")
        Me.copybtn.UseVisualStyleBackColor = True
        '
        'exitbtn
        '
        Me.exitbtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.exitbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.exitbtn.Location = New System.Drawing.Point(326, 257)
        Me.exitbtn.Name = "exitbtn"
        Me.exitbtn.Size = New System.Drawing.Size(68, 29)
        Me.exitbtn.TabIndex = 7
        Me.exitbtn.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.exitbtn, "Exit")
        Me.exitbtn.UseVisualStyleBackColor = True
        '
        'clearbtn
        '
        Me.clearbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.clearbtn.Location = New System.Drawing.Point(343, 10)
        Me.clearbtn.Name = "clearbtn"
        Me.clearbtn.Size = New System.Drawing.Size(60, 31)
        Me.clearbtn.TabIndex = 4
        Me.clearbtn.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.clearbtn, "Clear the text and start a new search.")
        Me.clearbtn.UseVisualStyleBackColor = True
        '
        'saveinfobtn
        '
        Me.saveinfobtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.saveinfobtn.Location = New System.Drawing.Point(20, 257)
        Me.saveinfobtn.Name = "saveinfobtn"
        Me.saveinfobtn.Size = New System.Drawing.Size(75, 29)
        Me.saveinfobtn.TabIndex = 3
        Me.saveinfobtn.Text = "Save All Info"
        Me.ToolTip1.SetToolTip(Me.saveinfobtn, "Saves all information in a text file.")
        Me.saveinfobtn.UseVisualStyleBackColor = True
        '
        'hostnametxt
        '
        Me.hostnametxt.BackColor = System.Drawing.Color.White
        Me.hostnametxt.Location = New System.Drawing.Point(79, 10)
        Me.hostnametxt.Name = "hostnametxt"
        Me.hostnametxt.ReadOnly = True
        Me.hostnametxt.Size = New System.Drawing.Size(236, 20)
        Me.hostnametxt.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.hostnametxt, "Displays your computer name.")
        '
        'hostnamelbl
        '
        Me.hostnamelbl.AutoSize = True
        Me.hostnamelbl.Location = New System.Drawing.Point(12, 13)
        Me.hostnamelbl.Name = "hostnamelbl"
        Me.hostnamelbl.Size = New System.Drawing.Size(61, 13)
        Me.hostnamelbl.TabIndex = 6
        Me.hostnamelbl.Text = "Hostname :"
        '
        'tb1
        '
        Me.tb1.BackColor = System.Drawing.Color.White
        Me.tb1.Location = New System.Drawing.Point(12, 74)
        Me.tb1.Multiline = True
        Me.tb1.Name = "tb1"
        Me.tb1.ReadOnly = True
        Me.tb1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb1.Size = New System.Drawing.Size(391, 167)
        Me.tb1.TabIndex = 8
        Me.tb1.Text = "Press Search button to begin..."
        '
        'frmMACviewer
        '
        Me.AcceptButton = Me.searchbtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.exitbtn
        Me.ClientSize = New System.Drawing.Size(415, 304)
        Me.Controls.Add(Me.tb1)
        Me.Controls.Add(Me.hostnametxt)
        Me.Controls.Add(Me.hostnamelbl)
        Me.Controls.Add(Me.saveinfobtn)
        Me.Controls.Add(Me.clearbtn)
        Me.Controls.Add(Me.exitbtn)
        Me.Controls.Add(Me.copybtn)
        Me.Controls.Add(Me.searchbtn)
        Me.Controls.Add(Me.netadapttxt)
        Me.Controls.Add(Me.lblmac)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmMACviewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LAN IP / MAC Address Viewer"
        Me.ToolTip1.SetToolTip(Me, "Copy selected text")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblmac As System.Windows.Forms.Label
    Friend WithEvents netadapttxt As System.Windows.Forms.TextBox
    Friend WithEvents searchbtn As System.Windows.Forms.Button
    Friend WithEvents copybtn As System.Windows.Forms.Button
    Friend WithEvents exitbtn As System.Windows.Forms.Button
    Friend WithEvents clearbtn As System.Windows.Forms.Button
    Friend WithEvents saveinfobtn As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents hostnamelbl As System.Windows.Forms.Label
    Friend WithEvents hostnametxt As System.Windows.Forms.TextBox
    Friend WithEvents tb1 As System.Windows.Forms.TextBox

End Class
