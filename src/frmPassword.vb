Public Class frmPassword
    Dim strPassword As String
    Dim blnPasswordOK As Boolean

    ''' <summary>
    ''' dbPassword is the password stored in the database, against which the entry is checked.
    ''' </summary>
    Public Sub New(ByVal dbPassword As String)
        InitializeComponent()
        strPassword = dbPassword
    End Sub

    ''' <summary>
    ''' True only when OK was pressed with the stored password; Cancel or a wrong password leave it
    ''' False.
    ''' </summary>
    Public ReadOnly Property PasswordOK() As Boolean
        Get
            Return blnPasswordOK
        End Get
    End Property

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        blnPasswordOK = (txtPassword.Text = strPassword)
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        blnPasswordOK = False
        Me.Close()
    End Sub
End Class
