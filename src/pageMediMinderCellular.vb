' Shows and edits the cellular settings stored in the current customer's tblMediMinder row. On
' load it shows or hides the network user and password fields based on the customer version. It
' then binds the five combo boxes to option lists, loads the row into the controls, and paints
' labels red where CheckData reports a changed option. Key handlers filter what can be typed, and
' Validating handlers reject numbers outside 0 to 255. Every Validated event sets a dirty flag,
' and SaveFormData writes an UPDATE only while that flag is set.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class pageMediMinderCellular

    ''' <summary>
    ''' Set by any Validated event, and cleared by RefreshFormData and by a successful
    ''' UpdateDatabase.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData returns early while this is False, so a call made before Load leaves the
    ''' controls untouched.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text captured when a text box is entered and handed to ValidateNumber. It is shared by all
    ''' the boxes, so it always holds the text of the box entered last.
    ''' </summary>
    Private strOriginalText As String

    Private Const PageTable As String = "tblMediMinder"

    Private Sub pageMediMinderCellular_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Must be set before the RefreshFormData call below, or that call would return without
        ' loading anything.
        blnFormLoaded = True

        ' At version 22 or later the credential fields are shown. They are loaded and saved either
        ' way, because RefreshFormData and UpdateDatabase do not check the version.
        If Globals.cCustomer.Version >= 22 Then
            lblCellularNetworkUser.Visible = True
            txtCellularNetworkUser.Visible = True
            lblCellularNetworkPassword.Visible = True
            txtCellularNetworkPassword.Visible = True
        Else
            lblCellularNetworkUser.Visible = False
            txtCellularNetworkUser.Visible = False
            lblCellularNetworkPassword.Visible = False
            txtCellularNetworkPassword.Visible = False
        End If

        ' The combos are filled first because RefreshFormData selects items by key through
        ' SelectedValue, which needs the bound list to be in place.
        FillComboBoxes()

        RefreshFormData()

        CheckChanges()

    End Sub

    Public Sub SaveFormData()

        ' Validate runs Validating and Validated for the control that has focus, so an edit still
        ' pending in that box can set blnDataChanged before the check below. If Validating
        ' cancels, Validated does not run and the flag stays as it was.
        Me.Validate()

        If blnDataChanged Then UpdateDatabase()
        ' UpdateDatabase clears the flag only when the update reports success.

    End Sub

    Private Sub FillComboBoxes()

        setComboDataSource(cboCellularMode, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.CellularMode, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellularInLevel, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.CellularInLevel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellularOutLevel, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.CellularOutLevel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellularNetworkAMR, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.CellularNetworkAMR, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellularNetworkRate, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.CellularNetworkRate, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource, so the binding shows Value and
    ''' returns Key. For a pair (3, "X"), the list shows "X" and SelectedValue is 3.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As System.Windows.Forms.ComboBox, ByVal oList As Generic.List(Of System.Collections.Generic.KeyValuePair(Of Integer, String)))

        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"

        cboComboBox.DataSource = oList

        Return

    End Sub

    Public Sub RefreshFormData()

        If Not blnFormLoaded Then Return

        Dim dtMediMinder As New DataTable
        Dim strSQL As String

        ' Only Rows(0) is read. If no row matches, Rows(0) throws and the Catch shows the message.
        strSQL = "SELECT * from tblMediMinder WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
        If clsDatabase.FillDataTable(dtMediMinder, strSQL) Then
            Dim r As DataRow
            Try
                r = dtMediMinder.Rows(0)
                txtCellularAPN.Text = r.Item("CellularAPN").ToString

                txtCellularNetworkUser.Text = r.Item("CellularNetworkUser").ToString
                txtCellularNetworkPassword.Text = r.Item("CellularNetworkPassword").ToString

                txtCellularPollTime.Text = r.Item("CellularPollTime").ToString
                ' A DBNull in any combo column makes CType throw. Controls assigned before that
                ' point keep their new values, and those after it keep their old ones.
                cboCellularMode.SelectedValue = CType(r.Item("CellularMode"), Integer)
                cboCellularInLevel.SelectedValue = CType(r.Item("CellularInLevel"), Integer)
                cboCellularOutLevel.SelectedValue = CType(r.Item("CellularOutLevel"), Integer)
                cboCellularNetworkAMR.SelectedValue = CType(r.Item("CellularNetworkAMR"), Integer)
                cboCellularNetworkRate.SelectedValue = CType(r.Item("CellularNetworkRate"), Integer)
                txtCellularInAttenuation.Text = r.Item("CellularInAttenuation").ToString
                txtCellularOutAttenuation.Text = r.Item("CellularOutAttenuation").ToString
                txtCellularSidetoneGain.Text = r.Item("CellularSidetoneGain").ToString

            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Cleared on every path, including load failures, so a refresh never leaves the page
        ' marked dirty.
        blnDataChanged = False
    End Sub

    Private Sub UpdateDatabase()

        ' Text columns are quoted with single quotes doubled. The numeric boxes are inserted
        ' unquoted, exactly as typed.
        Dim sb As New Text.StringBuilder
        sb.Append("UPDATE tblMediMinder SET ")

        sb.Append("CellularAPN = '" & txtCellularAPN.Text.Replace("'", "''") & "', ")

        sb.Append("CellularNetworkUser = '" & txtCellularNetworkUser.Text.Replace("'", "''") & "', ")
        sb.Append("CellularNetworkPassword = '" & txtCellularNetworkPassword.Text.Replace("'", "''") & "', ")

        sb.Append("CellularPollTime = " & txtCellularPollTime.Text & ", ")
        ' A combo with no selection is left out of the SET list, so that column keeps its stored
        ' value.
        If cboCellularMode.SelectedValue IsNot Nothing Then sb.Append("CellularMode = " & cboCellularMode.SelectedValue.ToString & ", ")
        If cboCellularInLevel.SelectedValue IsNot Nothing Then sb.Append("CellularInLevel = " & cboCellularInLevel.SelectedValue.ToString & ", ")
        If cboCellularOutLevel.SelectedValue IsNot Nothing Then sb.Append("CellularOutLevel = " & cboCellularOutLevel.SelectedValue.ToString & ", ")
        If cboCellularNetworkAMR.SelectedValue IsNot Nothing Then sb.Append("CellularNetworkAMR = " & cboCellularNetworkAMR.SelectedValue.ToString & ", ")
        If cboCellularNetworkRate.SelectedValue IsNot Nothing Then sb.Append("CellularNetworkRate = " & cboCellularNetworkRate.SelectedValue.ToString & ", ")
        sb.Append("CellularInAttenuation = " & txtCellularInAttenuation.Text & ", ")
        sb.Append("CellularOutAttenuation = " & txtCellularOutAttenuation.Text & ", ")
        sb.Append("CellularSidetoneGain = " & txtCellularSidetoneGain.Text & ", ")

        ' Drops the ", " left by the last clause. The sidetone clause is always appended, so the
        ' ending is always present: "CellularSidetoneGain = 10, " becomes "CellularSidetoneGain =
        ' 10".
        sb.Remove(sb.Length - 2, 2)
        sb.Append(" WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString)

        If Not clsDatabase.ExecuteSQLUpdateStatement(sb.ToString) Then
            'Error Condition
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        Else
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Index 0 to 11 of the OptionsChanged array map to the twelve fields in the same order as the
    ''' UPDATE columns, so the array needs at least twelve elements. Labels are only ever turned red
    ''' here, never reset.
    ''' </summary>
    Private Sub CheckChanges()
        Dim blnChanges() As Boolean = CheckData.OptionsChanged
        If blnChanges(0) = True Then lblCellularAPN.ForeColor = Color.Red
        If blnChanges(1) = True Then lblCellularNetworkUser.ForeColor = Color.Red
        If blnChanges(2) = True Then lblCellularNetworkPassword.ForeColor = Color.Red
        If blnChanges(3) = True Then lblCellularPollTime.ForeColor = Color.Red
        If blnChanges(4) = True Then lblCellularMode.ForeColor = Color.Red
        If blnChanges(5) = True Then lblCellularInLevel.ForeColor = Color.Red
        If blnChanges(6) = True Then lblCellularOutLevel.ForeColor = Color.Red
        If blnChanges(7) = True Then lblCellularNetworkAMR.ForeColor = Color.Red
        If blnChanges(8) = True Then lblCellularNetworkRate.ForeColor = Color.Red
        If blnChanges(9) = True Then lblCellularInAttenuation.ForeColor = Color.Red
        If blnChanges(10) = True Then lblCellularOutAttenuation.ForeColor = Color.Red
        If blnChanges(11) = True Then lblCellularSidetoneGain.ForeColor = Color.Red
    End Sub

    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtCellularSidetoneGain.Enter, txtCellularOutAttenuation.Enter, txtCellularInAttenuation.Enter, _
        txtCellularPollTime.Enter, txtCellularAPN.Enter, txtCellularNetworkUser.Enter, _
        txtCellularNetworkPassword.Enter

        ' Stored so the Validating handlers can pass the value the box held before editing to
        ' ValidateNumber.
        strOriginalText = CType(sender, TextBox).Text

    End Sub
    ''' <summary>
    ''' Enter moves focus to the parent, which makes the box validate, and swallows the key.
    ''' Characters below space, such as Backspace, pass through. Any other non-digit is blocked, so
    ''' "-" or "." never reaches a numeric field.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtCellularSidetoneGain.KeyPress, txtCellularOutAttenuation.KeyPress, _
        txtCellularInAttenuation.KeyPress, txtCellularPollTime.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True : Exit Sub
        End If

        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then e.Handled = True

    End Sub
    ''' <summary>
    ''' For the password box, only letters and digits can be typed. This handler also runs on the
    ''' four numeric boxes, where digits pass both filters, and once any handler sets e.Handled the
    ''' key stays blocked.
    ''' </summary>
    Private Sub AlphaNumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtCellularSidetoneGain.KeyPress, txtCellularOutAttenuation.KeyPress, _
        txtCellularInAttenuation.KeyPress, txtCellularPollTime.KeyPress, _
        txtCellularNetworkPassword.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True : Exit Sub
        End If

        If Not CheckRegEx("[a-zA-Z0-9]", e.KeyChar) AndAlso e.KeyChar >= " "c Then e.Handled = True

    End Sub
    Private Sub NetworkPasswordTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtCellularSidetoneGain.KeyPress, txtCellularOutAttenuation.KeyPress, _
        txtCellularInAttenuation.KeyPress, txtCellularPollTime.KeyPress

    End Sub
    Private Sub NetworkUserTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtCellularNetworkUser.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True : Exit Sub
        End If
        If Not CheckRegEx("[a-zA-Z0-9.@]", e.KeyChar) AndAlso e.KeyChar >= " "c Then e.Handled = True
    End Sub

    Private Sub txtCellularSidetoneGain_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
        txtCellularSidetoneGain.Validating
        ' A False result sets e.Cancel, which keeps focus in the box and stops Validated from
        ' firing, so an out-of-range value does not mark the page changed.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Cellular Sidetone Gain can be from 0 to 255.", strOriginalText) Then e.Cancel = True
    End Sub

    Private Sub txtCellularOutAttenuation_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
        txtCellularOutAttenuation.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Cellular Out Attenuation can be from 0 to 255.", strOriginalText) Then e.Cancel = True
    End Sub

    Private Sub txtCellularInAttenuation_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
        txtCellularInAttenuation.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Cellular In Attenuation can be from 0 to 255.", strOriginalText) Then e.Cancel = True
    End Sub

    Private Sub txtCellularPollTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
        txtCellularPollTime.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Cellular Poll Time can be from 0 to 255.", strOriginalText) Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Runs whenever any of these controls passes validation on losing focus, even if its value did
    ''' not change. Simply tabbing through a box therefore makes the next SaveFormData write.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtCellularAPN.Validated, _
        txtCellularNetworkUser.Validated, _
        txtCellularNetworkPassword.Validated, _
        txtCellularSidetoneGain.Validated, _
        txtCellularOutAttenuation.Validated, _
        txtCellularInAttenuation.Validated, _
        txtCellularPollTime.Validated, _
       cboCellularMode.Validated, _
            cboCellularInLevel.Validated, _
            cboCellularOutLevel.Validated, _
            cboCellularNetworkAMR.Validated, _
            cboCellularNetworkRate.Validated
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' IsMatch searches anywhere in the text, so for the single-character strings passed from the
    ''' key handlers, a one-character class returns True exactly when that character is in the
    ''' class. A new Regex is built on every call.
    ''' </summary>
    Private Function CheckRegEx(ByVal RegExText As String, ByVal [Text] As String) As Boolean

        Dim rg As Regex
        rg = New Regex(RegExText) 'Regular Expression to check string, ie "[a-z]" which represents lower case alpha character
        If rg.IsMatch([Text]) = True Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
