''' <summary>
''' Edits the cellular settings of one customer's medical alarm, held in the row of
''' tblMedicalAlarmV4Cellular that matches the CustomerID. On load it shows or hides the APN and
''' poll-time fields by version, fills the five combo boxes with option lists, copies the row into
''' the controls and turns red the labels whose options CheckData reports as changed. Numeric text
''' boxes accept only digits and are range-checked when focus leaves them. Each control that passes
''' validation sets a shared dirty flag. SaveFormData, called from outside, writes all fields back
''' in one UPDATE only when that flag is set.
''' </summary>
Public Class pageMedicalAlarmV4Cellular
    ''' <summary>
    ''' Dirty flag set by ControlValidated and by a failed UpdateDatabase, and cleared by
    ''' RefreshFormData and SaveFormData.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until this is set, so an outside call made before the form has
    ''' loaded leaves the controls untouched.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' One value shared by every validated text box: it is captured when a box is entered and
    ''' passed to ValidateNumber when that box is validated.
    ''' </summary>
    Dim strOriginalText As String

    Private Sub pageMedicalAlarmV4System_Load(sender As Object, e As EventArgs) Handles Me.Load
        blnFormLoaded = True

        ' Only version 14 and above show the APN and poll-time fields. They are still loaded and
        ' written back when hidden.
        If cCustomer.Version >= 14 Then
            lblCellularAPN.Visible = True
            txtCellularAPN.Visible = True
            lblCellularPollTime.Visible = True
            txtCellularPollTime.Visible = True
        Else
            lblCellularAPN.Visible = False
            txtCellularAPN.Visible = False
            lblCellularPollTime.Visible = False
            txtCellularPollTime.Visible = False
        End If

        ' The combo boxes need their key/value lists before RefreshFormData sets SelectedValue, so
        ' this order matters.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub SaveFormData()
        ' Validates the focused control first, so its Validated event can set the dirty flag
        ' before the flag is read.
        Me.Validate()
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
        ' Cleared before the update and set again if it fails, so a failed save is retried by the next call.
    End Sub

    Private Sub FillComboBoxes()
        setComboDataSource(cboCellularMode, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.CellularMode, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboCellularInLevel, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.CellularInLevel, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboCellularOutLevel, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.CellularOutLevel, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboCellularNetworkAMR, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.CellularNetworkAMR, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboCellularNetworkRate, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.CellularNetworkRate, cCustomer.ProductModel, cCustomer.Version))
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource, so the binding shows Value and
    ''' SelectedValue returns the integer Key. For example, a pair (3, "Auto") shows "Auto" and
    ''' yields 3.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        If blnFormLoaded Then
            Dim strSQL As String
            Dim dtbDevice As DataTable = New DataTable
            strSQL = "SELECT * from tblMedicalAlarmV4Cellular WHERE CustomerID = " & cCustomer.CustomerID.ToString
            ' FillDataTable reports failure by returning False, which shows a database error
            ' instead of filling the controls.
            If FillDataTable(dtbDevice, strSQL) Then
                Dim dtrCellular As DataRow
                Try
                    ' If the customer has no row, this throws and the General Error box shows the
                    ' exception message, leaving the controls as they were.
                    dtrCellular = dtbDevice.Rows(0)

                    txtCellularAPN.Text = dtrCellular.Item("CellularAPN").ToString
                    txtCellularPollTime.Text = dtrCellular.Item("CellularPollTime").ToString

                    ' Each column is converted to Integer so it matches the integer Keys of the
                    ' bound lists. A value with no matching key does not select an entry.
                    cboCellularMode.SelectedValue = CInt(dtrCellular.Item("CellularMode"))
                    cboCellularInLevel.SelectedValue = CInt(dtrCellular.Item("CellularInLevel"))
                    cboCellularOutLevel.SelectedValue = CInt(dtrCellular.Item("CellularOutLevel"))
                    cboCellularNetworkAMR.SelectedValue = CInt(dtrCellular.Item("CellularNetworkAMR"))
                    cboCellularNetworkRate.SelectedValue = CInt(dtrCellular.Item("CellularNetworkRate"))

                    txtCellularInAttenuation.Text = dtrCellular.Item("CellularInAttenuation").ToString
                    txtCellularOutAttenuation.Text = dtrCellular.Item("CellularOutAttenuation").ToString
                    txtCellularSidetoneGain.Text = dtrCellular.Item("CellularSidetoneGain").ToString

                    dtrCellular = Nothing

                Catch oException As Exception
                    MsgBox(oException.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Cleared even when loading failed, so values just loaded never count as edits.
            blnDataChanged = False
        End If
    End Sub

    Private Sub UpdateDatabase()
        ' The APN is quoted, with apostrophes doubled. The other values go into the SQL as
        ' written: text boxes restricted by the digit filter and the 0–255 checks, and combo boxes
        ' holding their integer Keys.
        If Not ExecuteSQLUpdateStatement("UPDATE tblMedicalAlarmV4Cellular SET " _
                                         & "CellularAPN = '" & txtCellularAPN.Text.Replace("'", "''") & "', " _
                                         & "CellularPollTime = " & txtCellularPollTime.Text & ", " _
                                         & "CellularMode = " & cboCellularMode.SelectedValue.ToString & ", " _
                                         & "CellularInLevel = " & cboCellularInLevel.SelectedValue.ToString & ", " _
                                         & "CellularOutLevel = " & cboCellularOutLevel.SelectedValue.ToString & ", " _
                                         & "CellularNetworkAMR = " & cboCellularNetworkAMR.SelectedValue.ToString & ", " _
                                         & "CellularNetworkRate = " & cboCellularNetworkRate.SelectedValue.ToString & ", " _
                                         & "CellularInAttenuation = " & txtCellularInAttenuation.Text & ", " _
                                         & "CellularOutAttenuation = " & txtCellularOutAttenuation.Text & ", " _
                                         & "CellularSidetoneGain = " & txtCellularSidetoneGain.Text & " " _
                                         & "WHERE CustomerID = " & cCustomer.CustomerID.ToString) Then

            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    Private Sub CheckChanges()
        Dim blnChanged() As Boolean
        ' Flags are read by position: 0 APN, 1 poll time, 2 mode, 3 in level, 4 in attenuation, 5
        ' out level, 6 out attenuation, 7 sidetone gain, 8 network AMR, 9 network rate.
        blnChanged = CheckData.OptionsChanged
        ' Labels are only ever turned red here and are not reset to another color.
        If blnChanged(0) Then lblCellularAPN.ForeColor = Color.Red
        If blnChanged(1) Then lblCellularPollTime.ForeColor = Color.Red
        If blnChanged(2) Then lblCellularMode.ForeColor = Color.Red
        If blnChanged(3) Then lblCellularInLevel.ForeColor = Color.Red
        If blnChanged(5) Then lblCellularOutLevel.ForeColor = Color.Red
        If blnChanged(8) Then lblCellularNetworkAMR.ForeColor = Color.Red
        If blnChanged(9) Then lblCellularNetworkRate.ForeColor = Color.Red
        If blnChanged(4) Then lblCellularInAttenuation.ForeColor = Color.Red
        If blnChanged(6) Then lblCellularOutAttenuation.ForeColor = Color.Red
        If blnChanged(7) Then lblCellularSidetoneGain.ForeColor = Color.Red
    End Sub

    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCellularSidetoneGain.Enter, txtCellularPollTime.Enter, txtCellularOutAttenuation.Enter, txtCellularInAttenuation.Enter, txtCellularAPN.Enter
        strOriginalText = DirectCast(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' The APN box is not wired to this handler, so it takes any characters.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCellularSidetoneGain.KeyPress, txtCellularPollTime.KeyPress, txtCellularOutAttenuation.KeyPress, txtCellularInAttenuation.KeyPress
        ' Return moves focus to the parent, which starts Validating on the box instead of
        ' inserting a newline.
        If e.KeyChar = ChrW(Keys.Return) Then
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= Microsoft.VisualBasic.ChrW(32) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtCellularSidetoneGain_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCellularSidetoneGain.Validating
        If Not ValidateNumber(DirectCast(sender, TextBox), 0, 255, "Cellular Sidetone Gain can be from 0 to 255.", strOriginalText) Then
            ' Cancelling keeps focus in the box until ValidateNumber accepts a value from 0 to
            ' 255.
            e.Cancel = True
        End If

    End Sub

    Private Sub txtCellularOutAttenuation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCellularOutAttenuation.Validating
        If Not ValidateNumber(DirectCast(sender, TextBox), 0, 255, "Cellular Out Attenuation can be from 0 to 255.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub txtCellularInAttenuation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCellularInAttenuation.Validating
        If Not ValidateNumber(DirectCast(sender, TextBox), 0, 255, "Cellular In Attenuation can be from 0 to 255.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub txtCellularPollTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCellularPollTime.Validating
        If Not ValidateNumber(DirectCast(sender, TextBox), 0, 255, "Cellular Poll Time can be from 0 to 255.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' Sets the flag each time any of these controls passes validation, even if its value is the
    ''' same as when it was loaded.
    ''' </summary>
    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles cboCellularMode.Validated, cboCellularInLevel.Validated, cboCellularOutLevel.Validated, cboCellularNetworkAMR.Validated, cboCellularNetworkRate.Validated, txtCellularSidetoneGain.Validated, txtCellularOutAttenuation.Validated, txtCellularInAttenuation.Validated, txtCellularPollTime.Validated, txtCellularAPN.Validated
        blnDataChanged = True
    End Sub

End Class
