''' <summary>
''' Shows one customer's row of tblMelnoLixMedi in text boxes, check boxes and combo boxes, and
''' writes it back. On load, the combo lists are filled for the customer's product model and the row
''' is read into the controls. Controls are then hidden or relabelled for that model, phone length
''' limits are set from cCustomer.Version, and settings flagged by CheckData.OptionsChanged are
''' coloured red. Each text box records its text on Enter in strOriginalText, filters keystrokes,
''' and is range-checked in its Validating handler; any control that passes validation sets
''' blnDataChanged. SaveFormData forces the focused control to validate, then sends the whole row as
''' one UPDATE, and that UPDATE clears blnDataChanged only when it succeeds.
''' </summary>
Public Class pageMelnoLixMediV1Main

    Private Const PageTable As String = "tblMelnoLixMedi"
    ''' <summary>
    ''' Set by ControlValidated whenever a listed control passes validation. Cleared by
    ''' RefreshFormData after every reload attempt and by UpdateDatabase after a successful write.
    ''' SaveFormData writes to the database only while it is True.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Stays False until the Load handler sets it, and RefreshFormData does nothing at all until
    ''' then, so a call made before the form loads reads no data and leaves blnDataChanged
    ''' untouched.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' One value shared by all fourteen validated text boxes; only the box that has focus is being
    ''' edited, so it always belongs to that box. It is passed to every CheckData validator, and
    ''' txtPrefClientAccountNumber_Validating writes it back into the box when a duplicate is found.
    ''' </summary>
    Private strOriginalText As String      'Text of the field being edited, as it was when the field was entered

    Private dtOptions As DataTable

#Region " Form Loading and Unloading "

    ''' <summary>
    ''' Order matters here. blnFormLoaded must be True before RefreshFormData runs, or that call
    ''' returns without reading anything. FillComboBoxes must run first so that each combo box
    ''' already holds its list when RefreshFormData passes the stored numbers to FindComboItem.
    ''' </summary>
    Private Sub pageMelnoLixMediMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        blnFormLoaded = True
        FillComboBoxes()                                    'Add the lists to the comboboxes
        RefreshFormData()                                   'Load form with data from database
        ' For each known model, sets the account number length and hides the controls that model
        ' does not show; any other model keeps the designer settings. Hidden controls are still
        ' filled by RefreshFormData and written by UpdateDatabase, so their stored values survive
        ' a save unchanged.
        Select Case cCustomer.ProductModel
            Case LorroTix.ProductModels.MelnoLixMedicalAlarm
                ' 4 matches the maxLength that txtPrefClientAccountNumber_Validating uses for
                ' every model other than British DTMF.
                txtPrefClientAccountNumber.MaxLength = 4    'The customer ID length
                chkReportOpenClose.Visible = False
                chkPrefCancelButton.Visible = False
            Case LorroTix.ProductModels.MelnoLixSecurityAlarm
                txtPrefClientAccountNumber.MaxLength = 4    'The customer ID length
                lblReportMainHelp.Visible = False
                cboReportMainHelp.Visible = False
                chkPrefQuiet.Visible = False
                ' Only the caption changes; the value is still read from and saved to the
                ' PrefPreAlarmTime column.
                lblPrefPreAlarmTime.Text = "Entry Time"
                chkReportCallSend.Visible = False
            Case LorroTix.ProductModels.MelnoLixBritishDTMF
                ' 12 matches the maxLength that txtPrefClientAccountNumber_Validating uses for
                ' British DTMF, where usesNumbers is also True.
                txtPrefClientAccountNumber.MaxLength = 12    'The customer ID length
                lblReportMainHelp.Visible = False
                cboReportMainHelp.Visible = False
                chkReportRestores.Visible = False
                chkReportOpenClose.Visible = False
                chkPrefCancelButton.Visible = False
                chkReportCallSend.Visible = False
        End Select

        ' Depending on the firmware version we are entitled to less characters 
        If cCustomer.Version < 13 Then
            ' The same "Version < 13" test appears in txtPhoneNunmber_Validating with the same 20
            ' and 30. If one copy changes without the other, the box will accept text that the
            ' validator rejects, or the reverse. MaxLength limits only typing: text loaded from
            ' the database by code is not cut short.
            txtPhone1.MaxLength = 20
            txtPhone2.MaxLength = 20
            txtPhone3.MaxLength = 20
            txtPhone4.MaxLength = 20
        Else
            ' Over version 12 MelnoLix phone numbers can be up to 30 characters
            txtPhone1.MaxLength = 30
            txtPhone2.MaxLength = 30
            txtPhone3.MaxLength = 30
            txtPhone4.MaxLength = 30
        End If

        ' Runs after the data is loaded. It only ever sets colours to red and never resets them,
        ' so calling it again would not clear an earlier mark.
        CheckChanges()

    End Sub

