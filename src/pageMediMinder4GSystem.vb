' This page loads one customer's system options from the tblMediMinder4G table into combo boxes
' and numeric text boxes, tracks whether the user has edited anything, and writes every value back
' with a single UPDATE. On load, the combos are bound to option lists for the customer's model and
' version before the row is read, so that SelectedValue can match a list key. Labels are then
' turned red for the options that CheckData.OptionsChanged flags. Each text box records its text
' on Enter so its Validating handler can restore it when the range check fails, and each control's
' Validated event sets the dirty flag that SaveFormData tests. Two trackbars mirror the speaker
' volume and microphone sensitivity combos in both directions.
Imports System.ComponentModel

Public Class pageMediMinder4GSystem
    ''' <summary>
    ''' The table that RefreshFormData reads the customer's row from.
    ''' </summary>
    Private Const PageTable As String = "tblMediMinder4G"
    ''' <summary>
    ''' Dirty flag. It is set by ControlValidated and the trackbar Scroll handlers, and cleared by
    ''' RefreshFormData and at the start of a save.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until this is True, so a refresh requested before the page has
    ''' loaded is ignored.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' One field is shared by all five validated text boxes. It holds the text of whichever box was
    ''' entered last, which is the box being validated when focus leaves it.
    ''' </summary>
    Private strOriginalText As String

    Private Sub pageMediMinder4GSystem_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This must be set before RefreshFormData runs, or its guard skips the load.
        blnFormLoaded = True
        ' The combos need their data sources before RefreshFormData sets SelectedValue, because a
        ' value is matched against the list keys.
        FillComboBoxes()
        RefreshFormData()
        ' Labels are only ever turned red, and nothing on this page sets them back.
        CheckChanges()

    End Sub

    Public Sub SaveFormData()

        ' Validate runs Validating and Validated on the focused control, so an edit still in focus
        ' marks the page dirty before the flag is tested, provided it passes its range check.
        Me.Validate()
        ' With no edits since the last load or save, no database call is made.
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
        ' Set again when the update reports failure, so saving again without a further edit
        ' retries.
    End Sub

    ''' <summary>
    '''       Preload combo boxes with options:
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillComboBoxes()

        ' Each list pairs an integer key, which is the value stored in the table, with display
        ' text. The lists depend on the current customer's model and version, so Globals.cCustomer
        ' must be set before the page loads.
        setComboDataSource(cboSystemLightDim, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.SystemLightDim,
                                                                             Globals.cCustomer.ProductModel,
                                                                             Globals.cCustomer.Version))

        setComboDataSource(cboSystemListenPin, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.SystemListenPin,
                                                                              Globals.cCustomer.ProductModel,
                                                                              Globals.cCustomer.Version))

        setComboDataSource(cboSystemMicrophoneSensitivity, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.SystemMicrophoneSensitivity,
                                                                                          Globals.cCustomer.ProductModel,
                                                                                          Globals.cCustomer.Version))

        setComboDataSource(cboSystemSpeakerVolume, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.SystemSpeakerVolume,
                                                                                  Globals.cCustomer.ProductModel,
                                                                                  Globals.cCustomer.Version))

        setComboDataSource(cboSystemRadioRepeater, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.SystemRadioRepeater,
                                                                                 Globals.cCustomer.ProductModel,
                                                                                 Globals.cCustomer.Version))

        setComboDataSource(cboSystemRS232BaudRate, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.SystemRS232BaudRate,
                                                                                 Globals.cCustomer.ProductModel,
                                                                                 Globals.cCustomer.Version))
    End Sub

    ''' <summary>
    '''     Set datasource for combo boxes
    ''' </summary>
    ''' <param name="cboComboBox"></param>
    ''' <param name="oList"></param>
    ''' <remarks></remarks>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        ' Key and Value are the KeyValuePair property names. They are set before DataSource so the
        ' binding uses them immediately. Binding can raise SelectedIndexChanged, which pushes the
        ' selected key into a trackbar for the volume and sensitivity combos, so those keys must
        ' lie within the trackbar's range.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    ''' <summary>
    '''     Read data from database and refresh display
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshFormData()
        If blnFormLoaded Then
            Dim blnResult As Boolean
            Dim strSelectCommand As String
            Dim dt As New DataTable

            ' Only the first row returned for this customer is used below.
            strSelectCommand = "SELECT * from " & PageTable & " WHERE CustomerID = " & cCustomer.CustomerID.ToString

            ' A False result skips the controls and shows a database error instead.
            blnResult = clsDatabase.FillDataTable(dt, strSelectCommand)

            If blnResult Then
                Try
                    ' If no row exists for the customer, Rows(0) throws. The Catch below reports
                    ' it, and any controls not yet assigned keep their previous contents.
                    With dt.Rows(0)
                        ' A null column makes CInt throw, which stops the remaining assignments in
                        ' the same way.
                        cboSystemLightDim.SelectedValue = CInt(.Item("SystemLightDim"))
                        cboSystemListenPin.SelectedValue = CInt(.Item("SystemListenPin"))
                        cboSystemMicrophoneSensitivity.SelectedValue = CInt(.Item("SystemMicrophoneSensitivity"))
                        cboSystemSpeakerVolume.SelectedValue = CInt(.Item("SystemSpeakerVolume"))
                        ' The stored number is shown as is, so a locked setting stored as 1040
                        ' appears as 1040 rather than with a trailing period.
                        txtSystemLineBalance.Text = .Item("SystemLineBalance").ToString
                        cboSystemRadioRepeater.SelectedValue = CInt(.Item("SystemRadioRepeater"))
                        cboSystemRS232BaudRate.SelectedValue = CInt(.Item("SystemRS232BaudRate"))
                        txtSystemReportPreTime.Text = .Item("SystemReportPreTime").ToString
                        txtSystemReportToneTime.Text = .Item("SystemReportToneTime").ToString
                        txtSystemReportQuiteTime.Text = .Item("SystemReportQuiteTime").ToString
                        txtSystemReportBetweenTime.Text = .Item("SystemReportBetweenTime").ToString
                    End With
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' The flag is cleared whether or not the load succeeded. Setting SelectedValue from
            ' code does not raise Validated, and changing a trackbar's Value from code does not
            ' raise Scroll, so a refresh leaves the page clean.
            blnDataChanged = False

        End If

    End Sub

    ''' <summary>
    '''     Converts number to string for display.  If LineBalanceNumber
    '''     is in the range of 128 to 255, lock the Line Balance by adding 
    '''     a period.
    ''' </summary>
    ''' <param name="LineBalanceNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConvertLineBalanceValue(LineBalanceNumber As Integer) As String
        Dim strResult As String

        ' The low seven bits are the attenuation and bit 128 is the lock. For example, 168 gives
        ' 168 And 127 = 40, and because bit 128 is set the result is "40.", while 40 gives "40".
        strResult = (LineBalanceNumber And 127).ToString

        ' The masked integer is converted to Boolean, so any nonzero result counts as set.
        If (LineBalanceNumber And 128) Then strResult &= "."
        Return strResult
    End Function

    ''' <summary>
    '''     Converts string to number.  If contains "." set bit 128 after converting
    ''' </summary>
    ''' <param name="LineBalanceString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConvertLineBalanceStringValue(LineBalanceString As String) As Integer
        Dim intResult As Integer
        Dim strResult As String

        strResult = LineBalanceString
        ' This is the inverse of ConvertLineBalanceValue. "40." is trimmed to "40", parsed to 40,
        ' then 40 Or 128 = 168.
        If LineBalanceString.EndsWith(".") Then strResult = strResult.Substring(0, strResult.Length - 1)
        ' If parsing fails, intResult stays 0, so "." alone yields 128.
        Int32.TryParse(strResult, intResult)
        If LineBalanceString.EndsWith(".") Then intResult = intResult Or 128
        Return intResult
    End Function

    ''' <summary>
    '''     Update database with current settings
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateDatabase()
        Dim strUpdateCommand As String
        Dim blnResult As Boolean

        ' Text box values go into the statement as typed. Each box must hold a number before this
        ' runs, and an empty box leaves a column with no value; an unselected combo keeps the column's stored value. Line balance is stored as entered
        ' (0-127 or 1000-1127), without the period conversion.
        strUpdateCommand = "UPDATE tblMediMinder4G" & " SET " &
            "SystemLightDim = " & ComboValue(cboSystemLightDim, "SystemLightDim") & ", " &
            "SystemListenPin = " & ComboValue(cboSystemListenPin, "SystemListenPin") & ", " &
            "SystemMicrophoneSensitivity = " & ComboValue(cboSystemMicrophoneSensitivity, "SystemMicrophoneSensitivity") & ", " &
            "SystemSpeakerVolume = " & ComboValue(cboSystemSpeakerVolume, "SystemSpeakerVolume") & ", " &
            "SystemLineBalance = " & txtSystemLineBalance.Text & ", " &
            "SystemRadioRepeater = " & ComboValue(cboSystemRadioRepeater, "SystemRadioRepeater") & ", " &
            "SystemRS232BaudRate = " & ComboValue(cboSystemRS232BaudRate, "SystemRS232BaudRate") & ", " &
            "SystemReportPreTime = " & txtSystemReportPreTime.Text & ", " &
            "SystemReportToneTime = " & txtSystemReportToneTime.Text & ", " &
            "SystemReportQuiteTime = " & txtSystemReportQuiteTime.Text & ", " &
            "SystemReportBetweenTime = " & txtSystemReportBetweenTime.Text &
            " WHERE CustomerID = " & cCustomer.CustomerID.ToString

        ' A False result is treated as a failed update.
        blnResult = clsDatabase.ExecuteSQLUpdateStatement(strUpdateCommand)

        If Not blnResult Then
            ' The failure is reported and the page stays dirty. The values stay on screen.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    '''     If item was entered on screen but not saved in database changes color to red
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckChanges()
        ' The array is indexed by ProductOption values, so it must have an element for every
        ' option tested below.
        Dim strData As Boolean()
        strData = CheckData.OptionsChanged

        If strData(clsMediMinder4G.ProductOption.SystemLightDim) Then lblSystemLightDim.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemListenPin) Then lblSystemListenPin.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemMicrophoneSensitivity) Then lblSystemMicrophoneSensitivity.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemSpeakerVolume) Then lblSystemSpeakerVolume.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemLineBalance) Then lblSystemLineBalance.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemRS232BaudRate) Then lblSystemRS232BaudRate.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemReportPreTime) Then lblSystemReportPreTime.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemReportToneTime) Then lblSystemReportToneTime.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemReportQuiteTime) Then lblSystemReportQuiteTime.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemReportBetweenTime) Then lblSystemReportBetweenTime.ForeColor = Color.Red
        If strData(clsMediMinder4G.ProductOption.SystemRadioRepeater) Then lblSystemRadioRepeater.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' 	Save the original contents of a textbox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) _
            Handles txtSystemReportBetweenTime.Enter, txtSystemReportQuiteTime.Enter,
                txtSystemReportToneTime.Enter, txtSystemReportPreTime.Enter,
                txtSystemLineBalance.Enter
        ' This is overwritten on every Enter, so it always refers to the box that currently has
        ' focus.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' 	Only allow numbers to be entered in textbox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 	If enter is pressed set focus to the parent to trigger validation
    '''     Allow numbers and backspace
    '''     All other keys are discarded by setting .Handled = True
    ''' </remarks>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtSystemReportBetweenTime.KeyPress, txtSystemReportQuiteTime.KeyPress,
                txtSystemReportToneTime.KeyPress, txtSystemReportPreTime.KeyPress,
                txtSystemLineBalance.KeyPress

        ' Moving focus to the parent makes the text box raise Validating, so Enter applies the
        ' range check just as tabbing away does. Handled stops the key from reaching the box.
        If e.KeyChar = Chr(13) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar)) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 	Validate the numeric value of the textbox.  If invalid, 
    '''     revert to original value and cancel the focus change
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 	Triggered on losing focus and before .validated
    ''' </remarks>
    Private Sub txtSystemReportPreTime_Validating(sender As Object, e As CancelEventArgs) _
            Handles txtSystemReportPreTime.Validating
        ' Cancelling keeps focus in the box and suppresses Validated, so a rejected value does not
        ' mark the page dirty.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 1, 250,
                                        "Report Pre Time can be from 1 to 250.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemLineBalanceAttenuation_Validating(sender As Object, e As CancelEventArgs)

        If Not CheckData.ValidateLineBalance(CType(sender, TextBox), 0, 40,
                                        "Line Balance Attenuation can be from 0 to 40 or from 0. to 40." & vbNewLine &
                                        "Settings between 0 to 40 make the unit do a line balance calibration at the end of each central station report." & vbNewLine &
                                        "Settings between 0. to 40. lock in the setting and line balance calibrations are not done.",
                                        strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemReportBetweenTime_Validating(sender As Object, e As CancelEventArgs) _
            Handles txtSystemReportBetweenTime.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 1, 250,
                                        "Report Between Time can be from 1 to 250.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemReportQuiteTime_Validating(sender As Object, e As CancelEventArgs) _
            Handles txtSystemReportQuiteTime.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 1, 250,
                                        "Report Quite Time can be from 1 to 250.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSystemReportToneTime_Validating(sender As Object, e As CancelEventArgs) _
            Handles txtSystemReportToneTime.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 1, 250,
                                        "Report Tone Time can be from 1 to 250.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    '''     Mark data has having been changed when a control is changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    '''     Triggered when control loses focus
    ''' </remarks>
    Private Sub ControlValidated(sender As Object, e As EventArgs) _
            Handles cboSystemMicrophoneSensitivity.Validated,
                cboSystemSpeakerVolume.Validated,
                cboSystemLightDim.Validated,
                cboSystemListenPin.Validated,
                txtSystemLineBalance.Validated,
                cboSystemRS232BaudRate.Validated,
                txtSystemReportPreTime.Validated,
                txtSystemReportToneTime.Validated,
                txtSystemReportQuiteTime.Validated,
                txtSystemReportBetweenTime.Validated,
                cboSystemRadioRepeater.Validated
        ' Validated fires on every focus loss that passes validation, even when the value is
        ' unchanged, so simply tabbing through a control marks the page dirty.
        blnDataChanged = True

    End Sub


    Private Sub tkbSkeakerVolume_Scroll(sender As Object, e As EventArgs) _
            Handles tkbSystenSpeakerVolume.Scroll
        ' The trackbar values must match combo keys for this selection to take effect. The combo's
        ' SelectedIndexChanged handler then writes the same value back to the trackbar, which does
        ' not raise Scroll, so the two handlers do not loop. The flag is set directly because the
        ' combo gets no Validated event from this change.
        cboSystemSpeakerVolume.SelectedValue = tkbSystenSpeakerVolume.Value
        blnDataChanged = True

    End Sub

    Private Sub cboSystemSpeakerVolume_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles cboSystemSpeakerVolume.SelectedIndexChanged

        ' When nothing is selected, SelectedValue is Nothing and CType converts it to 0.
        tkbSystenSpeakerVolume.Value = CType(cboSystemSpeakerVolume.SelectedValue, Integer)

    End Sub

    Private Sub tkbMicrophoneSensitivity_Scroll(sender As Object, e As EventArgs) _
            Handles tkbSystemMicrophoneSensitivity.Scroll
        ' This mirrors the speaker volume pair, with the same key-range rule and the flag set
        ' directly.
        cboSystemMicrophoneSensitivity.SelectedValue = tkbSystemMicrophoneSensitivity.Value
        blnDataChanged = True

    End Sub

    Private Sub cboSystemMicrophoneSensitivity_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles cboSystemMicrophoneSensitivity.SelectedIndexChanged

        tkbSystemMicrophoneSensitivity.Value = CType(cboSystemMicrophoneSensitivity.SelectedValue, Integer)

    End Sub

    Private Sub txtSystemLineBalance_Validating(sender As Object, e As CancelEventArgs) _
            Handles txtSystemLineBalance.Validating

        ' This overload accepts either of two ranges. The offset of 1000 marks a locked setting,
        ' so 1040 stores attenuation 40 with calibration turned off, and 40 stores the same
        ' attenuation with calibration kept on.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 127, 1000, 1127,
                                        "Line Balance Attenuation can be from 0 to 127 or from 1000-1127." & vbNewLine &
                                        "Settings between 0-127 make the unit do a line balance calibration at the end of each central station report." & vbNewLine &
                                        "Settings between 1000-1127 locks in the setting and line balance calibrations are not done.",
                                        strOriginalText) Then
            e.Cancel = True
        End If
    End Sub
End Class
