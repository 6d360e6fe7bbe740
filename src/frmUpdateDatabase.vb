Public Class frmUpdateDatabase

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Replaces the status label text shown below the heading. Pending window messages are handled
    ''' too, since under Mono a form shown outside the message loop is drawn only by them.
    ''' </summary>
    Public Sub UpdateStatus(ByVal UpdateStatusText As String)
        Me.lblUpdateStatus.Text = UpdateStatusText
        Application.DoEvents()
    End Sub

End Class