#End Region

#Region " Database Functions "

    ''' <summary>
    ''' Public entry point for saving. It goes through the focused control's validation first, so an
    ''' edit still sitting in that control is counted before the write is decided.
    ''' </summary>
    Public Sub SaveFormData()

        ' Ensure that ActiveControl is validated before saving
        Me.ActiveControl = Nothing

        ' Clearing ActiveControl above makes the focused control raise Validating and, if that is
        ' not cancelled, Validated. That lets ControlValidated set blnDataChanged for an edit made
        ' without leaving the box. When nothing has been validated since the last load or
        ' successful save, no UPDATE is sent.
        If blnDataChanged Then UpdateDatabase()

        ' UpdateDatabase clears the flag only when the update succeeds, so a later save retries.

    End Sub


    ''' <summary>
    ''' Fill Combo Boxes with Items
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillComboBoxes()

        ' Reused for every list. Each getOptionSelections call returns the choices for one
        ' ProductOption under the current product model. Items are appended with AddRange, not
        ' replaced, so within this class the method runs only once, from the Load handler; a
        ' second call would list every choice twice.
        Dim arrOptions() As Object

        'Read the options from the database for each of the lists, and then add them to the combobox list that the user will select from

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.PrefExitTime, cCustomer.ProductModel)
        cboPrefExitTime.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.PrefPreAlarmTime, cCustomer.ProductModel)
        cboPrefPreAlarmTime.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.PrefAnswerCall, cCustomer.ProductModel)
        cboPrefAnswerCall.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.PrefRingsDetected, cCustomer.ProductModel)
        cboPrefRingsDetected.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.PrefCountry, cCustomer.ProductModel)
        cboPrefCountry.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.PrefPhoneOption, cCustomer.ProductModel)
        cboPrefPhoneOption.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.PrefUpDownload, cCustomer.ProductModel)
        cboPrefUpDownload.Items.AddRange(arrOptions)


        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.ReportMainHelp, cCustomer.ProductModel)
        cboReportMainHelp.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.ReportMainsFail, cCustomer.ProductModel)
        cboReportMainsFail.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.ReportLowBattery, cCustomer.ProductModel)
        cboReportLowBattery.Items.AddRange(arrOptions)


        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.SystemLightBrightness, cCustomer.ProductModel)
        cboSystemLightBrightness.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.SystemMicrophoneSensitivity, cCustomer.ProductModel)
        cboSystemMicrophoneSensitivity.Items.AddRange(arrOptions)

        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.SystemSpeakerVolume, cCustomer.ProductModel)
        cboSystemSpeakerVolume.Items.AddRange(arrOptions)


        ' The four input boxes share one list, fetched once with ProductOption.Input1. The same
        ' array of items is added to all four, so they always offer identical choices.
        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.Input1, cCustomer.ProductModel)
        cboInput1.Items.AddRange(arrOptions)
        cboInput2.Items.AddRange(arrOptions)
        cboInput3.Items.AddRange(arrOptions)
        cboInput4.Items.AddRange(arrOptions)

        ' The three output boxes likewise share the list fetched with ProductOption.Output1.
        arrOptions = clsMelnoLixMediV1.getOptionSelections(clsMelnoLixMediV1.ProductOption.Output1, cCustomer.ProductModel)
        cboOutput1.Items.AddRange(arrOptions)
        cboOutput2.Items.AddRange(arrOptions)
        cboOutput3.Items.AddRange(arrOptions)

    End Sub

    ''' <summary>
    ''' Reads the customer's row by CustomerID and copies each column into its control. Text columns
    ''' go through ToString, combo columns are cast to Integer and handed to FindComboItem, and
    ''' check box columns are cast to Boolean. Only the first row returned is used.
    ''' </summary>
    Public Sub RefreshFormData()

        Dim objDataRow As DataRow
        Dim strSQL As String
        Dim dtData As New DataTable

        ' Before the Load handler has run, the whole method is skipped, including the reset of
        ' blnDataChanged at its end.
        If blnFormLoaded Then

            strSQL = "SELECT * from tblMelnoLixMedi WHERE CustomerID = " & cCustomer.CustomerID.ToString

            ' FillDataTable's Boolean result chooses the path: False shows a database error and
            ' leaves the controls as they were, True goes on to load them.
            If FillDataTable(dtData, strSQL) Then
                ' Load the data into the form

                Try
                    ' Rows(0) throws when the customer has no row, and the Catch below reports it.
                    ' A failed cast partway through, such as a DBNull in an Integer or Boolean
                    ' column, also lands there. In that case the controls filled before the
                    ' failure keep their new values and those after it keep their old ones.
                    objDataRow = dtData.Rows(0)

                    txtPrefClientAccountNumber.Text = objDataRow.Item("PrefClientAccountNumber").ToString
                    ' The stored number goes to FindComboItem. UpdateDatabase later writes back
                    ' the Value of the selected ListItemNumeric, so each combo column is read and
                    ' written as a number.
                    FindComboItem(cboPrefExitTime, CType(objDataRow.Item("PrefExitTime"), Integer))
                    FindComboItem(cboPrefPreAlarmTime, CType(objDataRow.Item("PrefPreAlarmTime"), Integer))
                    txtPrefSupervision.Text = objDataRow.Item("PrefSupervision").ToString
                    txtPrefOverDueTimer.Text = objDataRow.Item("PrefOverDueTimer").ToString
                    txtPrefInactivityTimer.Text = objDataRow.Item("PrefInactivityTimer").ToString
                    FindComboItem(cboPrefAnswerCall, CType(objDataRow.Item("PrefAnswerCall"), Integer))
                    FindComboItem(cboPrefRingsDetected, CType(objDataRow.Item("PrefRingsDetected"), Integer))
                    FindComboItem(cboPrefCountry, CType(objDataRow.Item("PrefCountry"), Integer))
                    FindComboItem(cboPrefPhoneOption, CType(objDataRow.Item("PrefPhoneOption"), Integer))
                    FindComboItem(cboPrefUpDownload, CType(objDataRow.Item("PrefUpDownload"), Integer))
                    ' Boolean columns go straight into Checked. UpdateDatabase writes
                    ' Checked.ToString back, so the SQL holds the bare words True or False.
                    chkPrefCancelButton.Checked = CType(objDataRow.Item("PrefCancelButton"), Boolean)
                    chkPrefLockout.Checked = CType(objDataRow.Item("PrefLockout"), Boolean)
                    chkPrefQuiet.Checked = CType(objDataRow.Item("PrefQuiet"), Boolean)
                    chkPrefPABXTones.Checked = CType(objDataRow.Item("PrefPABXTones"), Boolean)
                    chkPrefInactivityRestore.Checked = CType(objDataRow.Item("PrefInactivityRestore"), Boolean)
                    chkPrefCallbackC1.Checked = CType(objDataRow.Item("PrefCallbackC1"), Boolean)
                    chkPrefCallbackC2.Checked = CType(objDataRow.Item("PrefCallbackC2"), Boolean)
                    chkPrefCallbackC3.Checked = CType(objDataRow.Item("PrefCallbackC3"), Boolean)
                    chkPrefCallbackC4.Checked = CType(objDataRow.Item("PrefCallbackC4"), Boolean)
                    chkPrefCallbackC5.Checked = CType(objDataRow.Item("PrefCallbackC5"), Boolean)
                    chkPrefCallbackC6.Checked = CType(objDataRow.Item("PrefCallbackC6"), Boolean)
                    chkPrefCallbackC7.Checked = CType(objDataRow.Item("PrefCallbackC7"), Boolean)
                    chkPrefCallbackC8.Checked = CType(objDataRow.Item("PrefCallbackC8"), Boolean)

                    ' Phone columns are text and are loaded as they are. A stored number longer
                    ' than the MaxLength set in Load still shows in full, because MaxLength only
                    ' limits typing.
                    txtPhone1.Text = objDataRow.Item("Phone1").ToString
                    txtPhone2.Text = objDataRow.Item("Phone2").ToString
                    txtPhone3.Text = objDataRow.Item("Phone3").ToString
                    txtPhone4.Text = objDataRow.Item("Phone4").ToString

                    FindComboItem(cboReportMainHelp, CType(objDataRow.Item("ReportMainHelp"), Integer))
                    txtReportNextTestCallTime.Text = objDataRow.Item("ReportNextTestCallTime").ToString
                    txtReportTestCallTime.Text = objDataRow.Item("ReportTestCallTime").ToString
                    FindComboItem(cboReportMainsFail, CType(objDataRow.Item("ReportMainsFail"), Integer))
                    FindComboItem(cboReportLowBattery, CType(objDataRow.Item("ReportLowBattery"), Integer))
                    chkReportRestores.Checked = CType(objDataRow.Item("ReportRestores"), Boolean)
                    chkReportOpenClose.Checked = CType(objDataRow.Item("ReportOpenClose"), Boolean)
                    chkReportCallSend.Checked = CType(objDataRow.Item("ReportCallSend"), Boolean)
                    chkReportLowBatteryDaily.Checked = CType(objDataRow.Item("ReportLowBatteryDaily"), Boolean)

                    txtSystemVoiceMessageStartTime.Text = objDataRow.Item("SystemVoiceMessageStartTime").ToString
                    txtSystemVoiceMessageFrequency.Text = objDataRow.Item("SystemVoiceMessageFrequency").ToString
                    FindComboItem(cboSystemLightBrightness, CType(objDataRow.Item("SystemLightBrightness"), Integer))
                    chkSystemEnableListen.Checked = CType(objDataRow.Item("SystemEnableListen"), Boolean)
                    FindComboItem(cboSystemMicrophoneSensitivity, CType(objDataRow.Item("SystemMicrophoneSensitivity"), Integer))
                    FindComboItem(cboSystemSpeakerVolume, CType(objDataRow.Item("SystemSpeakerVolume"), Integer))
                    txtSystemLineBalanceAttenuation.Text = objDataRow.Item("SystemLineBalanceAttenuation").ToString
                    txtSystemLineToneOutputLevel.Text = objDataRow.Item("SystemLineToneOutputLevel").ToString

                    FindComboItem(cboInput1, CType(objDataRow.Item("Input1"), Integer))
                    FindComboItem(cboInput2, CType(objDataRow.Item("Input2"), Integer))
                    FindComboItem(cboInput3, CType(objDataRow.Item("Input3"), Integer))
                    FindComboItem(cboInput4, CType(objDataRow.Item("Input4"), Integer))

                    FindComboItem(cboOutput1, CType(objDataRow.Item("Output1"), Integer))
                    FindComboItem(cboOutput2, CType(objDataRow.Item("Output2"), Integer))
                    FindComboItem(cboOutput3, CType(objDataRow.Item("Output3"), Integer))

                Catch exp As Exception
                    'Catches any exception. Including exceptions for trying to access an index of dtData.Rows() which does not exist
                    MsgBox(exp.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else
                ' Reached when FillDataTable returns False. The controls keep whatever they held,
                ' yet blnDataChanged is still cleared below.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Runs after success, after the Catch and after a load failure alike. After any
            ' refresh the form counts as unchanged, and SaveFormData will not write again until
            ' some control is validated.
            blnDataChanged = False

        End If

    End Sub

    ''' <summary>
    ''' Writes the current value of every control back to the same columns RefreshFormData reads, in
    ''' one statement limited to the current CustomerID. The result of ExecuteSQLUpdateStatement
    ''' decides whether the pending-change flag is cleared.
    ''' </summary>
    Private Sub UpdateDatabase()

        Dim strSQL As String
        ' Only the account number and the four phones are quoted, each with every ' doubled, so
        ' O'Hare becomes 'O''Hare'. The numeric text boxes are inserted bare, and rely on their
        ' KeyPress filter and Validating range check to hold digits only. Each combo box must have
        ' a selected ListItemNumeric when this runs, because its Value is read through a direct
        ' cast.
        strSQL = _
        "UPDATE tblMelnoLixMedi SET " & _
        "PrefClientAccountNumber = '" & Replace(txtPrefClientAccountNumber.Text, "'", "''") & "', " & _
        "PrefExitTime = " & CType(cboPrefExitTime.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "PrefPreAlarmTime = " & CType(cboPrefPreAlarmTime.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "PrefSupervision = " & txtPrefSupervision.Text & ", " & _
        "PrefOverDueTimer = " & txtPrefOverDueTimer.Text & ", " & _
        "PrefInactivityTimer = " & txtPrefInactivityTimer.Text & ", " & _
        "PrefAnswerCall = " & CType(cboPrefAnswerCall.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "PrefRingsDetected = " & CType(cboPrefRingsDetected.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "PrefCountry = " & CType(cboPrefCountry.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "PrefPhoneOption = " & CType(cboPrefPhoneOption.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "PrefUpDownload = " & CType(cboPrefUpDownload.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "PrefCancelButton = " & chkPrefCancelButton.Checked.ToString & ", " & _
        "PrefLockout = " & chkPrefLockout.Checked.ToString & ", " & _
        "PrefQuiet = " & chkPrefQuiet.Checked.ToString & ", " & _
        "PrefPABXTones = " & chkPrefPABXTones.Checked.ToString & ", " & _
        "PrefInactivityRestore = " & chkPrefInactivityRestore.Checked.ToString & ", " & _
        "PrefCallbackC1 = " & chkPrefCallbackC1.Checked.ToString & ", " & _
        "PrefCallbackC2 = " & chkPrefCallbackC2.Checked.ToString & ", " & _
        "PrefCallbackC3 = " & chkPrefCallbackC3.Checked.ToString & ", " & _
        "PrefCallbackC4 = " & chkPrefCallbackC4.Checked.ToString & ", " & _
        "PrefCallbackC5 = " & chkPrefCallbackC5.Checked.ToString & ", " & _
        "PrefCallbackC6 = " & chkPrefCallbackC6.Checked.ToString & ", " & _
        "PrefCallbackC7 = " & chkPrefCallbackC7.Checked.ToString & ", " & _
        "PrefCallbackC8 = " & chkPrefCallbackC8.Checked.ToString & ", " & _
        "Phone1 = '" & Replace(txtPhone1.Text, "'", "''") & "', " & _
        "Phone2 = '" & Replace(txtPhone2.Text, "'", "''") & "', " & _
        "Phone3 = '" & Replace(txtPhone3.Text, "'", "''") & "', " & _
        "Phone4 = '" & Replace(txtPhone4.Text, "'", "''") & "', " & _
        "ReportMainHelp = " & CType(cboReportMainHelp.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "ReportNextTestCallTime = " & txtReportNextTestCallTime.Text & ", " & _
        "ReportTestCallTime = " & txtReportTestCallTime.Text & ", " & _
        "ReportMainsFail = " & CType(cboReportMainsFail.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "ReportLowBattery = " & CType(cboReportLowBattery.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "ReportRestores = " & chkReportRestores.Checked.ToString & ", " & _
        "ReportOpenClose = " & chkReportOpenClose.Checked.ToString & ", " & _
        "ReportCallSend = " & chkReportCallSend.Checked.ToString & ", " & _
        "ReportLowBatteryDaily = " & chkReportLowBatteryDaily.Checked.ToString & ", " & _
        "SystemVoiceMessageStartTime = " & txtSystemVoiceMessageStartTime.Text & ", " & _
        "SystemVoiceMessageFrequency = " & txtSystemVoiceMessageFrequency.Text & ", " & _
        "SystemLightBrightness = " & CType(cboSystemLightBrightness.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "SystemEnableListen = " & chkSystemEnableListen.Checked.ToString & ", " & _
        "SystemMicrophoneSensitivity = " & CType(cboSystemMicrophoneSensitivity.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "SystemSpeakerVolume = " & CType(cboSystemSpeakerVolume.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "SystemLineBalanceAttenuation = " & txtSystemLineBalanceAttenuation.Text & ", " & _
        "SystemLineToneOutputLevel = " & txtSystemLineToneOutputLevel.Text & ", " & _
        "Input1 = " & CType(cboInput1.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "Input2 = " & CType(cboInput2.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "Input3 = " & CType(cboInput3.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "Input4 = " & CType(cboInput4.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "Output1 = " & CType(cboOutput1.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "Output2 = " & CType(cboOutput2.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
        "Output3 = " & CType(cboOutput3.SelectedItem, ListItemNumeric).Value.ToString & " " & _
        "WHERE CustomerID = " & cCustomer.CustomerID.ToString


        ' A failure is only reported to the user, and blnDataChanged stays set.
        If Not ExecuteSQLUpdateStatement(strSQL) Then
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        Else
            blnDataChanged = False
        End If

    End Sub

    ''' <summary>
    ''' Takes the Boolean array from CheckData.OptionsChanged, indexed by
    ''' clsMelnoLixMediV1.ProductOption values. Each setting flagged True is coloured red: its
    ''' label, or the check box itself for check box settings. Every ProductOption used below must
    ''' fall inside the array's bounds, or the lookup throws.
    ''' </summary>
    Private Sub CheckChanges()

        'Check if any of the setting values are different to what is programmed in the machine

        Dim blnOptionsChanged() As Boolean = CheckData.OptionsChanged

        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.Input1) = True Then lblInput1.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.Input2) = True Then lblInput2.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.Input3) = True Then lblInput3.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.Input4) = True Then lblInput4.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.Output1) = True Then lblOutput1.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.Output2) = True Then lblOutput2.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.Output3) = True Then lblOutput3.ForeColor = Color.Red

        ' The enum names these PhoneNumber1 to PhoneNumber4, while the matching columns and text
        ' boxes are Phone1 to Phone4.
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PhoneNumber1) = True Then lblPhoneNumber1.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PhoneNumber2) = True Then lblPhoneNumber2.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PhoneNumber3) = True Then lblPhoneNumber3.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PhoneNumber4) = True Then lblPhoneNumber4.ForeColor = Color.Red

        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefClientAccountNumber) = True Then lblPrefClientAccountNumber.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefExitTime) = True Then lblPrefExitTime.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefPreAlarmTime) = True Then lblPrefPreAlarmTime.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefSupervision) = True Then lblPrefSupervision.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefOverDueTimer) = True Then lblPrefOverDueTimer.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefInactivityTimer) = True Then lblPrefInactivityTimer.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefAnswerCall) = True Then lblPrefAnswerCall.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefRingsDetected) = True Then lblPrefRingsDetected.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCountry) = True Then lblPrefCountry.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefPhoneOption) = True Then lblPrefPhoneOption.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefUpDownload) = True Then lblPrefUpDownload.ForeColor = Color.Red
        ' Check boxes carry their own caption, so the check box is coloured instead of a separate
        ' label.
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCancelButton) = True Then chkPrefCancelButton.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefLockout) = True Then chkPrefLockout.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefQuiet) = True Then chkPrefQuiet.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefPABXTones) = True Then chkPrefPABXTones.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefInactivityRestore) = True Then chkPrefInactivityRestore.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCallbackC1) = True Then chkPrefCallbackC1.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCallbackC2) = True Then chkPrefCallbackC2.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCallbackC3) = True Then chkPrefCallbackC3.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCallbackC4) = True Then chkPrefCallbackC4.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCallbackC5) = True Then chkPrefCallbackC5.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCallbackC6) = True Then chkPrefCallbackC6.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCallbackC7) = True Then chkPrefCallbackC7.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.PrefCallbackC8) = True Then chkPrefCallbackC8.ForeColor = Color.Red

        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportMainHelp) = True Then lblReportMainHelp.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportNextTestCallTime) = True Then lblReportNextTestCallTime.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportTestCallTime) = True Then lblReportTestCallTime.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportMainsFail) = True Then lblReportMainsFail.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportLowBattery) = True Then lblReportLowBattery.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportCallSend) = True Then chkReportCallSend.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportRestores) = True Then chkReportRestores.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportOpenClose) = True Then chkReportOpenClose.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.ReportLowBatteryDaily) = True Then chkReportLowBatteryDaily.ForeColor = Color.Red

        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.SystemVoiceMessageStartTime) = True Then lblSystemVoiceMessageStartTime.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.SystemVoiceMessageFrequency) = True Then lblSystemVoiceMessageFrequency.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.SystemLightBrightness) = True Then lblSystemLightBrightness.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.SystemEnableListen) = True Then chkSystemEnableListen.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.SystemMicrophoneSensitivity) = True Then lblSystemMicrophoneSensitivity.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.SystemSpeakerVolume) = True Then lblSystemSpeakerVolume.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.SystemLineBalanceAttenuation) = True Then lblSystemLineBalanceAttenuation.ForeColor = Color.Red
        If blnOptionsChanged(clsMelnoLixMediV1.ProductOption.SystemLineToneOutputLevel) = True Then lblSystemLineToneOutputLevel.ForeColor = Color.Red

    End Sub

