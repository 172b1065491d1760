<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDetailedInfo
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
        Me.statslbl = New System.Windows.Forms.Label
        Me.statslist = New System.Windows.Forms.ListBox
        Me.propertieslbl = New System.Windows.Forms.Label
        Me.propertieslist = New System.Windows.Forms.ListBox
        Me.closebtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'statslbl
        '
        Me.statslbl.AutoSize = True
        Me.statslbl.Location = New System.Drawing.Point(12, 9)
        Me.statslbl.Name = "statslbl"
        Me.statslbl.Text = "IPv4 Statistics"
        '
        'statslist
        '
        Me.statslist.Location = New System.Drawing.Point(12, 27)
        Me.statslist.Name = "statslist"
        Me.statslist.Size = New System.Drawing.Size(360, 160)
        Me.statslist.TabIndex = 1
        '
        'propertieslbl
        '
        Me.propertieslbl.AutoSize = True
        Me.propertieslbl.Location = New System.Drawing.Point(12, 195)
        Me.propertieslbl.Name = "propertieslbl"
        Me.propertieslbl.Text = "IP Properties"
        '
        'propertieslist
        '
        Me.propertieslist.Location = New System.Drawing.Point(12, 213)
        Me.propertieslist.Name = "propertieslist"
        Me.propertieslist.Size = New System.Drawing.Size(360, 160)
        Me.propertieslist.TabIndex = 2
        '
        'closebtn
        '
        Me.closebtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closebtn.Location = New System.Drawing.Point(297, 385)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(75, 26)
        Me.closebtn.TabIndex = 0
        Me.closebtn.Text = "Close"
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'frmDetailedInfo
        '
        Me.AcceptButton = Me.closebtn
        Me.CancelButton = Me.closebtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 421)
        Me.Controls.Add(Me.statslbl)
        Me.Controls.Add(Me.statslist)
        Me.Controls.Add(Me.propertieslbl)
        Me.Controls.Add(Me.propertieslist)
        Me.Controls.Add(Me.closebtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmDetailedInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Detailed Interface Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents statslbl As System.Windows.Forms.Label
    Friend WithEvents statslist As System.Windows.Forms.ListBox
    Friend WithEvents propertieslbl As System.Windows.Forms.Label
    Friend WithEvents propertieslist As System.Windows.Forms.ListBox
    Friend WithEvents closebtn As System.Windows.Forms.Button
End Class
