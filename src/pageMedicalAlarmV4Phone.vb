' Loads, edits and saves the phone and reporting settings of the current customer's medical alarm,
' which are held in two tables keyed by CustomerID. Load sets the account number length, binds the
' option combos, reads both tables into the controls, then turns red the labels of options that
' CheckData reports as changed. Key press handlers filter typing, and Validating handlers check
' each value against the text captured on Enter. Every Validated control marks the page dirty, and
' SaveFormData then writes both tables with two UPDATE statements passed together to
' clsDatabase.ExecuteSQLUpdateStatement.
Imports System.ComponentModel

Public Class pageMedicalAlarmV4Phone

    'Form Level Variable
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Guards RefreshFormData so it only reads data once Load has run.
    ''' </summary>
    Dim blnFormLoaded As Boolean

    ''' <summary>
    ''' One shared value for all text boxes, taken on Enter; it works because only one box has focus
    ''' at a time. Validators use it to undo a rejected entry and to tell whether the account number
    ''' was edited.
    ''' </summary>
    Dim strOriginalText As String

    Private Sub pageMedicalAlarmV4Phone_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Must be set before RefreshFormData below, which does nothing while this flag is False.
        blnFormLoaded = True

        'Check if it is Brtish DTMF Model
        If clsMedicalAlarmV4.IsBritishDTMF(cCustomer.ProductModel) Then
            'British DTMF
            txtClientAccountNumber.MaxLength = 12
        Else
            'US
            txtClientAccountNumber.MaxLength = 4
        End If

        ' Combos are bound before the data is read, because RefreshFormData picks each combo's
        ' entry by SelectedValue, which needs the bound list's keys.
        FillComboBoxes()
        RefreshFormData()

        ' Runs after the data is loaded; it only turns labels red and never resets them to another
        ' colour.
        CheckChanges()

    End Sub

    Public Sub SaveFormData()

        'Trigger Validation for last update
        Me.Validate()

        If blnDataChanged = True Then
            ' Cleared before the update; UpdateDatabase sets it again if the update fails.
            blnDataChanged = False
            UpdateDatabase()
        End If

    End Sub

