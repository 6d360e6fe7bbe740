' Loads one customer's row from the MediMinder2 table into the combo boxes and numeric text boxes
' of a system-settings page, and writes it back with a single UPDATE. Load fills the combo lists
' first, then reads the row, then marks changed options. Validation events and trackbar scrolls
' set a shared dirty flag that SaveFormData checks before writing. Two trackbars are kept in step
' with their combo boxes in both directions, so either control can drive the other.
Imports System.ComponentModel

Public Class pageMediMinder2System

    Private Const PageTable As String = "tblMediMinder2"

    ''' <summary>
    ''' Set when any control passes validation or a trackbar is scrolled. Cleared after a load and
    ''' after every save that succeeds.
    ''' </summary>
    Private blnDataChanged As Boolean

    ''' <summary>
    ''' Gates RefreshFormData: until Load sets it, a refresh call from outside does nothing, so the
    ''' controls are never read into before the page exists.
    ''' </summary>
    Private blnFormLoaded As Boolean

    ''' <summary>
    ''' Text of the report-time box that last got focus, captured on Enter and handed to the
    ''' validator. One field serves all four boxes because only one box can have focus at a time.
    ''' </summary>
    Private strOriginalText As String

    Private Sub pageMediMinder2System_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Must be set before RefreshFormData, which returns at once while this flag is False.
        blnFormLoaded = True
        ' Lists go in before the row is read, so the SelectedValue assignments in RefreshFormData
        ' have keys to match.
        FillComboBoxes()
        RefreshFormData()
        ' Runs after the data load, so the red labels reflect CheckData's flags regardless of what
        ' the row holds.
        CheckChanges()
    End Sub

    Public Sub SaveFormData()
        ' Validate raises Validating and Validated for the control that has focus, so an edit
        ' still in progress can set blnDataChanged before the test below.
        Me.Validate()
        If blnDataChanged Then
            ' Cleared before the write; UpdateDatabase sets it again when the update fails, so the
            ' next save retries.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    ''' <summary>
    ''' Each list is asked for by option, product model and version, so the choices offered depend
    ''' on the current customer's unit.
    ''' </summary>
    Private Sub FillComboBoxes()
        setComboDataSource(cboSystemLightDim, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.SystemLightDim, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboSystemListenPin, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.SystemListenPin, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboSystemMicrophoneSensitivity, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.SystemMicrophoneSensitivity, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboSystemSpeakerVolume, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.SystemSpeakerVolume, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboSystemTransmitLevel, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.SystemTransmitLevel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboSystemReceiveLevel, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.SystemReceiveLevel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboSystemRadioRepeater, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.SystemRadioRepeater, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboSystemRS232BaudRate, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.SystemRS232BaudRate, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
    End Sub

    ''' <summary>
    ''' Binds a list of key/text pairs: the text is shown and the Integer key becomes SelectedValue,
    ''' which is what RefreshFormData sets and what gets saved.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        ' The member names are set before DataSource so the binding uses them from the start.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        If blnFormLoaded = True Then
            Dim oDataTable As New DataTable
            Dim oDataRow As DataRow
            Dim strSQLStatement As String

            ' The customer ID is an integer turned to text, so the statement holds only digits
            ' there.
            strSQLStatement = "SELECT * from tblMediMinder2 WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

            If clsDatabase.FillDataTable(oDataTable, strSQLStatement) = True Then
                Try
                    ' Only the first row is used; if the query returns none, Rows.Item(0) throws
                    ' and the Catch below reports it.
                    oDataRow = oDataTable.Rows.Item(0)

                    '* Update ComboBoxes and TextBoxes
                    cboSystemLightDim.SelectedValue = CInt(oDataRow("SystemLightDim"))
                    cboSystemListenPin.SelectedValue = CInt(oDataRow("SystemListenPin"))
                    cboSystemMicrophoneSensitivity.SelectedValue = CInt(oDataRow("SystemMicrophoneSensitivity"))
                    cboSystemSpeakerVolume.SelectedValue = CInt(oDataRow("SystemSpeakerVolume"))
                    cboSystemTransmitLevel.SelectedValue = CInt(oDataRow("SystemTransmitLevel"))
                    cboSystemReceiveLevel.SelectedValue = CInt(oDataRow("SystemReceiveLevel"))
                    cboSystemRadioRepeater.SelectedValue = CInt(oDataRow("SystemRadioRepeater"))
                    cboSystemRS232BaudRate.SelectedValue = CInt(oDataRow("SystemRS232BaudRate"))
                    ' ToString turns a database null into an empty string, whereas the CInt calls
                    ' above throw on null and fall to the Catch.
                    txtSystemReportPreTime.Text = oDataRow("SystemReportPreTime").ToString()
                    txtSystemReportToneTime.Text = oDataRow("SystemReportToneTime").ToString()
                    txtSystemReportQuiteTime.Text = oDataRow("SystemReportQuiteTime").ToString()
                    txtSystemReportBetweenTime.Text = oDataRow("SystemReportBetweenTime").ToString()

                    oDataRow = Nothing
                Catch ex As Exception
                    ' A failure partway leaves the controls filled up to the failing column.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Reset whether the load succeeded or not, so controls changed by the load itself are
            ' not treated as user edits.
            blnDataChanged = False
        End If
    End Sub

    Private Function ConvertLineBalanceValue(ByVal LineBalanceNumber As Integer) As String
        ConvertLineBalanceValue = (LineBalanceNumber And &H7F%).ToString
        If (LineBalanceNumber And &H80) <> 0 Then
            ConvertLineBalanceValue &= "."
        End If
    End Function

    Private Function ConvertLineBalanceStringValue(ByVal LineBalanceString As String) As Integer
        Dim strTempNumber As String
        Dim intTempValue As Integer
        strTempNumber = LineBalanceString
        If LineBalanceString.EndsWith(".") Then
            strTempNumber = strTempNumber.Substring(0, strTempNumber.Length - 1)
        End If
        Integer.TryParse(strTempNumber, intTempValue)
        If LineBalanceString.EndsWith(".") Then
            intTempValue = intTempValue Or &H80%
        End If
        ConvertLineBalanceStringValue = intTempValue
    End Function

    Private Sub UpdateDatabase()

        ' The combos write their Key; a combo with no selection keeps the column's stored value. The text boxes go in
        ' unquoted, which relies on the digit-only key filter and the 1 to 250 checks.
        If clsDatabase.ExecuteSQLUpdateStatement("UPDATE " & PageTable & " SET " &
                                                 "SystemLightDim = " & ComboValue(cboSystemLightDim, "SystemLightDim") & ", " &
                                                 "SystemListenPin = " & ComboValue(cboSystemListenPin, "SystemListenPin") & ", " &
                                                 "SystemMicrophoneSensitivity = " & ComboValue(cboSystemMicrophoneSensitivity, "SystemMicrophoneSensitivity") & ", " &
                                                 "SystemSpeakerVolume = " & ComboValue(cboSystemSpeakerVolume, "SystemSpeakerVolume") & ", " &
                                                 "SystemTransmitLevel = " & ComboValue(cboSystemTransmitLevel, "SystemTransmitLevel") & ", " &
                                                 "SystemReceiveLevel = " & ComboValue(cboSystemReceiveLevel, "SystemReceiveLevel") & ", " &
                                                 "SystemRadioRepeater = " & ComboValue(cboSystemRadioRepeater, "SystemRadioRepeater") & ", " &
                                                 "SystemRS232BaudRate = " & ComboValue(cboSystemRS232BaudRate, "SystemRS232BaudRate") & ", " &
                                                 "SystemReportPreTime = " & txtSystemReportPreTime.Text & ", " &
                                                 "SystemReportToneTime = " & txtSystemReportToneTime.Text & ", " &
                                                 "SystemReportQuiteTime = " & txtSystemReportQuiteTime.Text & ", " &
                                                 "SystemReportBetweenTime = " & txtSystemReportBetweenTime.Text & " " &
                                                 "WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString) = False Then
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            blnDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Colours a label red for each set flag in CheckData.OptionsChanged, using indices 151 to 162.
    ''' The mapping follows the code, not label order: 157 is the baud rate and 162 the radio
    ''' repeater. Labels are only ever set to red, never back, so the colour persists until the form
    ''' is rebuilt.
    ''' </summary>
    Private Sub CheckChanges()
        Dim arrOptionsChanged As Boolean()
        arrOptionsChanged = CheckData.OptionsChanged

        If arrOptionsChanged(151) = True Then lblSystemLightDim.ForeColor = Color.Red
        If arrOptionsChanged(152) = True Then lblSystemListenPin.ForeColor = Color.Red
        If arrOptionsChanged(153) = True Then lblSystemMicrophoneSensitivity.ForeColor = Color.Red
        If arrOptionsChanged(154) = True Then lblSystemSpeakerVolume.ForeColor = Color.Red
        If arrOptionsChanged(155) = True Then lblSystemTransmitLevel.ForeColor = Color.Red
        If arrOptionsChanged(156) = True Then lblSystemReceiveLevel.ForeColor = Color.Red
        If arrOptionsChanged(157) = True Then lblSystemRS232BaudRate.ForeColor = Color.Red
        If arrOptionsChanged(158) = True Then lblSystemReportPreTime.ForeColor = Color.Red
        If arrOptionsChanged(159) = True Then lblSystemReportToneTime.ForeColor = Color.Red
        If arrOptionsChanged(160) = True Then lblSystemReportQuiteTime.ForeColor = Color.Red
        If arrOptionsChanged(161) = True Then lblSystemReportBetweenTime.ForeColor = Color.Red
        If arrOptionsChanged(162) = True Then lblSystemRadioRepeater.ForeColor = Color.Red
    End Sub

    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As EventArgs) Handles txtSystemReportPreTime.Enter, txtSystemReportBetweenTime.Enter, txtSystemReportQuiteTime.Enter, txtSystemReportToneTime.Enter
        ' Captured on every Enter, so a rejected value can be compared with what the box held
        ' before this edit.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSystemReportPreTime.KeyPress, txtSystemReportBetweenTime.KeyPress, txtSystemReportQuiteTime.KeyPress, txtSystemReportToneTime.KeyPress
        ' Enter moves focus to the parent container, which makes the box validate as if the user
        ' had tabbed away; Handled stops the key being processed further.
        If AscW(e.KeyChar) = Keys.Enter Then
            CType(CType(sender, TextBox).Parent, Control).Focus()
            e.Handled() = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso AscW(e.KeyChar) >= AscW(" "c) Then
            e.Handled() = True
        End If
    End Sub

    Private Sub txtSystemReportPreTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemReportPreTime.Validating
        ' Cancelling keeps focus in the box until it holds a value from 1 to 250. The same pattern
        ' is used for the other three report-time boxes below.
        If CheckData.ValidateNumber(CType(sender, TextBox), 1, 250, "Report Pre Time can be from 1 to 250.", strOriginalText) = False Then e.Cancel = True
    End Sub

    Private Sub txtSystemLineBalanceAttenuation_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
        If CheckData.ValidateLineBalance(CType(sender, TextBox), 0, 40, "Line Balance Attenuation can be from 0 to 40 or from 0. to 40." & ControlChars.CrLf &
                                     "Settings between 0 to 40 make the unit do a line balance calibration at the end of each central station report." & ControlChars.CrLf &
                                     "Settings between 0. to 40. lock in the setting and line balance calibrations are not done.", strOriginalText) = False Then e.Cancel = True
    End Sub

    Private Sub txtSystemReportBetweenTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemReportBetweenTime.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 1, 250, "Report Between Time can be from 1 to 250.", strOriginalText) = False Then e.Cancel = True
    End Sub

    Private Sub txtSystemReportQuiteTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemReportQuiteTime.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 1, 250, "Report Quite Time can be from 1 to 250.", strOriginalText) = False Then e.Cancel = True
    End Sub

    Private Sub txtSystemReportToneTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSystemReportToneTime.Validating
        If CheckData.ValidateNumber(CType(sender, TextBox), 1, 250, "Report Tone Time can be from 1 to 250.", strOriginalText) = False Then e.Cancel = True
    End Sub

    Private Sub ControlValidated(ByVal sender As Object, ByVal e As EventArgs) Handles cboSystemLightDim.Validated, cboSystemListenPin.Validated, cboSystemMicrophoneSensitivity.Validated, cboSystemSpeakerVolume.Validated, cboSystemTransmitLevel.Validated, cboSystemReceiveLevel.Validated, cboSystemRadioRepeater.Validated, cboSystemRS232BaudRate.Validated, txtSystemReportPreTime.Validated, txtSystemReportBetweenTime.Validated, txtSystemReportQuiteTime.Validated, txtSystemReportToneTime.Validated
        ' Fires after any listed control passes validation, even when its value is unchanged, so
        ' tabbing through a control is enough to make the next save write the row.
        blnDataChanged = True
    End Sub

    Private Sub tkbSkeakerVolume_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles tkbSystenSpeakerVolume.Scroll
        ' Setting SelectedValue fires cboSystemSpeakerVolume_SelectedIndexChanged, which writes
        ' the same number back to the trackbar. For example, scrolling to 5 selects key 5, and
        ' that handler sets the trackbar to 5 again.
        cboSystemSpeakerVolume.SelectedValue = tkbSystenSpeakerVolume.Value
        ' A scroll does not pass through validation, so the flag is set here directly.
        blnDataChanged = True
    End Sub

    Private Sub cboSystemSpeakerVolume_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSystemSpeakerVolume.SelectedIndexChanged
        ' The combo's Key is copied to the trackbar, so the trackbar range has to cover every key
        ' in the speaker volume list.
        tkbSystenSpeakerVolume.Value = CInt(cboSystemSpeakerVolume.SelectedValue)
    End Sub

    Private Sub tkbMicrophoneSensitivity_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles tkbSystemMicrophoneSensitivity.Scroll
        ' Same round trip as the speaker volume pair: the combo change handler sets the trackbar
        ' back to this value.
        cboSystemMicrophoneSensitivity.SelectedValue = tkbSystemMicrophoneSensitivity.Value
        blnDataChanged = True
    End Sub

    Private Sub cboSystemMicrophoneSensitivity_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSystemMicrophoneSensitivity.SelectedIndexChanged
        ' Runs for user picks and for the load in RefreshFormData, keeping the trackbar on the
        ' stored value.
        tkbSystemMicrophoneSensitivity.Value = CInt(cboSystemMicrophoneSensitivity.SelectedValue)
    End Sub

End Class
