' Loads one customer's row from tblMediMinder into combo boxes and text boxes, tracks whether the
' user has edited anything, and writes every field back in a single UPDATE when SaveFormData is
' called. On load the combo lists are bound first, then the row is read, then labels for options
' that CheckData reports as changed turn red. For each text box, Enter stores its text, KeyPress
' filters keys, and Validating checks the range. Validated, or a track bar scroll, sets the shared
' dirty flag that SaveFormData reads and clears. Line balance is held in the database as one
' integer whose low seven bits are the attenuation and whose bit 128 is shown as a trailing "." in
' the text box.
Imports System.ComponentModel

Public Class pageMediMinderSystem

    ' This table stores database details for this page
    Private Const PageTable As String = "tblMediMinder"

    ''' <summary>
    ''' Set by any validated edit or track bar scroll, and cleared after a save that succeeds or a reload.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until Load sets this, so a call before the page is shown
    ''' neither queries the database nor touches the dirty flag.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text of whichever numeric text box last got focus. Only one box has focus at a time, so the
    ''' five boxes share this field, and it is handed to that box's Validating check.
    ''' </summary>
    Private strOriginalText As String

    ''' <summary>
    ''' The order matters: the flag must be set before RefreshFormData or it skips loading, and the
    ''' combos must be bound before RefreshFormData selects entries by Key.
    ''' </summary>
    Private Sub pageMediMinderSystem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnFormLoaded = True
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub SaveFormData()
        ' Validating the active control makes a pending edit in the focused box raise Validating
        ' and Validated, so the flag below reflects that edit before it is read.
        Me.Validate()
        If blnDataChanged Then
            ' The flag is cleared before writing. UpdateDatabase sets it again on failure, so a
            ' later SaveFormData call retries the write.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Private Sub FillComboBoxes()
        ' Each list is chosen by option, product model and version of the current customer; the
        ' Key is the number stored in the table and the Value is the text shown.
        setComboDataSource(Me.cboSystemLightDim, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLightDim, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemListenPin, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemListenPin, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemMicrophoneSensitivity, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemMicrophoneSensitivity, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemSpeakerVolume, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemSpeakerVolume, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemLineInLevel, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLineInLevel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemLineInLevelDTMF, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLineInLevelDTMF, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemLineInLevelTone, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLineInLevelTone, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemLineInLevelModem, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLineInLevelModem, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemLineOutLevel, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLineOutLevel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemLineOutLevelDTMF, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLineOutLevelDTMF, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemLineOutLevelTone, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLineOutLevelTone, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemLineOutLevelModem, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemLineOutLevelModem, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboSystemRadioRepeater, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.SystemRadioRepeater, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember name the KeyValuePair properties and are set before DataSource
    ''' so that binding uses them. Binding a non-empty list selects its first entry and raises
    ''' SelectedIndexChanged, so the handlers at the end of this class run during FillComboBoxes.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        If blnFormLoaded Then
            Dim dtPage As New DataTable
            Dim CustomerDataCommand As String

            ' The filter is the current CustomerID, and only the first returned row is read below.
            CustomerDataCommand = "SELECT * from " & PageTable
            CustomerDataCommand &= " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

            ' A query that succeeds but returns no rows makes Rows(0) throw, and the Catch below
            ' reports it as a general error.
            If clsDatabase.FillDataTable(dtPage, CustomerDataCommand) Then
                Try
                    With dtPage.Rows(0)
                        ' Selection is by Key, so the stored integer must match a Key in that
                        ' combo's list. A DBNull column makes CInt throw, which stops the load at
                        ' that field and leaves the controls after it unchanged.
                        Me.cboSystemLightDim.SelectedValue = CInt(.Item("SystemLightDim"))
                        Me.cboSystemListenPin.SelectedValue = CInt(.Item("SystemListenPin"))
                        Me.cboSystemMicrophoneSensitivity.SelectedValue = CInt(.Item("SystemMicrophoneSensitivity"))
                        Me.cboSystemSpeakerVolume.SelectedValue = CInt(.Item("SystemSpeakerVolume"))
                        Me.cboSystemLineInLevel.SelectedValue = CInt(.Item("SystemLineInLevel"))
                        Me.cboSystemLineInLevelDTMF.SelectedValue = CInt(.Item("SystemLineInLevelDTMF"))
                        Me.cboSystemLineInLevelTone.SelectedValue = CInt(.Item("SystemLineInLevelTone"))
                        Me.cboSystemLineInLevelModem.SelectedValue = CInt(.Item("SystemLineInLevelModem"))
                        Me.cboSystemLineOutLevel.SelectedValue = CInt(.Item("SystemLineOutLevel"))
                        Me.cboSystemLineOutLevelDTMF.SelectedValue = CInt(.Item("SystemLineOutLevelDTMF"))
                        Me.cboSystemLineOutLevelTone.SelectedValue = CInt(.Item("SystemLineOutLevelTone"))
                        Me.cboSystemLineOutLevelModem.SelectedValue = CInt(.Item("SystemLineOutLevelModem"))
                        Me.cboSystemRadioRepeater.SelectedValue = CInt(.Item("SystemRadioRepeater"))
                        ' The stored integer is decoded into text such as "12." here and encoded
                        ' again by ConvertLineBalanceStringValue when saving.
                        Me.txtSystemLineBalanceAttenuation.Text = ConvertLineBalanceValue(CInt(.Item("SystemLineBalance")))
                        Me.txtSystemReportPreTime.Text = .Item("SystemReportPreTime").ToString
                        Me.txtSystemReportToneTime.Text = .Item("SystemReportToneTime").ToString
                        Me.txtSystemReportQuiteTime.Text = .Item("SystemReportQuiteTime").ToString
                        Me.txtSystemReportBetweenTime.Text = .Item("SystemReportBetweenTime").ToString
                    End With
                Catch ex As Exception
                    ' Controls set before the failing field keep their new values, and later ones
                    ' keep whatever they showed before.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Cleared even when loading failed. Setting SelectedValue and Text above raises no
            ' Validated event, so loading alone never leaves the page marked as changed.
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' The low seven bits give the number and bit 128 adds a trailing dot. For example, 140 = 128 +
    ''' 12 gives "12.", and 25 gives "25".
    ''' </summary>
    Private Function ConvertLineBalanceValue(ByVal LineBalanceNumber As Integer) As String
        Dim NewString As String = (LineBalanceNumber And 127).ToString
        If (LineBalanceNumber And 128) <> 0 Then
            NewString &= "."
        End If
        Return NewString
    End Function

    ''' <summary>
    ''' Inverse of ConvertLineBalanceValue: strips one trailing dot, parses the rest, then sets bit
    ''' 128 if the dot was there. For example, "12." gives 12 Or 128 = 140. Text that does not parse
    ''' leaves iValue at 0, so "." alone gives 128 and "" gives 0.
    ''' </summary>
    Private Function ConvertLineBalanceStringValue(ByVal LineBalanceString As String) As Integer
        Dim iValue As Integer
        Dim strTemp As String

        strTemp = LineBalanceString
        If LineBalanceString.EndsWith(".") Then
            strTemp = strTemp.Substring(0, strTemp.Length - 1) ' Remove "."
        End If
        Integer.TryParse(strTemp, iValue)

        If LineBalanceString.EndsWith(".") Then
            iValue = iValue Or 128
        End If

        Return iValue
    End Function

    ''' <summary>
    ''' All eighteen columns are written in one statement, so one failure leaves the whole row
    ''' unchanged by this save. Text box values go into the SQL exactly as typed.
    ''' </summary>
    Private Sub UpdateDatabase()
        ' Combo values are the option Keys. Text box values have been limited to digits and
        ' checked ranges. One row is updated for the current CustomerID.
        ' A combo with no selection sets its column to itself, so the saved value is kept.
        If Not clsDatabase.ExecuteSQLUpdateStatement("UPDATE " & PageTable & " SET SystemLightDim = " & ComboValue(Me.cboSystemLightDim, "SystemLightDim") & _
                                                     ", SystemListenPin = " & ComboValue(Me.cboSystemListenPin, "SystemListenPin") & _
                                                     ", SystemMicrophoneSensitivity = " & ComboValue(Me.cboSystemMicrophoneSensitivity, "SystemMicrophoneSensitivity") & _
                                                     ", SystemSpeakerVolume = " & ComboValue(Me.cboSystemSpeakerVolume, "SystemSpeakerVolume") & _
                                                     ", SystemLineInLevel = " & ComboValue(Me.cboSystemLineInLevel, "SystemLineInLevel") & _
                                                     ", SystemLineInLevelDTMF = " & ComboValue(Me.cboSystemLineInLevelDTMF, "SystemLineInLevelDTMF") & _
                                                     ", SystemLineInLevelTone = " & ComboValue(Me.cboSystemLineInLevelTone, "SystemLineInLevelTone") & _
                                                     ", SystemLineInLevelModem = " & ComboValue(Me.cboSystemLineInLevelModem, "SystemLineInLevelModem") & _
                                                     ", SystemLineOutLevel = " & ComboValue(Me.cboSystemLineOutLevel, "SystemLineOutLevel") & _
                                                     ", SystemLineOutLevelDTMF = " & ComboValue(Me.cboSystemLineOutLevelDTMF, "SystemLineOutLevelDTMF") & _
                                                     ", SystemLineOutLevelTone = " & ComboValue(Me.cboSystemLineOutLevelTone, "SystemLineOutLevelTone") & _
                                                     ", SystemLineOutLevelModem = " & ComboValue(Me.cboSystemLineOutLevelModem, "SystemLineOutLevelModem") & _
                                                     ", SystemRadioRepeater = " & ComboValue(Me.cboSystemRadioRepeater, "SystemRadioRepeater") & _
                                                     ", SystemReportPreTime = " & Me.txtSystemReportPreTime.Text & _
                                                     ", SystemReportToneTime = " & Me.txtSystemReportToneTime.Text & _
                                                     ", SystemReportQuiteTime = " & Me.txtSystemReportQuiteTime.Text & _
                                                     ", SystemReportBetweenTime = " & Me.txtSystemReportBetweenTime.Text & _
                                                     ", SystemLineBalance = " & ConvertLineBalanceStringValue(Me.txtSystemLineBalanceAttenuation.Text) & _
                                                     " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString) Then

            ' Restores the dirty flag cleared by SaveFormData, so the edits still count as
            ' unsaved.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")

        End If
    End Sub

    ''' <summary>
    ''' OptionsChanged is indexed by ProductOption values. Each option flagged True turns its label
    ''' red; labels are never set back to another colour here, so red stays until the page is
    ''' rebuilt.
    ''' </summary>
    Private Sub CheckChanges()
        Dim OptionChanged() As Boolean

        OptionChanged = CheckData.OptionsChanged
        If OptionChanged(clsMediMinder.ProductOption.SystemLightDim) Then
            Me.lblSystemLightDim.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemListenPin) Then
            Me.lblSystemListenPin.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemMicrophoneSensitivity) Then
            Me.lblSystemMicrophoneSensitivity.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemSpeakerVolume) Then
            Me.lblSystemSpeakerVolume.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineBalance) Then
            Me.lblSystemLineBalance.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineInLevel) Then
            Me.lblSystemLineInLevel.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineInLevelDTMF) Then
            Me.lblSystemLineInLevelDTMF.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineInLevelTone) Then
            Me.lblSystemLineInLevelTone.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineInLevelModem) Then
            Me.lblSystemLineInLevelModem.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineOutLevel) Then
            Me.lblSystemLineOutLevel.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineOutLevelDTMF) Then
            Me.lblSystemLineOutLevelDTMF.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineOutLevelTone) Then
            Me.lblSystemLineOutLevelTone.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemLineOutLevelModem) Then
            Me.lblSystemLineOutLevelModem.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemReportPretime) Then
            Me.lblSystemReportPreTime.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemReportToneTime) Then
            Me.lblSystemReportToneTime.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemReportQuiteTime) Then
            Me.lblSystemReportQuiteTime.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemReportBetweenTime) Then
            Me.lblSystemReportBetweenTime.ForeColor = Color.Red
        End If
        If OptionChanged(clsMediMinder.ProductOption.SystemRadioRepeater) Then
            Me.lblSystemRadioRepeater.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Stores the text on entry so the Validating handler can pass the value the box had before
    ''' this edit to its check.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSystemLineBalanceAttenuation.Enter, _
                                                                                                              txtSystemReportBetweenTime.Enter, _
                                                                                                              txtSystemReportPreTime.Enter, _
                                                                                                              txtSystemReportToneTime.Enter, _
                                                                                                              txtSystemReportQuiteTime.Enter
        strOriginalText = DirectCast(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Only digits get through, but characters below 32, such as Backspace, pass so that the box
    ''' can still be edited. The decimal point is refused here, unlike in the line balance box.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSystemReportBetweenTime.KeyPress, _
                                                                                                                                  txtSystemReportPreTime.KeyPress, _
                                                                                                                                  txtSystemReportQuiteTime.KeyPress, _
                                                                                                                                  txtSystemReportToneTime.KeyPress

        ' Enter moves focus off the box, which raises Validating and Validated just as tabbing
        ' away would.
        If e.KeyChar = ChrW(13) Then
            ' Move focus to parent control if Enter pressed
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True
        Else
            ' Allow only Numeric
            If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= Chr(32) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Line balance text is digits optionally followed by one dot. A dot is refused when the box is
    ''' empty or already holds one. Once a dot is present, a digit is refused unless some text is
    ''' selected, so typing can still replace a selection. For example, "12" then "." gives "12.",
    ''' and a further "3" is dropped.
    ''' </summary>
    Private Sub lblSystemLineBalance_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSystemLineBalanceAttenuation.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Move focus to parent control if Enter pressed
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True
        Else
            ' Allow only Numeric
            If e.KeyChar = "." Then
                ' Allow only one decimal point and make sure the first character is not a decimal point
                If DirectCast(sender, TextBox).Text = String.Empty Then
                    e.Handled = True
                ElseIf DirectCast(sender, TextBox).Text.Contains(".") Then
                    e.Handled = True
                End If
            ElseIf Char.IsDigit(e.KeyChar) Then
                If DirectCast(sender, TextBox).Text.Contains(".") AndAlso DirectCast(sender, TextBox).SelectedText = "" Then
                    e.Handled = True
                End If
            ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= Chr(32) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Range 1 to 250. Cancelling keeps focus in the box and stops Validated, so an out-of-range
    ''' value never marks the page changed.
    ''' </summary>
    Private Sub txtSystemReportPreTime_Validating(sender As Object, e As CancelEventArgs) Handles txtSystemReportPreTime.Validating
        If Not CheckData.ValidateNumber(DirectCast(sender, TextBox), 1, 250, "Report Pre Time can be from 1 to 250.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Range 0 to 40, with or without the trailing dot. The dot becomes bit 128 on save, and the
    ''' message explains to the user what the dot means.
    ''' </summary>
    Private Sub txtSystemLineBalanceAttenuation_Validating(sender As Object, e As CancelEventArgs) Handles txtSystemLineBalanceAttenuation.Validating
        If Not CheckData.ValidateLineBalance(DirectCast(sender, TextBox), 0, 40, "Line Balance Attenuation can be from 0 to 40 or from 0. to 40." & Chr(13) & Chr(10) & _
                                             "Settings between 0 to 40 make the unit do a line balance calibration at the end of each central station report." & Chr(13) & Chr(10) & _
                                             "Settings between 0. to 40. lock in the setting and line balance calibrations are not done.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same 1 to 250 rule as the other report times; cancelling keeps focus here.
    ''' </summary>
    Private Sub txtSystemReportBetweenTime_Validating(sender As Object, e As CancelEventArgs) Handles txtSystemReportBetweenTime.Validating
        If Not CheckData.ValidateNumber(DirectCast(sender, TextBox), 1, 250, "Report Between Time can be from 1 to 250.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same 1 to 250 rule as the other report times; cancelling keeps focus here.
    ''' </summary>
    Private Sub txtSystemReportQuiteTime_Validating(sender As Object, e As CancelEventArgs) Handles txtSystemReportQuiteTime.Validating
        If Not CheckData.ValidateNumber(DirectCast(sender, TextBox), 1, 250, "Report Quite Time can be from 1 to 250.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same 1 to 250 rule as the other report times; cancelling keeps focus here.
    ''' </summary>
    Private Sub txtSystemReportToneTime_Validating(sender As Object, e As CancelEventArgs) Handles txtSystemReportToneTime.Validating
        If Not CheckData.ValidateNumber(DirectCast(sender, TextBox), 1, 250, "Report Tone Time can be from 1 to 250.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Validated follows every Validating that is not cancelled, including when a control just
    ''' loses focus with its value untouched. Leaving any of these controls therefore marks the page
    ''' changed and causes a full write on the next save.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSystemListenPin.Validated, _
                                                                                                      cboSystemLightDim.Validated, _
                                                                                                      cboSystemMicrophoneSensitivity.Validated, _
                                                                                                      cboSystemSpeakerVolume.Validated, _
                                                                                                      cboSystemLineInLevel.Validated, _
                                                                                                      cboSystemLineInLevelDTMF.Validated, _
                                                                                                      cboSystemLineInLevelTone.Validated, _
                                                                                                      cboSystemLineInLevelModem.Validated, _
                                                                                                      cboSystemLineOutLevel.Validated, _
                                                                                                      cboSystemLineOutLevelDTMF.Validated, _
                                                                                                      cboSystemLineOutLevelTone.Validated, _
                                                                                                      cboSystemLineOutLevelModem.Validated, _
                                                                                                      txtSystemLineBalanceAttenuation.Validated, _
                                                                                                      txtSystemReportBetweenTime.Validated, _
                                                                                                      txtSystemReportPreTime.Validated, _
                                                                                                      txtSystemReportQuiteTime.Validated, _
                                                                                                      txtSystemReportToneTime.Validated, _
                                                                                                      cboSystemRadioRepeater.Validated

        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' Key 2 in the line-in list enables the three line-in sub-level combos; any other key disables
    ''' them. This also runs when the list is bound and when RefreshFormData selects the stored
    ''' value, so the enabled state follows the loaded data.
    ''' </summary>
    Private Sub cboSystemLineInLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSystemLineInLevel.SelectedIndexChanged
        Dim isSelected As Boolean

        isSelected = (CInt(cboSystemLineInLevel.SelectedValue) = 2)
        cboSystemLineInLevelDTMF.Enabled = isSelected
        cboSystemLineInLevelTone.Enabled = isSelected
        cboSystemLineInLevelModem.Enabled = isSelected
    End Sub

    ''' <summary>
    ''' Same rule for line out: Key 2 enables the three line-out sub-level combos and any other key
    ''' disables them.
    ''' </summary>
    Private Sub cboSystemLineOutLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSystemLineOutLevel.SelectedIndexChanged
        Dim isSelected As Boolean

        isSelected = (CInt(cboSystemLineOutLevel.SelectedValue) = 2)
        cboSystemLineOutLevelDTMF.Enabled = isSelected
        cboSystemLineOutLevelTone.Enabled = isSelected
        cboSystemLineOutLevelModem.Enabled = isSelected
    End Sub


    ''' <summary>
    ''' The track bar position is used as the combo Key, so the option Keys must match the bar's
    ''' positions. The bar is not in the Validated list, so the dirty flag is set here directly.
    ''' </summary>
    Private Sub tkbSkeakerVolume_Scroll(sender As Object, e As EventArgs) Handles tkbSystenSpeakerVolume.Scroll
        cboSystemSpeakerVolume.SelectedValue = tkbSystenSpeakerVolume.Value
        blnDataChanged = True
    End Sub

    Private Sub cboSystemSpeakerVolume_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSystemSpeakerVolume.SelectedIndexChanged
        ' Keeps the bar in step with the combo. Setting Value in code does not raise Scroll, so
        ' this pair cannot loop. A Key outside the bar's Minimum to Maximum makes the assignment
        ' throw, and no selection converts to 0.
        tkbSystenSpeakerVolume.Value = CInt(cboSystemSpeakerVolume.SelectedValue)
    End Sub

    ''' <summary>
    ''' Same pairing as speaker volume: the bar position selects the combo entry with that Key, and
    ''' the flag is set here because the bar is never validated.
    ''' </summary>
    Private Sub tkbMicrophoneSensitivity_Scroll(sender As Object, e As EventArgs) Handles tkbSystemMicrophoneSensitivity.Scroll
        cboSystemMicrophoneSensitivity.SelectedValue = tkbSystemMicrophoneSensitivity.Value
        blnDataChanged = True
    End Sub

    Private Sub cboSystemMicrophoneSensitivity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSystemMicrophoneSensitivity.SelectedIndexChanged
        ' Mirrors the selected Key onto the bar. The same range limit applies as for speaker
        ' volume, and no Scroll event is raised in return.
        tkbSystemMicrophoneSensitivity.Value = CInt(cboSystemMicrophoneSensitivity.SelectedValue)
    End Sub
End Class