#Region "1. Form Functions"

    Private Sub FillComboBoxes()

        ' Each list depends on both the product model and the firmware version, so the entries
        ' offered can differ between customers.
        setComboDataSource(cboReportManualTest, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportManualTest, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportAutoTest, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportAutoTest, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportLowBatteryMainUnit, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportLowBatteryMainUnit, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportLowBatteryDetector, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportLowBatteryDetectors, cCustomer.ProductModel, cCustomer.Version))

    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource so the binding uses them from the
    ''' start, and SelectedValue then returns the integer Key that UpdateDatabase writes.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))

        'Set the display the value to the KeyPair Value - The Text Value from the List
        cboComboBox.DisplayMember = "Value"
        'Set the assoicated value to be returned to the KeyPair Key - The  Integer Value from the List
        cboComboBox.ValueMember = "Key"
        'Bind to the list
        cboComboBox.DataSource = oList

    End Sub

    Public Sub RefreshFormData()

        'Check the Form Loaded
        If blnFormLoaded Then
            Dim strSQL As String
            Dim dt As New DataTable

            ' CustomerID is a number appended directly, so the query needs no quoting.
            strSQL = "SELECT * from tblMedicalAlarmV4Phone WHERE CustomerID = " & cCustomer.CustomerID.ToString
            If clsDatabase.FillDataTable(dt, strSQL) = True Then
                Try
                    ' When the customer has no row, Rows(0) throws; the Catch shows the message,
                    ' and the controls keep whatever text they held before.
                    Dim dr As DataRow = dt.Rows(0)
                    'Populate the controls
                    txtClientAccountNumber.Text = dr.Item("ClientAccountNumber").ToString
                    txtPhoneNumber1.Text = dr.Item("PhoneNumber1").ToString
                    txtPhoneNumber2.Text = dr.Item("PhoneNumber2").ToString
                    txtPhoneNumber3.Text = dr.Item("PhoneNumber3").ToString
                    txtPhoneNumber4.Text = dr.Item("PhoneNumber4").ToString
                    txtPhoneNumber5.Text = dr.Item("PhoneNumber5").ToString
                    txtPhoneNumber6.Text = dr.Item("PhoneNumber6").ToString
                    dr = Nothing
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Load the Options
            strSQL = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " & cCustomer.CustomerID.ToString
            ' The same DataTable is reused for the options table, read with the same CustomerID
            ' filter.
            If clsDatabase.FillDataTable(dt, strSQL) = True Then
                Try
                    Dim dr As DataRow = dt.Rows(0)
                    'Populate the controls
                    txtReportPrimaryPhoneStartHour.Text = dr.Item("ReportPrimaryPhoneStartHour").ToString
                    txtReportPrimaryPhoneStopHour.Text = dr.Item("ReportPrimaryPhoneStopHour").ToString
                    txtReportSecondaryPhoneStartHour.Text = dr.Item("ReportSecondaryPhoneStartHour").ToString
                    txtReportSecondaryPhoneStopHour.Text = dr.Item("ReportSecondaryPhoneStopHour").ToString

                    ' CInt throws on a null column, which the Catch reports. Any controls after
                    ' the failing line then stay unfilled.
                    cboReportManualTest.SelectedValue = CInt(dr.Item("ReportManualTest"))
                    cboReportAutoTest.SelectedValue = CInt(dr.Item("ReportAutoTest"))
                    txtReportMainsFailDelay.Text = dr.Item("ReportMainsFailDelay").ToString
                    txtReportMainsFailRepeat.Text = dr.Item("ReportMainsFailRepeat").ToString

                    cboReportLowBatteryMainUnit.SelectedValue = CInt(dr.Item("ReportLowBatteryMainUnit"))
                    cboReportLowBatteryDetector.SelectedValue = CInt(dr.Item("ReportLowBatteryDetectors"))

                    dr = Nothing
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Cleared after loading so that values just read are not treated as edits, even when
            ' either read failed.
            blnDataChanged = False

        End If
    End Sub

    Private Sub UpdateDatabase()

        Dim strSQL As String
        Dim strSQLArr As New List(Of String)

        ' Text columns are quoted and every apostrophe is doubled. For example, 12'34 is written
        ' as '12''34'. Both statements update only the row for this CustomerID.
        strSQL = "UPDATE tblMedicalAlarmV4Phone SET ClientAccountNumber = '" & txtClientAccountNumber.Text.Replace("'", "''") & "', " _
                 & "PhoneNumber1 = '" & txtPhoneNumber1.Text.Replace("'", "''") & "', " _
                 & "PhoneNumber2 = '" & txtPhoneNumber2.Text.Replace("'", "''") & "', " _
                 & "PhoneNumber3 = '" & txtPhoneNumber3.Text.Replace("'", "''") & "', " _
                 & "PhoneNumber4 = '" & txtPhoneNumber4.Text.Replace("'", "''") & "', " _
                 & "PhoneNumber5 = '" & txtPhoneNumber5.Text.Replace("'", "''") & "', " _
                 & "PhoneNumber6 = '" & txtPhoneNumber6.Text.Replace("'", "''") & "' " _
                 & "WHERE CustomerID = " & cCustomer.CustomerID.ToString

        strSQLArr.Add(strSQL)

        ' Numeric columns are appended unquoted, relying on the key press and Validating handlers
        ' to allow digits only. For example, a start hour of 8 gives "ReportPrimaryPhoneStartHour
        ' = 8, ". The combo values are the integer Keys of the bound lists.
        strSQL = "UPDATE tblMedicalAlarmV4 SET ReportPrimaryPhoneStartHour = " & txtReportPrimaryPhoneStartHour.Text & ", " _
                & "ReportPrimaryPhoneStopHour = " & txtReportPrimaryPhoneStopHour.Text & ", " _
                & "ReportSecondaryPhoneStartHour = " & txtReportSecondaryPhoneStartHour.Text & ", " _
                & "ReportSecondaryPhoneStopHour = " & txtReportSecondaryPhoneStopHour.Text & ", " _
                & "ReportManualTest = " & cboReportManualTest.SelectedValue.ToString & ", " _
                & "ReportAutoTest = " & cboReportAutoTest.SelectedValue.ToString & ", " _
                & "ReportMainsFailDelay = " & txtReportMainsFailDelay.Text & ", " _
                & "ReportMainsFailRepeat = " & txtReportMainsFailRepeat.Text & ", " _
                & "ReportLowBatteryMainUnit = " & cboReportLowBatteryMainUnit.SelectedValue.ToString & ", " _
                & "ReportLowBatteryDetectors = " & cboReportLowBatteryDetector.SelectedValue.ToString & " " _
                & "WHERE CustomerID = " & cCustomer.CustomerID.ToString

        ' Both statements go to the database in one list, so a single return value covers the
        ' phone table and the options table together.
        strSQLArr.Add(strSQL)


        ' A failure is reported to the user and marks the page dirty again, so the next save retries it.
        If clsDatabase.ExecuteSQLUpdateStatement(strSQLArr) = False Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Marks in red the label of each value whose entry in CheckData.OptionsChanged is True. Labels
    ''' of unchanged values keep their existing colour.
    ''' </summary>
    Private Sub CheckChanges()

        ' Check for Changes

        Dim blnArr() As Boolean
        ' Indexed by clsMedicalAlarmV4.ProductOption members. A True entry marks a value that changed
        ' since the last read.
        blnArr = CheckData.OptionsChanged

        ' Each lookup uses the ProductOption member as the array index. An entry the array does
        ' not hold would throw here.
        If blnArr(clsMedicalAlarmV4.ProductOption.ClientAccountNumber) = True Then lblClientAccountNumber.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.PhoneNumber1) = True Then lblPhoneNumber1.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.PhoneNumber2) = True Then lblPhoneNumber2.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.PhoneNumber3) = True Then lblPhoneNumber3.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.PhoneNumber4) = True Then lblPhoneNumber4.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.PhoneNumber5) = True Then lblPhoneNumber5.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.PhoneNumber6) = True Then lblPhoneNumber6.ForeColor = Color.Red

        If blnArr(clsMedicalAlarmV4.ProductOption.ReportPrimaryPhoneStartHour) = True Then lblReportPrimaryPhoneStartHour.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.ReportPrimaryPhoneStopHour) = True Then lblReportPrimaryPhoneStopHour.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.ReportSecondaryPhoneStartHour) = True Then lblReportSecondaryPhoneStartHour.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.ReportSecondaryPhoneStopHour) = True Then lblReportSecondaryPhoneStopHour.ForeColor = Color.Red

        If blnArr(clsMedicalAlarmV4.ProductOption.ReportManualTest) = True Then lblReportManualTest.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.ReportAutoTest) = True Then lblReportAutoTest.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.ReportMainsFailDelay) = True Then lblReportMainsFailDelay.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.ReportMainsFailRepeat) = True Then lblReportMainsFailRepeat.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.ReportLowBatteryMainUnit) = True Then lblReportLowBatteryMainUnit.ForeColor = Color.Red
        If blnArr(clsMedicalAlarmV4.ProductOption.ReportLowBatteryDetectors) = True Then lblReportLowBatteryDetector.ForeColor = Color.Red

    End Sub

    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientAccountNumber.Enter, txtPhoneNumber1.Enter, txtPhoneNumber2.Enter, _
                                                                                                      txtPhoneNumber3.Enter, txtPhoneNumber4.Enter, txtPhoneNumber5.Enter, txtPhoneNumber6.Enter, _
                                                                                                      txtReportPrimaryPhoneStartHour.Enter, txtReportPrimaryPhoneStopHour.Enter, _
                                                                                                      txtReportSecondaryPhoneStartHour.Enter, txtReportSecondaryPhoneStopHour.Enter, _
                                                                                                      txtReportMainsFailDelay.Enter, txtReportMainsFailRepeat.Enter

        ' Taken on Enter, before any typing, so the Validating handlers can compare the new text
        ' or restore the old.
        strOriginalText = CType(sender, TextBox).Text

    End Sub

    ''' <summary>
    ''' Applies to the account number and the hour and count fields. The Enter key moves focus to
    ''' the parent, which raises Validating for the box, and is swallowed so it does not beep.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtClientAccountNumber.KeyPress, txtReportPrimaryPhoneStartHour.KeyPress, txtReportPrimaryPhoneStopHour.KeyPress, txtReportSecondaryPhoneStartHour.KeyPress, _
        txtReportSecondaryPhoneStopHour.KeyPress, txtReportMainsFailDelay.KeyPress, txtReportMainsFailRepeat.KeyPress

        'This allows Data Entry Key_Press Validation
        If e.KeyChar = ControlChars.Cr Then
            ' The Enter Key 
            ' Set Focus to Form Parent
            CType(sender, Windows.Forms.TextBox).Parent.Focus()
            'Handle Keypress so beep not heard
            e.Handled = True
            Exit Sub
        End If

        ' Only printable non-digits are dropped. Control characters below space pass through. For
        ' example, "a" is discarded, "5" is kept, and Backspace (character 8) still edits.
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            'Discard other printable characters.
            e.Handled = True
        End If

    End Sub

    Private Sub PhoneNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtPhoneNumber1.KeyPress, txtPhoneNumber2.KeyPress, txtPhoneNumber3.KeyPress, txtPhoneNumber4.KeyPress, _
    txtPhoneNumber5.KeyPress, txtPhoneNumber6.KeyPress

        'This allows Data Entry Key_Press Validation
        'Set #, * & Hyphen for Phone Numbers

        If e.KeyChar = ControlChars.Cr Then
            ' The Enter Key 
            ' Set Focus to Form Parent
            CType(sender, Windows.Forms.TextBox).Parent.Focus()
            'Handle Keypress so beep not heard
            e.Handled = True
            Exit Sub
        End If

        ' The Like pattern accepts digits, "*", "#" and "-"; the hyphen is literal because it is
        ' last inside the brackets. For example, "+" or a space is discarded, while "*" is kept.
        If Not e.KeyChar Like "[0-9*#-]" AndAlso e.KeyChar >= " "c Then
            'Discard other printable characters.
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Whether the model uses British DTMF is worked out here from four listed models, not from
    ''' clsMedicalAlarmV4.IsBritishDTMF as in Load. The box's MaxLength, 12 or 4, is passed to the
    ''' shared validator.
    ''' </summary>
    Private Sub txtPrefClientAccountNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtClientAccountNumber.Validating

        Dim blnBritishDTMF As Boolean

        Select Case cCustomer.ProductModel
            Case LorroTix.ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarmBritishDTMFV4, _
                LorroTix.ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4
                blnBritishDTMF = True
            Case Else
                blnBritishDTMF = False
        End Select

        'Use global validation in checkdata
        If CheckData.ValidateClientAccountNumber(CType(sender, TextBox), CType(sender, TextBox).MaxLength, False, blnBritishDTMF, strOriginalText) = False Then
            ' Cancelling keeps focus in the box, and Validated does not fire, so the page is not
            ' marked dirty.
            e.Cancel = True
            Exit Sub
        End If

        ' The duplicate check runs only when the text differs from the value on Enter, so leaving
        ' the box without an edit does not flag the customer's own account number.
        If CType(sender, TextBox).Text <> strOriginalText Then
            'New Account Number
            If CheckData.CheckDuplicateClientAccountNumber(Me.ParentForm, CType(sender, TextBox).Text) = True Then
                'Duplicate
                CType(sender, TextBox).Text = strOriginalText
                ' The original number has already been restored to the box; cancelling keeps focus
                ' there.
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub txtPhoneNunmber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPhoneNumber1.Validating, _
                                txtPhoneNumber2.Validating, txtPhoneNumber3.Validating, txtPhoneNumber4.Validating, txtPhoneNumber5.Validating, txtPhoneNumber6.Validating

        'General Phone Number Validation
        If CheckData.ValidatePhoneNumber(CType(sender, TextBox), 30, strOriginalText) = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub txtReportPhoneStartTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txtReportPrimaryPhoneStartHour.Validating, _
        txtReportSecondaryPhoneStartHour.Validating

        'General Number Validation
        'Start Range
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 23, "Phone start hour can be from 0 to 23 hours.", strOriginalText) = False Then
            ' Start hours are accepted from 0 to 23 inclusive; a rejected value keeps focus in the
            ' box.
            e.Cancel = True
        End If

    End Sub

    Private Sub txtReportPhoneStopTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txtReportPrimaryPhoneStopHour.Validating, _
        txtReportSecondaryPhoneStopHour.Validating

        'General Number Validation
        'Start Range 1

        If CheckData.ValidateNumber(CType(sender, TextBox), 1, 24, "Phone stop hour can be from 1 to 24 hours.", strOriginalText) = False Then
            ' Stop hours are accepted from 1 to 24, so a start of 0 with a stop of 24 spans the
            ' whole day.
            e.Cancel = True
        End If

    End Sub

    Private Sub txtReportMainsFailDelay_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportMainsFailDelay.Validating

        'General Number Validation
        'Start Range 1

        If CheckData.ValidateNumber(CType(sender, TextBox), 1, 24, "Mains Fail Delay can be from 1 to 24 hours.", strOriginalText) = False Then
            ' Accepts 1 to 24 hours; 0 is rejected here, unlike the repeat field.
            e.Cancel = True
        End If

    End Sub

    Private Sub txtReportMainsFailRepeat_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportMainsFailRepeat.Validating

        'General Number Validation
        'Start Range 0

        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 24, "Mains Fail Repeat can be from 1 to 24 hours. 0 disables.", strOriginalText) = False Then
            ' The range passed starts at 0, so 0 is accepted, and the message describes 0 as
            ' disabling the repeat.
            e.Cancel = True
        End If

    End Sub

#End Region

#Region "3. Form Controls"

    ''' <summary>
    ''' Validated fires only when Validating was not cancelled, so only accepted values mark the
    ''' page dirty. It fires even when the value is unchanged, so just leaving a field also leads to
    ''' a save. The combos have no Validating handlers, so leaving any of them always sets the flag.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtClientAccountNumber.Validated, txtPhoneNumber1.Validated, txtPhoneNumber2.Validated, txtPhoneNumber3.Validated, txtPhoneNumber4.Validated, txtPhoneNumber5.Validated, txtPhoneNumber6.Validated, _
               txtReportPrimaryPhoneStartHour.Validated, txtReportPrimaryPhoneStopHour.Validated, txtReportSecondaryPhoneStartHour.Validated, txtReportSecondaryPhoneStopHour.Validated, _
               txtReportMainsFailDelay.Validated, txtReportMainsFailRepeat.Validated, _
               cboReportLowBatteryDetector.Validated, cboReportLowBatteryMainUnit.Validated, _
               cboReportManualTest.Validated, cboReportAutoTest.Validated

        ' Read by SaveFormData, which writes both tables whenever this is True.
        blnDataChanged = True

    End Sub

#End Region

End Class
