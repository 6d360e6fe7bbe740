''' <summary>
''' Splash shown by Sub main while the database is checked; closed once the main window has shown
''' the client page. Not TopMost, so the password prompt can open above it.
''' </summary>
Public Class frmStartup

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Application.Info.Title
        Me.lblTitle.Text = My.Application.Info.Title & "  V" & My.Application.Info.Version.ToString(3)
    End Sub

End Class
