' Loads one customer's row from tblMedicalAlarmV4 into combo boxes and text boxes, lets the user
' edit it, and writes every field back with a single UPDATE. On load, the visibility of controls
' is set from the product model and firmware version, then the combos are filled, then the data is
' refreshed, and finally labels are colored from the changed-options array; filling must come
' before refreshing so that the stored values have items to match. The blnDataChanged flag is set
' by the Validated handlers and the trackbar scrolls, and is cleared by RefreshFormData and
' SaveFormData. Two trackbars mirror the speaker-volume and microphone-sensitivity combos in both
' directions.
Option Explicit On

Imports System.ComponentModel

Public Class pageMedicalAlarmV4System

    ' flag if the data has been changed on the screen
    Private blnDataChanged As Boolean

    ' flag if form is loaded
    Private blnFormLoaded As Boolean

    ' variable to save the old content of the textboxes
    Private strOriginalText As String

    ''' <summary>
    ''' Visibility depends on two things, whether the model is cellular and the firmware version.
    ''' For example, a cellular unit at version 18 shows all four report-timing fields, while a
    ''' non-cellular unit at version 18 hides all four and also the radio repeater controls.
    ''' </summary>
    Private Sub pageMedicalAlarmV4System_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set the blnFormLoaded to true if the form has been loaded
        blnFormLoaded = True

        ' On cellular models, only the pre-time field depends on the version (17 or higher); the
        ' tone, quiet and between fields are always shown. The radio repeater controls are not
        ' touched here, so they keep their designer visibility.
        If clsMedicalAlarmV4.IsCellular(cCustomer.ProductModel) Then
            If cCustomer.Version >= 17 Then
                Me.lblSystemReportPreTime.Visible = True
                Me.txtSystemReportPreTime.Visible = True
                Me.lblSystemReportPreTime_mS.Visible = True
            Else
                Me.lblSystemReportPreTime.Visible = False
                Me.txtSystemReportPreTime.Visible = False
                Me.lblSystemReportPreTime_mS.Visible = False
            End If
            Me.lblSystemReportToneTime.Visible = True
            Me.lblSystemReportToneTime_mS.Visible = True
            Me.txtSystemReportToneTime.Visible = True
            Me.lblSystemReportQuiteTime.Visible = True
            Me.lblSystemReportQuiteTime_mS.Visible = True
            Me.txtSystemReportQuiteTime.Visible = True
            Me.lblSystemReportBetweenTime.Visible = True
            Me.lblSystemReportBetweenTime_mS.Visible = True
            Me.txtSystemReportBetweenTime.Visible = True
        Else
            ' Non-cellular models need version 21 or higher to show any of the four report-timing
            ' fields, and they always hide the radio repeater.
            If cCustomer.Version >= 21 Then
                Me.lblSystemReportPreTime.Visible = True
                Me.txtSystemReportPreTime.Visible = True
                Me.lblSystemReportPreTime_mS.Visible = True
                Me.lblSystemReportToneTime.Visible = True
                Me.lblSystemReportToneTime_mS.Visible = True
                Me.txtSystemReportToneTime.Visible = True
                Me.lblSystemReportQuiteTime.Visible = True
                Me.lblSystemReportQuiteTime_mS.Visible = True
                Me.txtSystemReportQuiteTime.Visible = True
                Me.lblSystemReportBetweenTime.Visible = True
                Me.lblSystemReportBetweenTime_mS.Visible = True
                Me.txtSystemReportBetweenTime.Visible = True
            Else
                Me.lblSystemReportPreTime.Visible = False
                Me.txtSystemReportPreTime.Visible = False
                Me.lblSystemReportPreTime_mS.Visible = False
                Me.lblSystemReportToneTime.Visible = False
                Me.lblSystemReportToneTime_mS.Visible = False
                Me.txtSystemReportToneTime.Visible = False
                Me.lblSystemReportQuiteTime.Visible = False
                Me.lblSystemReportQuiteTime_mS.Visible = False
                Me.txtSystemReportQuiteTime.Visible = False
                Me.lblSystemReportBetweenTime.Visible = False
                Me.lblSystemReportBetweenTime_mS.Visible = False
                Me.txtSystemReportBetweenTime.Visible = False
            End If
            Me.lblSystemRadioRepeater.Visible = False
            Me.cboSystemRadioRepeater.Visible = False

        End If

        ' set visibility of line balance
        If clsMedicalAlarmV4.IsCellularOnly(cCustomer.ProductModel) Then
            Me.lblSystemLineBalance.Visible = False
            Me.txtSystemLineBalance.Visible = False
        Else
            Me.lblSystemLineBalance.Visible = True
            Me.txtSystemLineBalance.Visible = True
        End If

        ' fill the comboboxes
        Call FillComboBoxes()

        ' fill the form
        Call RefreshFormData()

        ' activate check changes
        Call CheckChanges()

    End Sub
    ''' <summary>
    ''' Called from outside the page. Validate runs the Validating and Validated events of the
    ''' focused control first, so an edit still in progress can set blnDataChanged before the check
    ''' below.
    ''' </summary>
    Public Sub SaveFormData()
        Me.Validate()

        ' check if data changed
        If blnDataChanged = True Then
            ' Nothing is written unless some control or slider has set the flag since the last
            ' load or save.
            ' set the data changed to false
            blnDataChanged = False
            ' The flag is cleared before the write so that UpdateDatabase can set it back on
            ' failure, and the next SaveFormData then tries again.
            Call UpdateDatabase()
        End If

    End Sub
    ''' <summary>
    ''' Must run only once per page instance, because AddRange appends, and a second call would
    ''' duplicate every entry. The option lists depend on the product model, and the radio repeater
    ''' list also depends on the firmware version.
    ''' </summary>
    Private Sub FillComboBoxes()

        ' fill all comboboxes
        Me.cboSystemLightDim.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLightDim, cCustomer.ProductModel))
        Me.cboSystemListenPin.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemListenPin, cCustomer.ProductModel))
        Me.cboSystemMicrophoneSensitivity.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemMicrophoneSensitivity, cCustomer.ProductModel))
        Me.cboSystemSpeakerVolume.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemSpeakerVolume, cCustomer.ProductModel))
        Me.cboSystemLineInLevel.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLineInLevel, cCustomer.ProductModel))
        Me.cboSystemLineInLevelDTMF.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLineInLevelDTMF, cCustomer.ProductModel))
        Me.cboSystemLineInLevelTone.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLineInLevelTone, cCustomer.ProductModel))
        Me.cboSystemLineInLevelModem.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLineInLevelModem, cCustomer.ProductModel))
        Me.cboSystemLineOutLevel.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLineOutLevel, cCustomer.ProductModel))
        Me.cboSystemLineOutLevelDTMF.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLineOutLevelDTMF, cCustomer.ProductModel))
        Me.cboSystemLineOutLevelTone.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLineOutLevelTone, cCustomer.ProductModel))
        Me.cboSystemLineOutLevelModem.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.SystemLineOutLevelModem, cCustomer.ProductModel))
        ' The radio repeater is the only combo bound to a Key/Value list rather than filled with
        ' items. That is why RefreshFormData sets it through SelectedValue instead of
        ' FindComboItem.
        Call setComboDataSource(Me.cboSystemRadioRepeater, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.SystemRadioRepeater, cCustomer.ProductModel, cCustomer.Version))

    End Sub

    ''' <summary>
    ''' Binds a list of integer/string pairs, so the text shown is the pair's Value and
    ''' SelectedValue returns or accepts the integer Key.
    ''' </summary>
    Private Sub setComboDataSource(cboComboBox As ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    ''' <summary>
    ''' Public and guarded by blnFormLoaded, so a call made before Load has run does nothing instead
    ''' of touching unfilled combos. Setting the combos here also fires their SelectedIndexChanged
    ''' handlers, which move the trackbars and enable or disable the dependent level combos.
    ''' </summary>
    Public Sub RefreshFormData()

        If blnFormLoaded = True Then

            Dim tblMedicalAlarm As New DataTable
            Dim strSQL As String


            ' get the database content for the CustomerID
            strSQL = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " & cCustomer.CustomerID.ToString
            ' Only the first row is read. If the customer has no row, Rows(0) throws and the Catch
            ' below reports it; a DBNull column makes CType throw and stops the remaining
            ' assignments.
            If clsDatabase.FillDataTable(tblMedicalAlarm, strSQL) = True Then

                Try

                    ' put the database content to the form
                    With tblMedicalAlarm.Rows(0)
                        FindComboItem(Me.cboSystemLightDim, CType(.Item("SystemLightDim"), Integer))
                        FindComboItem(Me.cboSystemListenPin, CType(.Item("SystemListenPin"), Integer))
                        FindComboItem(Me.cboSystemMicrophoneSensitivity, CType(.Item("SystemMicrophoneSensitivity"), Integer))
                        FindComboItem(Me.cboSystemSpeakerVolume, CType(.Item("SystemSpeakerVolume"), Integer))
                        FindComboItem(Me.cboSystemLineInLevel, CType(.Item("SystemLineInLevel"), Integer))
                        FindComboItem(Me.cboSystemLineInLevelDTMF, CType(.Item("SystemLineInLevelDTMF"), Integer), 0)
                        FindComboItem(Me.cboSystemLineInLevelTone, CType(.Item("SystemLineInLevelTone"), Integer))
                        FindComboItem(Me.cboSystemLineInLevelModem, CType(.Item("SystemLineInLevelModem"), Integer))
                        FindComboItem(Me.cboSystemLineOutLevel, CType(.Item("SystemLineOutLevel"), Integer), 0)
                        FindComboItem(Me.cboSystemLineOutLevelDTMF, CType(.Item("SystemLineOutLevelDTMF"), Integer))
                        FindComboItem(Me.cboSystemLineOutLevelTone, CType(.Item("SystemLineOutLevelTone"), Integer))
                        FindComboItem(Me.cboSystemLineOutLevelModem, CType(.Item("SystemLineOutLevelModem"), Integer))
                        ' Matched against the Key of the bound pairs, so a stored value with no
                        ' matching Key leaves the selection unchanged.
                        Me.cboSystemRadioRepeater.SelectedValue = CType(.Item("SystemRadioRepeater"), Integer)
                        Me.txtSystemLineBalance.Text = .Item("SystemLineBalance").ToString
                        Me.txtSystemReportPreTime.Text = .Item("SystemReportPreTime").ToString
                        Me.txtSystemReportToneTime.Text = .Item("SystemReportToneTime").ToString
                        Me.txtSystemReportQuiteTime.Text = .Item("SystemReportQuiteTime").ToString
                        Me.txtSystemReportBetweenTime.Text = .Item("SystemReportBetweenTime").ToString
                    End With

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If

            ' set the change flag to false
            blnDataChanged = False

        End If

    End Sub
    ''' <summary>
    ''' Builds one statement covering every field, whether or not it was shown or edited. Each text
    ''' box goes through Val and then CLng: Val reads leading digits, so "120" gives 120 and an
    ''' empty box gives 0.
    ''' </summary>
    Private Sub UpdateDatabase()

        Dim strSQL As String

        ' update database 
        strSQL = "UPDATE tblMedicalAlarmV4 " & _
                    " SET " & _
                        "SystemLightDim = " & ComboValue(Me.cboSystemLightDim, "SystemLightDim") & ", " & _
                        "SystemListenPin = " & ComboValue(Me.cboSystemListenPin, "SystemListenPin") & ", " & _
                        "SystemMicrophoneSensitivity = " & ComboValue(Me.cboSystemMicrophoneSensitivity, "SystemMicrophoneSensitivity") & ", " & _
                        "SystemSpeakerVolume = " & ComboValue(Me.cboSystemSpeakerVolume, "SystemSpeakerVolume") & ", " & _
                        "SystemLineInLevel = " & ComboValue(Me.cboSystemLineInLevel, "SystemLineInLevel") & ", " & _
                        "SystemLineInLevelDTMF = " & ComboValue(Me.cboSystemLineInLevelDTMF, "SystemLineInLevelDTMF") & ", " & _
                        "SystemLineInLevelTone = " & ComboValue(Me.cboSystemLineInLevelTone, "SystemLineInLevelTone") & ", " & _
                        "SystemLineInLevelModem = " & ComboValue(Me.cboSystemLineInLevelModem, "SystemLineInLevelModem") & ", " & _
                        "SystemLineOutLevel = " & ComboValue(Me.cboSystemLineOutLevel, "SystemLineOutLevel") & ", " & _
                        "SystemLineOutLevelDTMF = " & ComboValue(Me.cboSystemLineOutLevelDTMF, "SystemLineOutLevelDTMF") & ", " & _
                        "SystemLineOutLevelTone = " & ComboValue(Me.cboSystemLineOutLevelTone, "SystemLineOutLevelTone") & ", " & _
                        "SystemLineOutLevelModem = " & ComboValue(Me.cboSystemLineOutLevelModem, "SystemLineOutLevelModem") & ", " & _
                         "SystemRadioRepeater = " & ComboValue(Me.cboSystemRadioRepeater, "SystemRadioRepeater") & ", " & _
                         "SystemReportPreTime = " & CLng(Val(Me.txtSystemReportPreTime.Text)).ToString & ", " & _
                         "SystemReportToneTime = " & CLng(Val(Me.txtSystemReportToneTime.Text)).ToString & ", " & _
                         "SystemReportQuiteTime = " & CLng(Val(Me.txtSystemReportQuiteTime.Text)).ToString & ", " & _
                         "SystemReportBetweenTime = " & CLng(Val(Me.txtSystemReportBetweenTime.Text)).ToString & ", " & _
                        "SystemLineBalance = " & CLng(Val(Me.txtSystemLineBalance.Text)).ToString & _
                    " WHERE CustomerID = " & cCustomer.CustomerID.ToString

        ' On failure the change flag is restored, so the edits are not treated as saved.
        If clsDatabase.ExecuteSQLUpdateStatement(strSQL) = False Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Colors each label red when its entry in CheckData.OptionsChanged is set, using indices 199
    ''' to 216. The order is not sequential: index 204 belongs to line-out level and 205 to line-in
    ''' level. Labels are never set back to another color here.
    ''' </summary>
    Private Sub CheckChanges()

        Dim blnValues() As Boolean

        blnValues = CheckData.OptionsChanged

        If blnValues(199) Then Me.lblSystemLightDim.ForeColor = Color.Red
        If blnValues(200) Then Me.lblSystemListenPin.ForeColor = Color.Red
        If blnValues(201) Then Me.lblSystemMicrophoneSensitivity.ForeColor = Color.Red
        If blnValues(202) Then Me.lblSystemSpeakerVolume.ForeColor = Color.Red
        If blnValues(203) Then Me.lblSystemLineBalance.ForeColor = Color.Red
        If blnValues(205) Then Me.lblSystemLineInLevel.ForeColor = Color.Red
        If blnValues(206) Then Me.lblSystemLineInLevelDTMF.ForeColor = Color.Red
        If blnValues(207) Then Me.lblSystemLineInLevelTone.ForeColor = Color.Red
        If blnValues(208) Then Me.lblSystemLineInLevelModem.ForeColor = Color.Red
        If blnValues(204) Then Me.lblSystemLineOutLevel.ForeColor = Color.Red
        If blnValues(209) Then Me.lblSystemLineOutLevelDTMF.ForeColor = Color.Red
        If blnValues(210) Then Me.lblSystemLineOutLevelTone.ForeColor = Color.Red
        If blnValues(211) Then Me.lblSystemLineOutLevelModem.ForeColor = Color.Red
        If blnValues(212) Then Me.lblSystemReportPreTime.ForeColor = Color.Red
        If blnValues(213) Then Me.lblSystemReportToneTime.ForeColor = Color.Red
        If blnValues(214) Then Me.lblSystemReportQuiteTime.ForeColor = Color.Red
        If blnValues(215) Then Me.lblSystemReportBetweenTime.ForeColor = Color.Red
        If blnValues(216) Then Me.lblSystemRadioRepeater.ForeColor = Color.Red

    End Sub

    ''' <summary>
    ''' One shared field is enough because only one text box can have focus at a time. The value
    ''' saved when the box gains focus is what each Validating handler passes to ValidateNumber.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSystemLineBalance.Enter, txtSystemReportPreTime.Enter, _
        txtSystemReportQuiteTime.Enter, txtSystemReportBetweenTime.Enter, txtSystemReportToneTime.Enter
        
        'save the old content of the textbox to the variable
        strOriginalText = DirectCast(sender, System.Windows.Forms.TextBox).Text

    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus to the parent container, which raises Validating and Validated
    ''' for the box just as Tab would.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSystemLineBalance.KeyPress, txtSystemReportPreTime.KeyPress, _
        txtSystemReportQuiteTime.KeyPress, txtSystemReportBetweenTime.KeyPress, txtSystemReportToneTime.KeyPress
        ' get out of textbox with enter
        If e.KeyChar = Chr(13) Then
            DirectCast(sender, System.Windows.Forms.TextBox).Parent.Focus()
            e.Handled = True
            Return
        End If

        ' Printable characters other than digits are swallowed, so a minus sign or a decimal point
        ' cannot be typed. Control characters below Chr(32), such as Backspace, still pass
        ' through.
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= Chr(32) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the box, and because validation failed, Validated does not
    ''' fire and blnDataChanged is not set.
    ''' </summary>
    Private Sub txtSystemReportPreTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemReportPreTime.Validating
        If ValidateNumber(CType(sender, TextBox), 1, 250, "Report Pre Time can be from 1 to 250.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemLineBalance_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemLineBalance.Validating
        ' Accepts two separate ranges, 0–127 and 1000–1127. A value such as 500 fails, while 1050
        ' passes.
        If ValidateNumber(CType(sender, TextBox), 0, 127, 1000, 1127, "Line Balance Attenuation can be from 0 to 127 or from 1000-1127." & vbCrLf & _
            "Settings between 0-127 make the unit do a line balance calibration at the end of each central station report." & vbCrLf & _
            "Settings between 1000-1127 locks in the setting and line balance calibrations are not done.", _
            strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemReportBetweenTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemReportBetweenTime.Validating
        If ValidateNumber(CType(sender, TextBox), 1, 250, "Report Between Time can be from 1 to 250.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemReportQuiteTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemReportQuiteTime.Validating
        If ValidateNumber(CType(sender, TextBox), 1, 250, "Report Quite Time can be from 1 to 250.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemReportToneTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemReportToneTime.Validating
        If ValidateNumber(CType(sender, TextBox), 1, 250, "Report Tone Time can be from 1 to 250.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving any of these controls after it validates marks the page as changed, even if its
    ''' value is the same as the one loaded.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As EventArgs) Handles txtSystemLineBalance.Validated, cboSystemListenPin.Validated, _
        cboSystemLightDim.Validated, cboSystemMicrophoneSensitivity.Validated, cboSystemSpeakerVolume.Validated, _
        cboSystemLineInLevel.Validated, cboSystemLineInLevelDTMF.Validated, cboSystemLineInLevelTone.Validated, cboSystemLineInLevelModem.Validated, _
        cboSystemLineOutLevel.Validated, cboSystemLineOutLevelDTMF.Validated, cboSystemLineOutLevelTone.Validated, cboSystemLineOutLevelModem.Validated, cboSystemRadioRepeater.Validated _
        , txtSystemReportPreTime.Validated, txtSystemReportToneTime.Validated, txtSystemReportQuiteTime.Validated, txtSystemReportBetweenTime.Validated
        blnDataChanged = True

    End Sub

    ''' <summary>
    ''' The DTMF, tone and modem line-in combos are enabled only while the selected item's numeric
    ''' Value is 2. The cast assumes the items are ListItemNumeric, as added by FillComboBoxes.
    ''' </summary>
    Private Sub cboSystemLineInLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSystemLineInLevel.SelectedIndexChanged

        Dim blnStatus As Boolean = False

        If CType(Me.cboSystemLineInLevel.SelectedItem, ListItemNumeric).Value = 2 Then blnStatus = True

        Me.cboSystemLineInLevelDTMF.Enabled = blnStatus
        Me.cboSystemLineInLevelTone.Enabled = blnStatus
        Me.cboSystemLineInLevelModem.Enabled = blnStatus

    End Sub

    ''' <summary>
    ''' Same rule as for line-in: the three dependent line-out combos are enabled only when the
    ''' selected Value is 2.
    ''' </summary>
    Private Sub cboSystemLineOutLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSystemLineOutLevel.SelectedIndexChanged

        Dim blnStatus As Boolean = False

        If CType(Me.cboSystemLineOutLevel.SelectedItem, ListItemNumeric).Value = 2 Then blnStatus = True

        Me.cboSystemLineOutLevelDTMF.Enabled = blnStatus
        Me.cboSystemLineOutLevelTone.Enabled = blnStatus
        Me.cboSystemLineOutLevelModem.Enabled = blnStatus

    End Sub

    ''' <summary>
    ''' Moving the slider selects the matching combo item and marks the page changed directly,
    ''' because a change made in code raises no Validated event.
    ''' </summary>
    Private Sub tkbSkeakerVolume_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbSystenSpeakerVolume.Scroll

        Call FindComboItem(Me.cboSystemSpeakerVolume, Me.tkbSystenSpeakerVolume.Value)
        Me.blnDataChanged = True

    End Sub
    ''' <summary>
    ''' Keeps the slider in step with the combo, including when RefreshFormData loads the value. The
    ''' item's Value must lie within the trackbar's Minimum and Maximum, or setting Value throws.
    ''' </summary>
    Private Sub cboSystemSpeakerVolume_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSystemSpeakerVolume.SelectedIndexChanged

        Me.tkbSystenSpeakerVolume.Value = CType(Me.cboSystemSpeakerVolume.SelectedItem, ListItemNumeric).Value

    End Sub
    ''' <summary>
    ''' Same pairing as for speaker volume: the slider picks the combo item with the same value and
    ''' sets the change flag.
    ''' </summary>
    Private Sub tkbMicrophoneSensitivity_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkbSystemMicrophoneSensitivity.Scroll

        Call FindComboItem(Me.cboSystemMicrophoneSensitivity, Me.tkbSystemMicrophoneSensitivity.Value)
        Me.blnDataChanged = True

    End Sub
    ''' <summary>
    ''' Mirrors the selected sensitivity onto the slider. Setting Value from code does not raise
    ''' Scroll, so the two handlers do not call each other back.
    ''' </summary>
    Private Sub cboSystemMicrophoneSensitivity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSystemMicrophoneSensitivity.SelectedIndexChanged

        Me.tkbSystemMicrophoneSensitivity.Value = CType(Me.cboSystemMicrophoneSensitivity.SelectedItem, ListItemNumeric).Value

    End Sub
End Class
