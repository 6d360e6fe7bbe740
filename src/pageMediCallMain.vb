' Shows one customer's row from tblMediCall as a Windows Forms page, lets the user edit it, and
' writes every field back in one UPDATE when the page is saved. On Load the combo lists are filled
' first, then the row is copied into the controls, then controls are shown, hidden or
' length-limited by the customer's ProductModel and Version, and labels whose options CheckData
' reports as changed are painted red. Each textbox records its text on Enter, filters keystrokes
' on KeyPress and checks its value on Validating. Every control that passes validation sets
' blnDataChanged, and SaveFormData writes only while that flag is set. RefreshFormData clears the
' flag, and it does nothing until the Load handler has run.
Imports System.ComponentModel

Public Class pageMediCallMain
    Private Const PageTable As String = "tblMediCall"
    ''' <summary>
    ''' Set by ControlValidated whenever a control passes validation, and set again by
    ''' UpdateDatabase when a write fails. Cleared by RefreshFormData and by SaveFormData just
    ''' before it writes.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Stays False until the Load handler runs, so a call to the public RefreshFormData before then
    ''' does nothing.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' One field serves all twelve validated textboxes: Enter stores the text and the same box's
    ''' Validating compares against it or restores it. Sharing works because only the focused box
    ''' can be entered and then validated.
    ''' </summary>
    Private strOriginalText As String

    ''' <summary>
    ''' SuspendLayout and ResumeLayout bracket the many Visible and MaxLength changes, so the layout
    ''' is recalculated once rather than after each change.
    ''' </summary>
    Private Sub pageMediCallMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SuspendLayout()

        ' Must be set before RefreshFormData is called two lines down, because that method returns
        ' at once while this flag is False.
        blnFormLoaded = True

        ' The combo lists must exist before RefreshFormData runs, because assigning SelectedValue
        ' only picks an item once the combo's DataSource holds a matching Key.
        FillComboBoxes()
        RefreshFormData()

        ' Set up fields that change from variant to variant
        Select Case cCustomer.ProductModel

            ' Ademco accounts are limited to 4 characters, which matches the length of 4 that the
            ' account Validating handler uses for every model except British DTMF. The call-keys
            ' box shows only below Version 23: Version 22 shows it and Version 23 hides it.
            Case LorroTix.ProductModels.MediAlarm3Ademco
                txtPrefAccountNumber.MaxLength = 4
                chkReportOpenClose.Visible = False
                chkPrefCancelButton.Visible = False
                If cCustomer.Version < 23 Then
                    chkPrefCallKeys.Visible = True
                Else
                    chkPrefCallKeys.Visible = False
                End If

            ' For this model the pre-alarm combo is relabelled "Entry Time". RefreshFormData fills
            ' it from the PrefEntry column and UpdateDatabase writes it back there, so only the
            ' caption changes.
            Case LorroTix.ProductModels.MediAlarm3ContactID
                txtPrefAccountNumber.MaxLength = 4
                chkPrefQuiet.Visible = False
                chkPrefCallKeys.Visible = False
                lblPrefPreAlarmTime.Text = "Entry Time"
                lblReportMainHelp.Visible = False
                cboReportMainHelp.Visible = False
                chkReportCallSend.Visible = False

            ' The 12-character limit here matches intLength 12 in
            ' txtPrefClientAccountNumber_Validating. Models not named in this Select keep the
            ' visibility set in the designer.
            Case LorroTix.ProductModels.MediAlarm3BritishDTMF
                txtPrefAccountNumber.MaxLength = 12
                lblReportMainHelp.Visible = False
                cboReportMainHelp.Visible = False
                chkReportRestores.Visible = False
                chkReportOpenClose.Visible = False
                chkPrefCancelButton.Visible = False
                chkReportCallSend.Visible = False
                chkPrefCallKeys.Visible = False

        End Select

        ' From Version 23 on, the up/download option is a dropdown instead of a checkbox. Both
        ' controls are still loaded and saved whatever their visibility, so a hidden control
        ' writes back the value it was loaded with.
        If cCustomer.Version >= 23 Then
            chkPrefUDLoad.Visible = False
            lblPrefUpDownload.Visible = True
            cboPrefUpDownload.Visible = True
        Else
            chkPrefUDLoad.Visible = True
            lblPrefUpDownload.Visible = False
            cboPrefUpDownload.Visible = False
        End If
        ' The box accepts 30 characters from Version 27 on and 20 below that.
        ' txtPhoneNumber_Validating picks its limit by its own test (30 from Version 13 on). So
        ' for Version 13 to 26 the box caps typing at 20, while validation allows 30.
        If cCustomer.Version >= 27 Then
            txtPhone1.MaxLength = 30
            txtPhone2.MaxLength = 30
            txtPhone3.MaxLength = 30
            txtPhone4.MaxLength = 30
        Else
            txtPhone1.MaxLength = 20
            txtPhone2.MaxLength = 20
            txtPhone3.MaxLength = 20
            txtPhone4.MaxLength = 20
        End If

        ' Runs after the visibility changes, but it paints hidden controls as well, so a control
        ' shown later already has the right colour.
        CheckChanges()

        ResumeLayout()
    End Sub

    ''' <summary>
    ''' Validate() runs validation on the focused control first, so an edit that is still in that
    ''' control gets its Validated event and sets blnDataChanged before the flag is checked.
    ''' </summary>
    Public Sub SaveFormData()
        Validate()
        If blnDataChanged Then
            ' Cleared before the save attempt. UpdateDatabase sets it again when the update
            ' reports failure, so a second save with no further edits writes again.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    ''' <summary>
    ''' Each combo gets the list that clsMediCall.getOptionsList returns for this customer and
    ''' option. All four input combos share the Input1 list and all three output combos share the
    ''' Output1 list, so each group offers the same choices.
    ''' </summary>
    Private Sub FillComboBoxes()
        setComboDataSource(cboPrefExitTime, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.PrefExitTime))
        setComboDataSource(cboPrefPreAlarmTime, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.PrefPreAlarmTime))
        setComboDataSource(cboPrefAnswerCall, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.PrefAnswerCall))
        setComboDataSource(cboPrefRingsDetected, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.PrefRingsDetected))
        setComboDataSource(cboPrefCountry, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.PrefCountry))
        setComboDataSource(cboPrefPhoneOption, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.PrefPhoneOption))
        setComboDataSource(cboPrefUpDownload, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.PrefUDLoad))
        setComboDataSource(cboReportMainHelp, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.ReportMainHelp))
        setComboDataSource(cboReportMainsFail, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.ReportMainsFail))
        setComboDataSource(cboReportLowBattery, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.ReportLowBattery))
        setComboDataSource(cboSystemLightBrightness, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.SystemLightBrightness))
        setComboDataSource(cboSystemMicrophoneSensitivity, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.SystemMicrophone))
        setComboDataSource(cboSystemSpeakerVolume, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.SystemSpeakerVolume))
        setComboDataSource(cboInput1, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.Input1))
        setComboDataSource(cboInput2, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.Input1))
        setComboDataSource(cboInput3, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.Input1))
        setComboDataSource(cboInput4, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.Input1))
        setComboDataSource(cboOutput1, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.Output1))
        setComboDataSource(cboOutput2, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.Output1))
        setComboDataSource(cboOutput3, clsMediCall.getOptionsList(cCustomer, clsMediCall.ProductOption.Output1))
    End Sub

    ''' <summary>
    ''' Binds the pair list so that the text is shown and the integer Key becomes SelectedValue.
    ''' RefreshFormData assigns keys read from the database and UpdateDatabase writes SelectedValue
    ''' back, so only keys are stored and the text is for display. Setting DataSource raises
    ''' SelectedIndexChanged, which for cboReportLowBattery already sets the daily checkbox's
    ''' visibility.
    ''' </summary>
    Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    ''' <summary>
    ''' Reads the customer's row and copies each column into its control. CInt and CBool convert the
    ''' raw column values, so a null column throws. Any throw inside the Try stops the copy at that
    ''' column and shows "General Error": the controls already filled keep the new values and the
    ''' rest keep what they held before.
    ''' </summary>
    Public Sub RefreshFormData()
        If blnFormLoaded Then
            Dim cmdSQL As String
            Dim dtData As New DataTable
            Dim drwData As DataRow

            cmdSQL = "SELECT * from tblMediCall WHERE CustomerID = " & cCustomer.CustomerID.ToString
            If clsDatabase.FillDataTable(dtData, cmdSQL) Then
                Try
                    ' Only the first row is used. If no row matches CustomerID, Rows(0) throws and
                    ' the Catch below reports it.
                    drwData = dtData.Rows(0)
                    txtPrefAccountNumber.Text = drwData("AccountNumber").ToString
                    cboPrefExitTime.SelectedValue = CInt(drwData("PrefExit"))
                    cboPrefPreAlarmTime.SelectedValue = CInt(drwData("PrefEntry"))
                    txtPrefSupervision.Text = drwData("PrefSupervision").ToString
                    txtPrefOverDueTimer.Text = drwData("PrefOverDueTimer").ToString
                    txtPrefInactivityTimer.Text = drwData("PrefInactivityTimer").ToString
                    cboPrefAnswerCall.SelectedValue = CInt(drwData("PrefAnswerCall"))
                    cboPrefRingsDetected.SelectedValue = CInt(drwData("PrefRingsDetected"))
                    cboPrefCountry.SelectedValue = CInt(drwData("PrefCountry"))
                    cboPrefPhoneOption.SelectedValue = CInt(drwData("PrefPhoneOption"))
                    ' Both the up/download dropdown and the checkbox are filled whatever the
                    ' Version, because UpdateDatabase writes both columns.
                    cboPrefUpDownload.SelectedValue = CInt(drwData("PrefUDLoadOptions"))
                    chkPrefUDLoad.Checked = CBool(drwData("PrefUDLoad"))
                    chkPrefCallKeys.Checked = CBool(drwData("PrefCallKeys"))
                    chkPrefCancelButton.Checked = CBool(drwData("PrefCancelButton"))
                    chkPrefLockout.Checked = CBool(drwData("PrefLockout"))
                    chkPrefQuiet.Checked = CBool(drwData("PrefQuiet"))
                    chkPrefPABXTones.Checked = CBool(drwData("PrefPABXTones"))
                    chkPrefInactivityRestore.Checked = CBool(drwData("PrefInactivityRestore"))
                    chkPrefCallbackC1.Checked = CBool(drwData("PrefCallbackC1"))
                    chkPrefCallbackC2.Checked = CBool(drwData("PrefCallbackC2"))
                    chkPrefCallbackC3.Checked = CBool(drwData("PrefCallbackC3"))
                    chkPrefCallbackC4.Checked = CBool(drwData("PrefCallbackC4"))
                    chkPrefCallbackC5.Checked = CBool(drwData("PrefCallbackC5"))
                    chkPrefCallbackC6.Checked = CBool(drwData("PrefCallbackC6"))
                    chkPrefCallbackC7.Checked = CBool(drwData("PrefCallbackC7"))
                    chkPrefCallbackC8.Checked = CBool(drwData("PrefCallbackC8"))
                    txtPhone1.Text = drwData("Phone1").ToString
                    txtPhone2.Text = drwData("Phone2").ToString
                    txtPhone3.Text = drwData("Phone3").ToString
                    txtPhone4.Text = drwData("Phone4").ToString
                    ' This column name differs from the control name. Keep each column-to-control
                    ' pair here in step with the same pair in UpdateDatabase, or a save will write
                    ' a field to the wrong place.
                    cboReportMainHelp.SelectedValue = CInt(drwData("ReportZensaVioHelp"))
                    txtReportNextTestCallTime.Text = drwData("ReportFirstTestCall").ToString
                    txtReportTestCallTime.Text = drwData("ReportTestCall").ToString
                    cboReportMainsFail.SelectedValue = CInt(drwData("ReportMainsFail"))
                    ' Assigning this value raises cboReportLowBattery_SelectedIndexChanged when
                    ' the selection moves, so the daily checkbox's visibility follows the loaded
                    ' value.
                    cboReportLowBattery.SelectedValue = CInt(drwData("ReportLowBattery"))
                    chkReportRestores.Checked = CBool(drwData("ReportRestores"))
                    chkReportOpenClose.Checked = CBool(drwData("ReportOpenClose"))
                    chkReportCallSend.Checked = CBool(drwData("ReportManualTest"))
                    chkReportLowBatteryDaily.Checked = CBool(drwData("ReportLowBatteryDaily"))
                    cboSystemLightBrightness.SelectedValue = CInt(drwData("SystemLightDimer"))
                    chkSystemListen.Checked = CBool(drwData("SystemListenPin"))
                    cboSystemMicrophoneSensitivity.SelectedValue = CInt(drwData("SystemMicrophone"))
                    cboSystemSpeakerVolume.SelectedValue = CInt(drwData("SystemSpeakerVolume"))
                    txtSystemLineBalanceAttenuation.Text = drwData("SystemLineBalance").ToString
                    txtSystemLineToneOutputLevel.Text = drwData("SystemLineOutputLevel").ToString
                    cboInput1.SelectedValue = CInt(drwData("Input1"))
                    cboInput2.SelectedValue = CInt(drwData("Input2"))
                    cboInput3.SelectedValue = CInt(drwData("Input3"))
                    cboInput4.SelectedValue = CInt(drwData("Input4"))
                    cboOutput1.SelectedValue = CInt(drwData("Output1"))
                    cboOutput2.SelectedValue = CInt(drwData("Output2"))
                    cboOutput3.SelectedValue = CInt(drwData("Output3"))
                    drwData = Nothing
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Runs after success and after failure alike. Any edits made since the last load are
            ' dropped from the save logic until a control is validated again. Assigning values in
            ' code does not raise Validated, so loading itself never sets the flag.
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Writes every column on each save, not only the ones that changed, for the row matching
    ''' cCustomer.CustomerID. The result is reported through clsDatabase.ExecuteSQLUpdateStatement's
    ''' Boolean return.
    ''' </summary>
    Private Sub UpdateDatabase()
        Dim cmdSQL As String
        ' Text columns are wrapped in single quotes with any quote doubled, so O'Neil becomes
        ' 'O''Neil'. The numeric textboxes and combo keys go in unquoted, and the checkboxes as
        ' Boolean.ToString text, so a fragment reads like "PrefExit = 3, PrefUDload = True, Phone1
        ' = '555-1234',".
        cmdSQL = "UPDATE tblMediCall SET " &
                 "AccountNumber = '" & txtPrefAccountNumber.Text.Replace("'", "''") & "', " &
                 "PrefExit = " & cboPrefExitTime.SelectedValue.ToString & ", " &
                 "PrefEntry = " & cboPrefPreAlarmTime.SelectedValue.ToString & ", " &
                 "PrefSupervision = " & txtPrefSupervision.Text & ", " &
                 "PrefOverDueTimer = " & txtPrefOverDueTimer.Text & ", " &
                 "PrefInactivityTimer = " & txtPrefInactivityTimer.Text & ", " &
                 "PrefAnswerCall = " & cboPrefAnswerCall.SelectedValue.ToString & ", " &
                 "PrefRingsDetected = " & cboPrefRingsDetected.SelectedValue.ToString & ", " &
                 "PrefCountry = " & cboPrefCountry.SelectedValue.ToString & ", " &
                 "PrefPhoneOption = " & cboPrefPhoneOption.SelectedValue.ToString & ", " &
                 "PrefUDloadOptions = " & cboPrefUpDownload.SelectedValue.ToString & ", " &
                 "PrefUDload = " & chkPrefUDLoad.Checked.ToString & ", " &
                 "PrefCancelButton = " & chkPrefCancelButton.Checked.ToString & ", " &
                 "PrefCallKeys = " & chkPrefCallKeys.Checked.ToString & ", " &
                 "PrefLockout = " & chkPrefLockout.Checked.ToString & ", " &
                 "PrefQuiet = " & chkPrefQuiet.Checked.ToString & ", " &
                 "PrefPABXTones = " & chkPrefPABXTones.Checked.ToString & ", " &
                 "PrefInactivityRestore = " & chkPrefInactivityRestore.Checked.ToString & ", " &
                 "PrefCallbackC1 = " & chkPrefCallbackC1.Checked.ToString & ", " &
                 "PrefCallbackC2 = " & chkPrefCallbackC2.Checked.ToString & ", " &
                 "PrefCallbackC3 = " & chkPrefCallbackC3.Checked.ToString & ", " &
                 "PrefCallbackC4 = " & chkPrefCallbackC4.Checked.ToString & ", " &
                 "PrefCallbackC5 = " & chkPrefCallbackC5.Checked.ToString & ", " &
                 "PrefCallbackC6 = " & chkPrefCallbackC6.Checked.ToString & ", " &
                 "PrefCallbackC7 = " & chkPrefCallbackC7.Checked.ToString & ", " &
                 "PrefCallbackC8 = " & chkPrefCallbackC8.Checked.ToString & ", " &
                 "Phone1 = '" & txtPhone1.Text.Replace("'", "''") & "', " &
                 "Phone2 = '" & txtPhone2.Text.Replace("'", "''") & "', " &
                 "Phone3 = '" & txtPhone3.Text.Replace("'", "''") & "', " &
                 "Phone4 = '" & txtPhone4.Text.Replace("'", "''") & "', " &
                 "ReportZensaVioHelp = " & cboReportMainHelp.SelectedValue.ToString & ", " &
                 "ReportFirstTestCall = " & txtReportNextTestCallTime.Text & ", " &
                 "ReportTestCall = " & txtReportTestCallTime.Text & ", " &
                 "ReportMainsFail = " & cboReportMainsFail.SelectedValue.ToString & ", " &
                 "ReportLowBattery = " & cboReportLowBattery.SelectedValue.ToString & ", " &
                 "ReportRestores = " & chkReportRestores.Checked.ToString & ", " &
                 "ReportOpenClose = " & chkReportOpenClose.Checked.ToString & ", " &
                 "ReportManualTest = " & chkReportCallSend.Checked.ToString & ", " &
                 "ReportLowBatteryDaily = " & chkReportLowBatteryDaily.Checked.ToString & ", " &
                 "SystemLightDimer = " & cboSystemLightBrightness.SelectedValue.ToString & ", " &
                 "SystemListenPin = " & chkSystemListen.Checked.ToString & ", " &
                 "SystemMicrophone = " & cboSystemMicrophoneSensitivity.SelectedValue.ToString & ", " &
                 "SystemSpeakerVolume = " & cboSystemSpeakerVolume.SelectedValue.ToString & ", " &
                 "SystemLineBalance = " & txtSystemLineBalanceAttenuation.Text & ", " &
                 "SystemLineOutputLevel = " & txtSystemLineToneOutputLevel.Text & ", " &
                 "Input1 = " & cboInput1.SelectedValue.ToString & ", " &
                 "Input2 = " & cboInput2.SelectedValue.ToString & ", " &
                 "Input3 = " & cboInput3.SelectedValue.ToString & ", " &
                 "Input4 = " & cboInput4.SelectedValue.ToString & ", " &
                 "Output1 = " & cboOutput1.SelectedValue.ToString & ", " &
                 "Output2 = " & cboOutput2.SelectedValue.ToString & ", " &
                 "Output3 = " & cboOutput3.SelectedValue.ToString & " " &
                 "WHERE CustomerID = " & cCustomer.CustomerID.ToString

        ' A failed update shows a message and keeps the page marked as changed. The form keeps
        ' the entered values.
        If Not clsDatabase.ExecuteSQLUpdateStatement(cmdSQL) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    ''' <summary>
    ''' Marks in red each option that CheckData.OptionsChanged flags, by fixed array index. Colours
    ''' are only ever set to red here and never reset, so a label stays red for the page's life. The
    ''' highest index read is 100, so the array needs at least 101 entries. A new field needs its
    ''' own line here with its index.
    ''' </summary>
    Private Sub CheckChanges()
        Dim blnChanged() As Boolean = CheckData.OptionsChanged

        If blnChanged(5) Then lblPrefAccountNumber.ForeColor = Color.Red
        If blnChanged(63) Then lblPrefExitTime.ForeColor = Color.Red
        If blnChanged(64) Then lblPrefPreAlarmTime.ForeColor = Color.Red
        If blnChanged(66) Then lblPrefSupervision.ForeColor = Color.Red
        If blnChanged(67) Then lblPrefOverDueTimer.ForeColor = Color.Red
        If blnChanged(68) Then lblPrefInactivityTimer.ForeColor = Color.Red
        If blnChanged(72) Then lblPrefAnswerCall.ForeColor = Color.Red
        If blnChanged(82) Then lblPrefRingsDetected.ForeColor = Color.Red
        If blnChanged(83) Then lblPrefCountry.ForeColor = Color.Red
        If blnChanged(71) Then lblPrefPhoneOption.ForeColor = Color.Red
        ' Index 84 paints both the up/download label and the checkbox. Only one of the two is
        ' visible for a given Version, as set in the Load handler.
        If blnChanged(84) Then lblPrefUpDownload.ForeColor = Color.Red
        If blnChanged(84) Then chkPrefUDLoad.ForeColor = Color.Red
        If blnChanged(61) Then chkPrefCancelButton.ForeColor = Color.Red
        If blnChanged(62) Then chkPrefCallKeys.ForeColor = Color.Red
        If blnChanged(65) Then chkPrefLockout.ForeColor = Color.Red
        If blnChanged(70) Then chkPrefQuiet.ForeColor = Color.Red
        If blnChanged(81) Then chkPrefPABXTones.ForeColor = Color.Red
        If blnChanged(69) Then chkPrefInactivityRestore.ForeColor = Color.Red
        If blnChanged(73) Then chkPrefCallbackC1.ForeColor = Color.Red
        If blnChanged(74) Then chkPrefCallbackC2.ForeColor = Color.Red
        If blnChanged(75) Then chkPrefCallbackC3.ForeColor = Color.Red
        If blnChanged(76) Then chkPrefCallbackC4.ForeColor = Color.Red
        If blnChanged(77) Then chkPrefCallbackC5.ForeColor = Color.Red
        If blnChanged(78) Then chkPrefCallbackC6.ForeColor = Color.Red
        If blnChanged(79) Then chkPrefCallbackC7.ForeColor = Color.Red
        If blnChanged(80) Then chkPrefCallbackC8.ForeColor = Color.Red
        If blnChanged(1) Then lblPhone1.ForeColor = Color.Red
        If blnChanged(2) Then lblPhone2.ForeColor = Color.Red
        If blnChanged(3) Then lblPhone3.ForeColor = Color.Red
        If blnChanged(4) Then lblPhone4.ForeColor = Color.Red
        If blnChanged(86) Then lblSystemLightBrightness.ForeColor = Color.Red
        If blnChanged(87) Then chkSystemListen.ForeColor = Color.Red
        If blnChanged(88) Then lblSystemMicrophoneSensitivity.ForeColor = Color.Red
        If blnChanged(89) Then lblSystemSpeakerVolume.ForeColor = Color.Red
        If blnChanged(90) Then lblSystemLineBalanceAttenuation.ForeColor = Color.Red
        If blnChanged(91) Then lblSystemLineToneOutputLevel.ForeColor = Color.Red
        If blnChanged(92) Then lblReportMainHelp.ForeColor = Color.Red
        If blnChanged(94) Then lblReportNextTestCallTime.ForeColor = Color.Red
        If blnChanged(95) Then lblReportTestCallTime.ForeColor = Color.Red
        If blnChanged(97) Then lblReportMainsFail.ForeColor = Color.Red
        If blnChanged(99) Then lblReportLowBattery.ForeColor = Color.Red
        If blnChanged(93) Then chkReportCallSend.ForeColor = Color.Red
        If blnChanged(96) Then chkReportRestores.ForeColor = Color.Red
        If blnChanged(98) Then chkReportOpenClose.ForeColor = Color.Red
        If blnChanged(100) Then chkReportLowBatteryDaily.ForeColor = Color.Red
        If blnChanged(54) Then lblInput1.ForeColor = Color.Red
        If blnChanged(55) Then lblInput2.ForeColor = Color.Red
        If blnChanged(56) Then lblInput3.ForeColor = Color.Red
        If blnChanged(57) Then lblInput4.ForeColor = Color.Red
        If blnChanged(58) Then lblOutput1.ForeColor = Color.Red
        If blnChanged(59) Then lblOutput2.ForeColor = Color.Red
        If blnChanged(60) Then lblOutput3.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Stores the text as it was on entry, so Validating can restore it and can tell whether the
    ''' value changed.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As EventArgs) Handles txtPrefAccountNumber.Enter, txtReportTestCallTime.Enter, txtReportNextTestCallTime.Enter, txtPrefInactivityTimer.Enter, txtSystemLineToneOutputLevel.Enter, txtSystemLineBalanceAttenuation.Enter, txtPrefOverDueTimer.Enter, txtPrefSupervision.Enter, txtPhone1.Enter, txtPhone2.Enter, txtPhone3.Enter, txtPhone4.Enter
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Enter (Cr) moves focus to the parent container so Validating and Validated run at once, and
    ''' is then swallowed. Only digits pass among printable characters: "7" passes, "a" is blocked.
    ''' Control characters below space, such as Backspace (8), pass so that editing keys still work.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPrefAccountNumber.KeyPress, txtReportTestCallTime.KeyPress, txtReportNextTestCallTime.KeyPress, txtPrefInactivityTimer.KeyPress, txtSystemLineToneOutputLevel.KeyPress, txtSystemLineBalanceAttenuation.KeyPress, txtPrefOverDueTimer.KeyPress, txtPrefSupervision.KeyPress
        If e.KeyChar = ControlChars.Cr Then            ' If Enter Key has been pressed
            CType(sender, TextBox).Parent.Focus()       ' Remove focus to textbox so control_validating event fires.
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same Enter handling as the numeric boxes. The Like class accepts the digits, "*", "#" and
    ''' "-", where the "-" at the end of the brackets is taken literally. So "5" and "#" pass while
    ''' "(" and "+" are blocked. Control characters pass as above.
    ''' </summary>
    Private Sub PhoneNumber_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPhone1.KeyPress, txtPhone2.KeyPress, txtPhone3.KeyPress, txtPhone4.KeyPress
        If e.KeyChar = ControlChars.Cr Then            ' If Enter Key has been pressed
            CType(sender, TextBox).Parent.Focus()       ' Remove focus to textbox so control_validating event fires.
            e.Handled = True
        ElseIf Not e.KeyChar Like "[0-9*#-]" AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' British DTMF accounts are checked for length 12 with blnZeroFlag True, and every other model
    ''' for length 4 with False. The duplicate lookup runs only when the value passed validation and
    ''' differs from the text on entry, so leaving the box unchanged never queries for duplicates.
    ''' </summary>
    Private Sub txtPrefClientAccountNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrefAccountNumber.Validating
        Dim blnZeroFlag As Boolean
        Dim intLength As Integer

        If cCustomer.ProductModel = LorroTix.ProductModels.MediAlarm3BritishDTMF Then
            blnZeroFlag = True
            intLength = 12
        Else
            blnZeroFlag = False
            intLength = 4
        End If

        If CheckData.ValidateClientAccountNumber(CType(sender, TextBox), intLength, False, blnZeroFlag, strOriginalText) = False Then
            e.Cancel = True
        ElseIf CType(sender, TextBox).Text <> strOriginalText Then
            ' New Data is Valid, see if the account number has been used by another customer
            If CheckData.CheckDuplicateClientAccountNumber(ParentForm, CType(sender, TextBox).Text) Then
                ' Account Number already used so Reset account number to original and cancel leaving control
                CType(sender, TextBox).Text = strOriginalText
                ' The text has just been restored to its old value, but the cancel still keeps
                ' focus in the box, and Validated does not fire, so blnDataChanged is not set by
                ' this exit.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes a length limit of 20 when Version is below 13 and 30 otherwise, together with the
    ''' text stored on Enter.
    ''' </summary>
    Private Sub txtPhoneNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPhone1.Validating, txtPhone2.Validating, txtPhone3.Validating, txtPhone4.Validating
        If CheckData.ValidatePhoneNumber(CType(sender, TextBox), If(cCustomer.Version < 13, 20, 30), strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Each numeric Validating handler passes its range and message to CheckData.ValidateNumber and
    ''' cancels the focus change on failure. Because Validated is then skipped, a rejected value
    ''' never sets blnDataChanged. Here the range is 0 to 24.
    ''' </summary>
    Private Sub txtPrefSupervision_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrefSupervision.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 24, "Supervision time can be from 0 to 24 hours. 0 disables the feature.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Range 0 to 255. With the digits-only KeyPress filter, only whole numbers can be typed in.
    ''' </summary>
    Private Sub txtPrefOverDueTimer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrefOverDueTimer.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Over Due Timer can be from 0 to 255 hours. 0 disables the feature.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The check is only 0 to 255. How 1–200 and 201–255 are read as hours or minutes appears only
    ''' in the message text and is not applied here.
    ''' </summary>
    Private Sub txtPrefInactivityTimer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrefInactivityTimer.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Inactivity Timer can be from 0 to 255. 1-200 = 1-200 hours, 201-255 = 1-55 minutes. 0 disables the feature.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Range 0 to 255. Unlike the neighbouring messages, this one does not say that 0 disables
    ''' anything.
    ''' </summary>
    Private Sub txtReportNextTestCallTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportNextTestCallTime.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Next Test Call Time can be from 0 to 255 hours.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Range 0 to 255, with the same cancel-on-failure pattern as the other numeric fields.
    ''' </summary>
    Private Sub txtReportTestCallTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportTestCallTime.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Test Call Time can be from 0 to 255 hours. 0 disables the feature.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the ValidateNumber overload that takes two pairs of bounds, 0 and 40, then 100 and 140,
    ''' matching the two ranges the message describes.
    ''' </summary>
    Private Sub txtSystemLineBalanceAttenuation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSystemLineBalanceAttenuation.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 40, 100, 140,
                "Line Balance Attenuation can be from 0 to 40 or from 100-140." & Chr(13) & Chr(10) &
                "Settings between 0-40 make the unit do a line balance calibration at the end of each central station report." & Chr(13) & Chr(10) &
                "Settings between 100-140 lock in the setting and line balance calibrations are not done.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Range 0 to 40, the same as the first band of the line balance field.
    ''' </summary>
    Private Sub txtSystemLineToneOutputLevel_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSystemLineToneOutputLevel.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 40, "Line Tone Output Level can be from 0 to 40. 0 = Least attenuated,  40 = Most attenuated.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Validated fires each time focus leaves a control whose validation was not cancelled, even
    ''' when its value is the same. So tabbing through a field also marks the page changed, and the
    ''' next SaveFormData rewrites the whole row.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As EventArgs) Handles txtReportTestCallTime.Validated, txtReportNextTestCallTime.Validated, txtPrefInactivityTimer.Validated, txtSystemLineToneOutputLevel.Validated, txtSystemLineBalanceAttenuation.Validated, txtPrefOverDueTimer.Validated, txtPrefSupervision.Validated, txtPrefAccountNumber.Validated, txtPhone1.Validated, txtPhone2.Validated, txtPhone3.Validated, txtPhone4.Validated, cboOutput1.Validated, cboOutput2.Validated, cboOutput3.Validated, cboInput1.Validated, cboInput2.Validated, cboInput3.Validated, cboInput4.Validated, cboPrefAnswerCall.Validated, cboPrefCountry.Validated, cboPrefExitTime.Validated, cboPrefPhoneOption.Validated, cboPrefPreAlarmTime.Validated, cboPrefRingsDetected.Validated, cboPrefUpDownload.Validated, cboReportLowBattery.Validated, cboReportMainHelp.Validated, cboReportMainsFail.Validated, cboSystemLightBrightness.Validated, cboSystemMicrophoneSensitivity.Validated, cboSystemSpeakerVolume.Validated, chkPrefCallbackC1.Validated, chkPrefCallbackC2.Validated, chkPrefCallbackC3.Validated, chkPrefCallbackC4.Validated, chkPrefCallbackC5.Validated, chkPrefCallbackC6.Validated, chkPrefCallbackC7.Validated, chkPrefCallbackC8.Validated, chkPrefCancelButton.Validated, chkPrefInactivityRestore.Validated, chkPrefLockout.Validated, chkPrefPABXTones.Validated, chkPrefQuiet.Validated, chkReportCallSend.Validated, chkReportLowBatteryDaily.Validated, chkReportOpenClose.Validated, chkReportRestores.Validated, chkSystemListen.Validated, chkPrefUDLoad.Validated, chkPrefCallKeys.Validated
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' A key of 0 hides the daily low-battery checkbox and any other key shows it. This also runs
    ''' while FillComboBoxes binds the list and while RefreshFormData assigns the stored value.
    ''' Hiding the checkbox does not change its Checked value, which UpdateDatabase still writes.
    ''' </summary>
    Private Sub cboReportLowBattery_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportLowBattery.SelectedIndexChanged
        If CInt(cboReportLowBattery.SelectedValue) = 0 Then
            chkReportLowBatteryDaily.Visible = False
        Else
            chkReportLowBatteryDaily.Visible = True
        End If
    End Sub

End Class