#End Region

#Region " EventHandlers "

    ''' <summary>
    ''' Handles Enter for the ten numeric boxes and the four phone boxes. It saves the text as it
    ''' was before editing, so the Validating handlers can compare against it or put it back.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSystemVoiceMessageStartTime.Enter, txtSystemVoiceMessageFrequency.Enter, txtSystemLineToneOutputLevel.Enter, txtSystemLineBalanceAttenuation.Enter, txtReportTestCallTime.Enter, txtReportNextTestCallTime.Enter, txtPrefSupervision.Enter, txtPrefOverDueTimer.Enter, txtPrefInactivityTimer.Enter, txtPrefClientAccountNumber.Enter, txtPhone1.Enter, txtPhone2.Enter, txtPhone3.Enter, txtPhone4.Enter
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Shared by the ten numeric text boxes, including the client account number. Keystrokes are
    ''' filtered here, and the Validating handlers then check the range and length.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtSystemVoiceMessageStartTime.KeyPress, txtSystemVoiceMessageFrequency.KeyPress, txtSystemLineToneOutputLevel.KeyPress, txtSystemLineBalanceAttenuation.KeyPress, txtReportTestCallTime.KeyPress, txtReportNextTestCallTime.KeyPress, txtPrefSupervision.KeyPress, txtPrefOverDueTimer.KeyPress, txtPrefInactivityTimer.KeyPress, txtPrefClientAccountNumber.KeyPress

        ' Like "#" matches a single digit. Characters below a space, such as Backspace and Ctrl
        ' key codes, are let through so editing keys still work. For example, '7' and Backspace
        ' pass, while 'a', '-' and a space are swallowed by setting Handled.
        If Not e.KeyChar Like "#" Then
            If e.KeyChar >= " " Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same filter as NumericTextBox_KeyPress, but for the four phone boxes, with a wider set of
    ''' allowed characters.
    ''' </summary>
    Private Sub PhoneNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtPhone1.KeyPress, txtPhone2.KeyPress, txtPhone3.KeyPress, txtPhone4.KeyPress

        ' Inside brackets, # and * are literal, and a - at the end of the list is literal too, so
        ' digits, *, # and - pass. For example, '+' or a space is swallowed, while Backspace,
        ' being below a space, still passes.
        If Not e.KeyChar Like "[0-9*#-]" Then
            If e.KeyChar >= " " Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Chooses the limits by model: British DTMF passes 12 with usesNumbers True, and every other
    ''' model passes 4 with False. These are the same lengths the Load handler sets as MaxLength.
    ''' </summary>
    Private Sub txtPrefClientAccountNumber_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrefClientAccountNumber.Validating
        Dim usesNumbers As Boolean
        Dim maxLength As Integer

        'If this is a British DTMF the Client Account Number is a phone number and can consist of up to 12 digits
        If (cCustomer.ProductModel = LorroTix.ProductModels.MelnoLixBritishDTMF) Then
            usesNumbers = True
            maxLength = 12
        Else
            usesNumbers = False
            maxLength = 4
        End If

        ' The duplicate check runs only when the entry passes ValidateClientAccountNumber and
        ' differs from the text on entry. An unchanged value is therefore never compared against
        ' other customers.
        If CheckData.ValidateClientAccountNumber(CType(sender, TextBox), maxLength, False, usesNumbers, strOriginalText) Then
            'Check for a client account number duplication
            If CType(sender, TextBox).Text <> strOriginalText Then
                ' When CheckDuplicateClientAccountNumber returns True for the new text, the
                ' original text is restored and the change of focus is cancelled. Validated does
                ' not fire, so this edit does not mark the form as changed.
                If CheckData.CheckDuplicateClientAccountNumber(ParentForm, CType(sender, TextBox).Text) Then
                    CType(sender, TextBox).Text = strOriginalText
                    e.Cancel = True
                End If
            End If
        Else
            ' When the format check fails, only the cancel happens here; whatever the box holds
            ' afterwards is left to ValidateClientAccountNumber.
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' The limit follows the same test as the Load handler. For example, Version 12 gives lenth 20
    ''' and Version 13 gives 30, so the validator and the box's MaxLength agree.
    ''' </summary>
    Private Sub txtPhoneNunmber_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles txtPhone1.Validating, txtPhone2.Validating, txtPhone3.Validating, txtPhone4.Validating
        Dim lenth As Integer

        ' Depending on the firmware version we are entitled to less characters 
        If cCustomer.Version < 13 Then
            lenth = 20
        Else
            lenth = 30
        End If

        If Not CheckData.ValidatePhoneNumber(CType(sender, TextBox), lenth, strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Each range handler passes the box, the bounds written in its message, the message shown on
    ''' failure, and strOriginalText to CheckData.ValidateNumber. For example, supervision passes 0
    ''' and 24 for "from 0 to 24 hours". Cancelling keeps focus in the box and stops Validated, so a
    ''' rejected value never sets blnDataChanged.
    ''' </summary>
    Private Sub txtPrefSupervision_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrefSupervision.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 24, "Supervision time can be from 0 to 24 hours. 0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtPrefOverDueTimer_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrefOverDueTimer.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Over Due Timer can be from 0 to 255 hours. 0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtPrefInactivityTimer_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrefInactivityTimer.Validating
        ' The check enforces only 0 to 255. The split described in the message is not checked
        ' here: for example, 150 means 150 hours, while 230 means 30 minutes (230 minus 200).
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Inactivity Timer can be from 0 to 255. 1-200 = 1-200 hours, 201-255 = 1-55 minutes. 0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtReportNextTestCallTime_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportNextTestCallTime.Validating
        ' The message names no disabling value, unlike the test call time below, but 0 is still
        ' accepted.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Next Test Call Time can be from 0 to 255 hours.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtReportTestCallTime_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportTestCallTime.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Test Call Time can be from 0 to 255 hours. 0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemVoiceMessageStartTime_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSystemVoiceMessageStartTime.Validating
        ' The upper bound is 23, one lower than the supervision limit, and 24 is rejected.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 23, "Voice Message Start Time can be from 0 to 23 hours.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub


    Private Sub txtSystemVoiceMessageFrequency_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSystemVoiceMessageFrequency.Validating
        ' Measured in days according to the message, unlike the hour-based timers above.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 60, "Voice Message Frequency can be from 0 to 60 days. 0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemLineBalanceAttenuation_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSystemLineBalanceAttenuation.Validating
        ' Uses the ValidateNumber overload that takes two ranges, 0 to 40 and 100 to 140. For
        ' example, 40 and 100 pass, while 41, 99 and 141 are rejected with the three-line message.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 40, 100, 140, "Line Balance Attenuation can be from 0 to 40 or from 100-140." & vbNewLine & "Settings between 0-40 make the unit do a line balance calibration at the end of each central station report." & vbNewLine & "Settings between 100-140 lock in the setting and line balance calibrations are not done.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemLineToneOutputLevel_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSystemLineToneOutputLevel.Validating
        ' Same 0 to 40 bounds as the first range of the line balance attenuation, but with only
        ' one range.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 40, "Line Tone Output Level can be from 0 to 40. 0 = Least attenuated,  40 = Most attenuated.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Validated fires whenever focus leaves a listed control and its validation is not cancelled.
    ''' Even tabbing through a control without changing it sets blnDataChanged, and a later
    ''' SaveFormData then rewrites the whole row. A control that is not in this Handles list never
    ''' sets the flag, so an edit to it alone does not trigger a save.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOutput1.Validated, chkReportOpenClose.Validated, chkPrefQuiet.Validated, chkPrefInactivityRestore.Validated, cboOutput2.Validated, chkPrefCallbackC4.Validated, cboOutput3.Validated, chkPrefLockout.Validated, chkReportLowBatteryDaily.Validated, cboReportMainsFail.Validated, cboPrefRingsDetected.Validated, chkPrefCallbackC5.Validated, chkPrefCallbackC2.Validated, chkPrefCallbackC6.Validated, chkPrefCallbackC3.Validated, chkPrefCallbackC1.Validated, cboPrefAnswerCall.Validated, txtSystemVoiceMessageFrequency.Validated, cboReportLowBattery.Validated, cboReportMainHelp.Validated, txtReportNextTestCallTime.Validated, txtReportTestCallTime.Validated, chkReportCallSend.Validated, cboInput4.Validated, cboInput1.Validated, chkPrefCallbackC8.Validated, cboInput2.Validated, cboInput3.Validated, txtPhone4.Validated, txtSystemVoiceMessageStartTime.Validated, txtPrefOverDueTimer.Validated, txtPrefSupervision.Validated, txtPhone3.Validated, txtPrefClientAccountNumber.Validated, chkSystemEnableListen.Validated, txtPhone2.Validated, txtPhone1.Validated, chkPrefCallbackC7.Validated, chkPrefCancelButton.Validated, chkPrefPABXTones.Validated, cboPrefExitTime.Validated, cboSystemMicrophoneSensitivity.Validated, cboSystemSpeakerVolume.Validated, cboSystemLightBrightness.Validated, cboPrefPreAlarmTime.Validated, txtSystemLineToneOutputLevel.Validated, txtSystemLineBalanceAttenuation.Validated, txtPrefInactivityTimer.Validated, chkReportRestores.Validated, cboPrefCountry.Validated, cboPrefPhoneOption.Validated, cboPrefUpDownload.Validated
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' Shows the daily low-battery check box only while the selected low-battery report option is
    ''' nonzero.
    ''' </summary>
    Private Sub cboReportLowBattery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReportLowBattery.SelectedIndexChanged
        ' A Value of 0 hides the check box. It keeps its Checked state while hidden, and
        ' UpdateDatabase still writes it.
        If CType(cboReportLowBattery.SelectedItem, ListItemNumeric).Value = 0 Then
            chkReportLowBatteryDaily.Visible = False
        Else
            chkReportLowBatteryDaily.Visible = True
        End If
    End Sub

#End Region

End Class
