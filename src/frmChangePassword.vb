''' <summary>
''' Lets the user replace the password held in mdlMain.MainForm.DatabasePassword. Load copies the
''' current value into strPassword, and OK checks the entered fields against that copy, writing the
''' new value back only when every check passes. With no password set, the current-password box is
''' disabled and the new fields are enabled at once; otherwise they are enabled when the
''' current-password box is validated.
''' </summary>
Public Class frmChangePassword
    ''' <summary>
    ''' Snapshot taken at Load, so OK compares against it rather than the live value.
    ''' </summary>
    Dim strPassword As String

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Check current password is correct and new password and confirm new password
        ' are the same

        If txtCurrentPassword.Text <> strPassword Then
            MessageBox.Show("The current password is incorrect.", "Password Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNewPassword.Text = ""
            txtConfirmNewPassword.Text = ""
            txtCurrentPassword.Focus()
            txtCurrentPassword.SelectAll()
            Exit Sub
        ElseIf txtNewPassword.Text = strPassword Then
            MessageBox.Show("The new password must be different to the current password.", "Password Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNewPassword.Text = ""
            txtConfirmNewPassword.Text = ""
            txtNewPassword.Focus()
            Exit Sub
        ElseIf txtNewPassword.Text <> txtConfirmNewPassword.Text Then
            MessageBox.Show("The new password does mot match confirm new password.", "Password Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNewPassword.Text = ""
            txtConfirmNewPassword.Text = ""
            txtNewPassword.Focus()
            Exit Sub
        ElseIf txtNewPassword.Text.Contains("'") Then
            MessageBox.Show("The new password cannot contain '", "Password Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNewPassword.Text = ""
            txtConfirmNewPassword.Text = ""
            txtNewPassword.Focus()
            Exit Sub
        End If

        mdlMain.MainForm.DatabasePassword = txtNewPassword.Text
        Me.Close()

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Closes without writing DatabasePassword, so nothing is changed.
        Me.Close()
    End Sub

    Private Sub frmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Get current password for later checking
        strPassword = mdlMain.MainForm.DatabasePassword

        ' Check for no password
        If strPassword = "" Then
            txtCurrentPassword.Enabled = False
            txtNewPassword.Enabled = True
            txtConfirmNewPassword.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever the box passes validation, right or wrong; the password itself is checked only
    ''' in OK_Click.
    ''' </summary>
    Private Sub txtCurrentPassword_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrentPassword.Validated
        ' When entry of current password is completed, enable new password fields
        txtNewPassword.Enabled = True
        txtConfirmNewPassword.Enabled = True
        txtNewPassword.Focus()
    End Sub
End Class
