<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompleteInfo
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.copybtn = New System.Windows.Forms.Button
        Me.savebtn = New System.Windows.Forms.Button
        Me.closebtn = New System.Windows.Forms.Button
        Me.ShowInterfaceDetails = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.infoTree = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.refreshbtn = New System.Windows.Forms.Button
        Me.label4 = New System.Windows.Forms.Label
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'copybtn
        '
        Me.copybtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.copybtn.Location = New System.Drawing.Point(3, 7)
        Me.copybtn.Name = "copybtn"
        Me.copybtn.Size = New System.Drawing.Size(57, 33)
        Me.copybtn.TabIndex = 2
        Me.copybtn.Text = "Copy"
        Me.copybtn.UseVisualStyleBackColor = True
        '
        'savebtn
        '
        Me.savebtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.savebtn.Location = New System.Drawing.Point(201, 7)
        Me.savebtn.Name = "savebtn"
        Me.savebtn.Size = New System.Drawing.Size(75, 33)
        Me.savebtn.TabIndex = 3
        Me.savebtn.Text = "Save As .."
        Me.savebtn.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        Me.closebtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.closebtn.Location = New System.Drawing.Point(376, 7)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(75, 33)
        Me.closebtn.TabIndex = 4
        Me.closebtn.Text = "Close"
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'ShowInterfaceDetails
        '
        Me.ShowInterfaceDetails.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ShowInterfaceDetails.Location = New System.Drawing.Point(78, 7)
        Me.ShowInterfaceDetails.Name = "ShowInterfaceDetails"
        Me.ShowInterfaceDetails.Size = New System.Drawing.Size(105, 33)
        Me.ShowInterfaceDetails.TabIndex = 1
        Me.ShowInterfaceDetails.Text = "Show Detailed Info"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.infoTree)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.label4)
        Me.SplitContainer1.Size = New System.Drawing.Size(518, 500)
        Me.SplitContainer1.SplitterDistance = 390
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 25
        '
        'infoTree
        '
        Me.infoTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.infoTree.Location = New System.Drawing.Point(0, 0)
        Me.infoTree.Name = "infoTree"
        Me.infoTree.ShowNodeToolTips = True
        Me.infoTree.Size = New System.Drawing.Size(518, 390)
        Me.infoTree.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.refreshbtn)
        Me.Panel1.Controls.Add(Me.copybtn)
        Me.Panel1.Controls.Add(Me.savebtn)
        Me.Panel1.Controls.Add(Me.closebtn)
        Me.Panel1.Controls.Add(Me.ShowInterfaceDetails)
        Me.Panel1.Location = New System.Drawing.Point(32, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(454, 46)
        Me.Panel1.TabIndex = 31
        '
        'refreshbtn
        '
        Me.refreshbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.refreshbtn.Location = New System.Drawing.Point(293, 7)
        Me.refreshbtn.Name = "refreshbtn"
        Me.refreshbtn.Size = New System.Drawing.Size(65, 33)
        Me.refreshbtn.TabIndex = 5
        Me.refreshbtn.Text = "Refresh"
        Me.refreshbtn.UseVisualStyleBackColor = True
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(6, 11)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(302, 13)
        Me.label4.TabIndex = 28
        Me.label4.Text = "Double-click an interface to see its IP Statistics and Properties."
        '
        'frmCompleteInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 500)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmCompleteInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Complete Network Information"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents infoTree As System.Windows.Forms.TreeView
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents closebtn As System.Windows.Forms.Button
    Friend WithEvents savebtn As System.Windows.Forms.Button
    Friend WithEvents ShowInterfaceDetails As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents copybtn As System.Windows.Forms.Button
    Friend WithEvents refreshbtn As System.Windows.Forms.Button
End Class
