''' <summary>
''' Edits the fax defeat ring time and redial time that ModemComms reads from user settings on
''' every use. Both are in milliseconds.
''' </summary>
Public Class frmFaxDefeatTiming

    Private Sub frmFaxDefeatTiming_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nudRingTime.Value = My.Settings.FaxDefeatRingTime
        nudRedialTime.Value = My.Settings.FaxDefeatRedialTime
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        My.Settings.FaxDefeatRingTime = CInt(nudRingTime.Value)
        My.Settings.FaxDefeatRedialTime = CInt(nudRedialTime.Value)
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
