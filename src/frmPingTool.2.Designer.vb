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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.pingIPAddress = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.doPingAsynch = New System.Windows.Forms.Button()
        Me.pingresultxt = New System.Windows.Forms.TextBox()
        Me.clearbtn = New System.Windows.Forms.Button()
        Me.closebtn = New System.Windows.Forms.Button()
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.pingIPAddress)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.doPingAsynch)
        Me.groupBox1.Location = New System.Drawing.Point(12, 12)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(388, 116)
        Me.groupBox1.TabIndex = 17
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Ping"
        '
        'pingIPAddress
        '
        Me.pingIPAddress.Location = New System.Drawing.Point(74, 29)
        Me.pingIPAddress.Name = "pingIPAddress"
        Me.pingIPAddress.Size = New System.Drawing.Size(298, 20)
        Me.pingIPAddress.TabIndex = 0
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(7, 29)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(48, 13)
        Me.label2.TabIndex = 5
        Me.label2.Text = "Address:"
        '
        'doPingAsynch
        '
        Me.doPingAsynch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.doPingAsynch.Location = New System.Drawing.Point(141, 71)
        Me.doPingAsynch.Name = "doPingAsynch"
        Me.doPingAsynch.Size = New System.Drawing.Size(107, 25)
        Me.doPingAsynch.TabIndex = 1
        Me.doPingAsynch.Text = "Ping"
        '
        'pingresultxt
        '
        Me.pingresultxt.BackColor = System.Drawing.Color.White
        Me.pingresultxt.Location = New System.Drawing.Point(12, 140)
        Me.pingresultxt.Multiline = True
        Me.pingresultxt.Name = "pingresultxt"
        Me.pingresultxt.ReadOnly = True
        Me.pingresultxt.Size = New System.Drawing.Size(388, 171)
        Me.pingresultxt.TabIndex = 2
        '
        'clearbtn
        '
        Me.clearbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.clearbtn.Location = New System.Drawing.Point(78, 327)
        Me.clearbtn.Name = "clearbtn"
        Me.clearbtn.Size = New System.Drawing.Size(96, 29)
        Me.clearbtn.TabIndex = 3
        Me.clearbtn.Text = "Clear"
        Me.clearbtn.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        Me.closebtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.closebtn.Location = New System.Drawing.Point(240, 327)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(96, 29)
        Me.closebtn.TabIndex = 4
        Me.closebtn.Text = "Close"
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'frmPingTool
        '
        Me.AcceptButton = Me.doPingAsynch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 372)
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
End Class
