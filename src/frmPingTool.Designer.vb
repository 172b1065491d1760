<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPingTool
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
Me.groupBox1 = New System.Windows.Forms.GroupBox
Me.pinguntillstopchk = New System.Windows.Forms.CheckBox
Me.pingIPAddress = New System.Windows.Forms.TextBox
Me.label2 = New System.Windows.Forms.Label
Me.doPingAsynch = New System.Windows.Forms.Button
Me.pingresultxt = New System.Windows.Forms.TextBox
Me.clearbtn = New System.Windows.Forms.Button
Me.closebtn = New System.Windows.Forms.Button
Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
Me.groupBox1.SuspendLayout()
Me.SuspendLayout()
'
'groupBox1
'
Me.groupBox1.Controls.Add(Me.pinguntillstopchk)
Me.groupBox1.Controls.Add(Me.pingIPAddress)
Me.groupBox1.Controls.Add(Me.label2)
Me.groupBox1.Controls.Add(Me.doPingAsynch)
Me.groupBox1.Location = New System.Drawing.Point(12, 12)
Me.groupBox1.Name = "groupBox1"
Me.groupBox1.Size = New System.Drawing.Size(388, 133)
Me.groupBox1.TabIndex = 17
Me.groupBox1.TabStop = False
Me.groupBox1.Text = "Ping"
'
'pinguntillstopchk
'
Me.pinguntillstopchk.AutoSize = True
Me.pinguntillstopchk.Location = New System.Drawing.Point(72, 61)
Me.pinguntillstopchk.Name = "pinguntillstopchk"
Me.pinguntillstopchk.Size = New System.Drawing.Size(199, 17)
Me.pinguntillstopchk.TabIndex = 1
Me.pinguntillstopchk.Text = "Ping the specified host until stopped."
Me.pinguntillstopchk.UseVisualStyleBackColor = True
'
'pingIPAddress
'
Me.pingIPAddress.Location = New System.Drawing.Point(72, 29)
Me.pingIPAddress.Name = "pingIPAddress"
Me.pingIPAddress.Size = New System.Drawing.Size(298, 20)
Me.pingIPAddress.TabIndex = 0
'
'label2
'
Me.label2.AutoSize = True
Me.label2.Location = New System.Drawing.Point(18, 32)
Me.label2.Name = "label2"
Me.label2.Size = New System.Drawing.Size(48, 13)
Me.label2.TabIndex = 5
Me.label2.Text = "Address:"
'
'doPingAsynch
'
Me.doPingAsynch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.doPingAsynch.Location = New System.Drawing.Point(140, 92)
Me.doPingAsynch.Name = "doPingAsynch"
Me.doPingAsynch.Size = New System.Drawing.Size(108, 25)
Me.doPingAsynch.TabIndex = 2
Me.doPingAsynch.Text = "Ping"
'
'pingresultxt
'
Me.pingresultxt.BackColor = System.Drawing.Color.White
Me.pingresultxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.pingresultxt.Location = New System.Drawing.Point(12, 160)
Me.pingresultxt.Multiline = True
Me.pingresultxt.Name = "pingresultxt"
Me.pingresultxt.ReadOnly = True
Me.pingresultxt.ScrollBars = System.Windows.Forms.ScrollBars.Both
Me.pingresultxt.Size = New System.Drawing.Size(390, 180)
Me.pingresultxt.TabIndex = 3
Me.pingresultxt.WordWrap = False
'
'clearbtn
'
Me.clearbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.clearbtn.Location = New System.Drawing.Point(82, 358)
Me.clearbtn.Name = "clearbtn"
Me.clearbtn.Size = New System.Drawing.Size(96, 29)
Me.clearbtn.TabIndex = 4
Me.clearbtn.Text = "Clear"
Me.clearbtn.UseVisualStyleBackColor = True
'
'closebtn
'
Me.closebtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.closebtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.closebtn.Location = New System.Drawing.Point(236, 358)
Me.closebtn.Name = "closebtn"
Me.closebtn.Size = New System.Drawing.Size(96, 29)
Me.closebtn.TabIndex = 5
Me.closebtn.Text = "Close"
Me.closebtn.UseVisualStyleBackColor = True
'
'Timer1
'
Me.Timer1.Interval = 1500
'
'frmPingTool
'
Me.AcceptButton = Me.doPingAsynch
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.CancelButton = Me.closebtn
Me.ClientSize = New System.Drawing.Size(414, 404)
Me.Controls.Add(Me.closebtn)
Me.Controls.Add(Me.clearbtn)
Me.Controls.Add(Me.pingresultxt)
Me.Controls.Add(Me.groupBox1)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
Me.MaximizeBox = False
Me.Name = "frmPingTool"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Ping Tool"
Me.groupBox1.ResumeLayout(False)
Me.groupBox1.PerformLayout()
Me.ResumeLayout(False)
Me.PerformLayout()

    End Sub
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pingIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents doPingAsynch As System.Windows.Forms.Button
    Friend WithEvents pingresultxt As System.Windows.Forms.TextBox
    Friend WithEvents clearbtn As System.Windows.Forms.Button
    Friend WithEvents closebtn As System.Windows.Forms.Button
    Friend WithEvents pinguntillstopchk As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
