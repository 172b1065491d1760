<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTracert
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
        Me.addrlbl = New System.Windows.Forms.Label
        Me.hostnametxt = New System.Windows.Forms.TextBox
        Me.startbtn = New System.Windows.Forms.Button
        Me.closebtn = New System.Windows.Forms.Button
        Me.LV1 = New System.Windows.Forms.ListView
        Me.Hop = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.HostAddr = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.HostName = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Time = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.copybtn = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.clearbtn = New System.Windows.Forms.Button
        Me.notelbl2 = New System.Windows.Forms.Label
        Me.GB1 = New System.Windows.Forms.GroupBox
        Me.timeouttxt = New System.Windows.Forms.TextBox
        Me.timeoutlbl = New System.Windows.Forms.Label
        Me.maxhopslbl = New System.Windows.Forms.Label
        Me.maxhopstxt = New System.Windows.Forms.TextBox
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        '
        'addrlbl
        '
        Me.addrlbl.AutoSize = True
        Me.addrlbl.Location = New System.Drawing.Point(15, 19)
        Me.addrlbl.Name = "addrlbl"
        Me.addrlbl.Size = New System.Drawing.Size(119, 13)
        Me.addrlbl.TabIndex = 0
        Me.addrlbl.Text = "Host Address or Name :"
        '
        'hostnametxt
        '
        Me.hostnametxt.Location = New System.Drawing.Point(139, 16)
        Me.hostnametxt.Name = "hostnametxt"
        Me.hostnametxt.Size = New System.Drawing.Size(243, 20)
        Me.hostnametxt.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.hostnametxt, "Can be a hostname or ip address.")
        '
        'startbtn
        '
        Me.startbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.startbtn.Location = New System.Drawing.Point(396, 16)
        Me.startbtn.Name = "startbtn"
        Me.startbtn.Size = New System.Drawing.Size(68, 46)
        Me.startbtn.TabIndex = 4
        Me.startbtn.Text = "Start Trace"
        Me.ToolTip1.SetToolTip(Me.startbtn, "Start tracing.")
        Me.startbtn.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        Me.closebtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closebtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.closebtn.Location = New System.Drawing.Point(315, 408)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(68, 30)
        Me.closebtn.TabIndex = 8
        Me.closebtn.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.closebtn, "Close this window.")
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'LV1
        '
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Hop, Me.HostAddr, Me.HostName, Me.Time})
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV1.HideSelection = False
        Me.LV1.Location = New System.Drawing.Point(18, 79)
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(446, 247)
        Me.LV1.TabIndex = 5
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'Hop
        '
        Me.Hop.Text = "Hop"
        Me.Hop.Width = 40
        '
        'HostAddr
        '
        Me.HostAddr.Text = "Host Address"
        Me.HostAddr.Width = 135
        '
        'HostName
        '
        Me.HostName.Text = "Host Name"
        Me.HostName.Width = 206
        '
        'Time
        '
        Me.Time.Text = "Time"
        '
        'copybtn
        '
        Me.copybtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.copybtn.Location = New System.Drawing.Point(207, 407)
        Me.copybtn.Name = "copybtn"
        Me.copybtn.Size = New System.Drawing.Size(68, 30)
        Me.copybtn.TabIndex = 7
        Me.copybtn.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.copybtn, "Copy contens from selected item.")
        Me.copybtn.UseVisualStyleBackColor = True
        '
        'clearbtn
        '
        Me.clearbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.clearbtn.Location = New System.Drawing.Point(99, 407)
        Me.clearbtn.Name = "clearbtn"
        Me.clearbtn.Size = New System.Drawing.Size(68, 30)
        Me.clearbtn.TabIndex = 6
        Me.clearbtn.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.clearbtn, "clears then contens.")
        Me.clearbtn.UseVisualStyleBackColor = True
        '
        'notelbl2
        '
        Me.notelbl2.AutoSize = True
        Me.notelbl2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.notelbl2.Location = New System.Drawing.Point(6, 16)
        Me.notelbl2.Name = "notelbl2"
        Me.notelbl2.Size = New System.Drawing.Size(39, 14)
        Me.notelbl2.TabIndex = 7
        Me.notelbl2.Text = "Label1"
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.notelbl2)
        Me.GB1.Location = New System.Drawing.Point(18, 332)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(446, 55)
        Me.GB1.TabIndex = 8
        Me.GB1.TabStop = False
        Me.GB1.Text = "Notes :"
        '
        'timeouttxt
        '
        Me.timeouttxt.Location = New System.Drawing.Point(139, 42)
        Me.timeouttxt.Name = "timeouttxt"
        Me.timeouttxt.Size = New System.Drawing.Size(81, 20)
        Me.timeouttxt.TabIndex = 2
        Me.timeouttxt.Text = "7000"
        '
        'timeoutlbl
        '
        Me.timeoutlbl.AutoSize = True
        Me.timeoutlbl.Location = New System.Drawing.Point(57, 45)
        Me.timeoutlbl.Name = "timeoutlbl"
        Me.timeoutlbl.Size = New System.Drawing.Size(77, 13)
        Me.timeoutlbl.TabIndex = 10
        Me.timeoutlbl.Text = "Timeout (sec) :"
        '
        'maxhopslbl
        '
        Me.maxhopslbl.AutoSize = True
        Me.maxhopslbl.Location = New System.Drawing.Point(234, 45)
        Me.maxhopslbl.Name = "maxhopslbl"
        Me.maxhopslbl.Size = New System.Drawing.Size(61, 13)
        Me.maxhopslbl.TabIndex = 11
        Me.maxhopslbl.Text = "Max Hops :"
        '
        'maxhopstxt
        '
        Me.maxhopstxt.Location = New System.Drawing.Point(302, 42)
        Me.maxhopstxt.Name = "maxhopstxt"
        Me.maxhopstxt.Size = New System.Drawing.Size(81, 20)
        Me.maxhopstxt.TabIndex = 3
        Me.maxhopstxt.Text = "30"
        '
        'frmTracert
        '
        Me.AcceptButton = Me.startbtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.closebtn
        Me.ClientSize = New System.Drawing.Size(483, 455)
        Me.Controls.Add(Me.maxhopstxt)
        Me.Controls.Add(Me.maxhopslbl)
        Me.Controls.Add(Me.timeoutlbl)
        Me.Controls.Add(Me.timeouttxt)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.clearbtn)
        Me.Controls.Add(Me.copybtn)
        Me.Controls.Add(Me.LV1)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.startbtn)
        Me.Controls.Add(Me.hostnametxt)
        Me.Controls.Add(Me.addrlbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmTracert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trace Route Tool"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents addrlbl As System.Windows.Forms.Label
    Friend WithEvents hostnametxt As System.Windows.Forms.TextBox
    Friend WithEvents startbtn As System.Windows.Forms.Button
    Friend WithEvents closebtn As System.Windows.Forms.Button
    Friend WithEvents LV1 As System.Windows.Forms.ListView
    Friend WithEvents Hop As System.Windows.Forms.ColumnHeader
    Friend WithEvents HostAddr As System.Windows.Forms.ColumnHeader
    Friend WithEvents HostName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Time As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents copybtn As System.Windows.Forms.Button
    Friend WithEvents clearbtn As System.Windows.Forms.Button
    Friend WithEvents notelbl2 As System.Windows.Forms.Label
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents timeouttxt As System.Windows.Forms.TextBox
    Friend WithEvents timeoutlbl As System.Windows.Forms.Label
    Friend WithEvents maxhopslbl As System.Windows.Forms.Label
    Friend WithEvents maxhopstxt As System.Windows.Forms.TextBox
End Class
