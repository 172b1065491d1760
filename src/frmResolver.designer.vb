<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResolver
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
        Me.resolvediptxt = New System.Windows.Forms.TextBox
        Me.urltxt = New System.Windows.Forms.TextBox
        Me.getipbtn = New System.Windows.Forms.Button
        Me.iplbl = New System.Windows.Forms.Label
        Me.urllbl = New System.Windows.Forms.Label
        Me.geturlbtn = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.clearbtn = New System.Windows.Forms.Button
        Me.exitbtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'resolvediptxt
        '
        Me.resolvediptxt.Location = New System.Drawing.Point(14, 134)
        Me.resolvediptxt.Multiline = True
        Me.resolvediptxt.Name = "resolvediptxt"
        Me.resolvediptxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.resolvediptxt.Size = New System.Drawing.Size(384, 74)
        Me.resolvediptxt.TabIndex = 1
        '
        'urltxt
        '
        Me.urltxt.Location = New System.Drawing.Point(14, 33)
        Me.urltxt.Multiline = True
        Me.urltxt.Name = "urltxt"
        Me.urltxt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.urltxt.Size = New System.Drawing.Size(384, 64)
        Me.urltxt.TabIndex = 0
        '
        'getipbtn
        '
        Me.getipbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.getipbtn.Location = New System.Drawing.Point(213, 227)
        Me.getipbtn.Name = "getipbtn"
        Me.getipbtn.Size = New System.Drawing.Size(84, 31)
        Me.getipbtn.TabIndex = 2
        Me.getipbtn.Text = "Resolve IP"
        Me.ToolTip1.SetToolTip(Me.getipbtn, "Resolve ip address(es) from specified hostname/site url.")
        Me.getipbtn.UseVisualStyleBackColor = True
        '
        'iplbl
        '
        Me.iplbl.AutoSize = True
        Me.iplbl.Location = New System.Drawing.Point(11, 118)
        Me.iplbl.Name = "iplbl"
        Me.iplbl.Size = New System.Drawing.Size(129, 13)
        Me.iplbl.TabIndex = 7
        Me.iplbl.Text = "Resolved IP Address(es) :"
        '
        'urllbl
        '
        Me.urllbl.AutoSize = True
        Me.urllbl.Location = New System.Drawing.Point(11, 16)
        Me.urllbl.Name = "urllbl"
        Me.urllbl.Size = New System.Drawing.Size(67, 13)
        Me.urllbl.TabIndex = 6
        Me.urllbl.Text = "Site URL(s) :"
        '
        'geturlbtn
        '
        Me.geturlbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.geturlbtn.Location = New System.Drawing.Point(111, 227)
        Me.geturlbtn.Name = "geturlbtn"
        Me.geturlbtn.Size = New System.Drawing.Size(84, 31)
        Me.geturlbtn.TabIndex = 3
        Me.geturlbtn.Text = "Get URL"
        Me.ToolTip1.SetToolTip(Me.geturlbtn, "Get the url(s) or hostname(s) from specified ip address(es).")
        Me.geturlbtn.UseVisualStyleBackColor = True
        '
        'clearbtn
        '
        Me.clearbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.clearbtn.Location = New System.Drawing.Point(46, 227)
        Me.clearbtn.Name = "clearbtn"
        Me.clearbtn.Size = New System.Drawing.Size(47, 31)
        Me.clearbtn.TabIndex = 4
        Me.clearbtn.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.clearbtn, "Clear the text.")
        Me.clearbtn.UseVisualStyleBackColor = True
        '
        'exitbtn
        '
        Me.exitbtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.exitbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.exitbtn.Location = New System.Drawing.Point(315, 227)
        Me.exitbtn.Name = "exitbtn"
        Me.exitbtn.Size = New System.Drawing.Size(47, 31)
        Me.exitbtn.TabIndex = 5
        Me.exitbtn.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.exitbtn, "Close this window.")
        Me.exitbtn.UseVisualStyleBackColor = True
        '
        'frmResolver
        '
        Me.AcceptButton = Me.getipbtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.exitbtn
        Me.ClientSize = New System.Drawing.Size(408, 278)
        Me.Controls.Add(Me.exitbtn)
        Me.Controls.Add(Me.clearbtn)
        Me.Controls.Add(Me.resolvediptxt)
        Me.Controls.Add(Me.urltxt)
        Me.Controls.Add(Me.getipbtn)
        Me.Controls.Add(Me.geturlbtn)
        Me.Controls.Add(Me.iplbl)
        Me.Controls.Add(Me.urllbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmResolver"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IP Address Resolver"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents resolvediptxt As System.Windows.Forms.TextBox
    Friend WithEvents urltxt As System.Windows.Forms.TextBox
    Friend WithEvents getipbtn As System.Windows.Forms.Button
    Friend WithEvents iplbl As System.Windows.Forms.Label
    Friend WithEvents urllbl As System.Windows.Forms.Label
    Friend WithEvents geturlbtn As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents clearbtn As System.Windows.Forms.Button
    Friend WithEvents exitbtn As System.Windows.Forms.Button
End Class
