''' <summary>
''' Edits the AT command strings that ModemComms sends before dialling, one for 1200 baud and one
''' for 300 baud. They are kept in user settings, so the next dial uses them.
''' </summary>
Public Class frmModemString

    Private Sub frmModemString_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtModemString1200.Text = My.Settings.ModemString1200
        txtModemString300.Text = My.Settings.ModemString300
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        My.Settings.ModemString1200 = txtModemString1200.Text
        My.Settings.ModemString300 = txtModemString300.Text
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
