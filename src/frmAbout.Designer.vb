<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Me.titlelbl = New System.Windows.Forms.Label
        Me.versionlbl = New System.Windows.Forms.Label
        Me.okbtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'titlelbl
        '
        Me.titlelbl.AutoSize = True
        Me.titlelbl.Font = New System.Drawing.Font("Palatino Linotype", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.titlelbl.Location = New System.Drawing.Point(20, 20)
        Me.titlelbl.Name = "titlelbl"
        '
        'versionlbl
        '
        Me.versionlbl.AutoSize = True
        Me.versionlbl.Location = New System.Drawing.Point(22, 60)
        Me.versionlbl.Name = "versionlbl"
        '
        'okbtn
        '
        Me.okbtn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.okbtn.Location = New System.Drawing.Point(197, 90)
        Me.okbtn.Name = "okbtn"
        Me.okbtn.Size = New System.Drawing.Size(75, 26)
        Me.okbtn.TabIndex = 0
        Me.okbtn.Text = "OK"
        Me.okbtn.UseVisualStyleBackColor = True
        '
        'frmAbout
        '
        Me.AcceptButton = Me.okbtn
        Me.CancelButton = Me.okbtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 128)
        Me.Controls.Add(Me.titlelbl)
        Me.Controls.Add(Me.versionlbl)
        Me.Controls.Add(Me.okbtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents titlelbl As System.Windows.Forms.Label
    Friend WithEvents versionlbl As System.Windows.Forms.Label
    Friend WithEvents okbtn As System.Windows.Forms.Button
End Class
