''' <summary>
''' Shows the program's title and the version that the update check compares.
''' </summary>
Public Class frmAbout

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = frmMain.Icon
        Me.Text = "About " & My.Application.Info.Title
        titlelbl.Text = My.Application.Info.Title
        versionlbl.Text = "Version " & frmMain.currentversion

    End Sub
End Class
