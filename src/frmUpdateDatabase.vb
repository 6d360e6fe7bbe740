Public Class frmUpdateDatabase

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Replaces the status label text shown below the heading.
    ''' </summary>
    Public Sub UpdateStatus(ByVal UpdateStatusText As String)
        Me.lblUpdateStatus.Text = UpdateStatusText
    End Sub

End Class
