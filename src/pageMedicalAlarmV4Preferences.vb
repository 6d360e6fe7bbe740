' Edits one customer's alarm preference options on a page that reads and writes a single row of
' the preferences table, keyed by the current customer ID. On load the page adjusts captions and
' visibility for the product model, fills every combo box with that model's choices, copies the
' stored row into the controls, and then colours the captions of options that CheckData reports as
' changed. Leaving a control after successful validation marks the page dirty. SaveFormData writes
' every control back in one UPDATE only when that flag is set, and RefreshFormData reloads the row
' and clears the flag. The two numeric text boxes take digits only and are range-checked before
' focus can leave them.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class pageMedicalAlarmV4Preferences
    ''' <summary>
    ''' One table name is used by both the SELECT in RefreshFormData and the UPDATE in
    ''' UpdateDatabase, so both always address the same row layout.
    ''' </summary>
    Const PageTable As String = "tblMedicalAlarmV4Preferences"
    ''' <summary>
    ''' Dirty flag for the page. ControlValidated sets it, RefreshFormData and SaveFormData clear
    ''' it, and a failed UpdateDatabase sets it again.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Stays False until the Load handler runs, so an outside call to RefreshFormData before the
    ''' page is loaded does nothing.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Shared by both numeric text boxes: it holds the text of whichever box was entered last, and
    ''' that text is passed to the range check.
    ''' </summary>
    Dim strOriginalText As String
    ''' <summary>
    ''' Kept as a field and refilled on every refresh. Only its first row is read.
    ''' </summary>
    Dim dtOptions As New DataTable

    Private Sub pageMedicalAlarmV4Preferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must be set before RefreshFormData is called below, or the refresh would skip its whole
        ' body and leave the controls empty.
        blnFormLoaded = True

        'If this is the security product, change the label
        If clsMedicalAlarmV4.IsSecurity(cCustomer.ProductModel) Then
            lblPreferencesPreAlarmTime.Text = "Entry Time"
            picEntryDelay.Visible = True
        Else
            lblPreferencesPreAlarmTime.Text = "Pre Alarm"
            picEntryDelay.Visible = False
        End If


        'Only show the unit buttons channel for Ademco
        If clsMedicalAlarmV4.IsAdemco(cCustomer.ProductModel) Then
            lblPreferencesUnitButtonsChannel.Visible = True
            cboPreferencesUnitButtonsChannel.Visible = True
        Else
            lblPreferencesUnitButtonsChannel.Visible = False
            cboPreferencesUnitButtonsChannel.Visible = False
        End If


        ' The combo boxes must hold their items before RefreshFormData runs, because FindComboItem
        ' can only select an item that is already in the list.
        FillComboBoxes()

        ' Loading the stored values also clears the dirty flag, so merely opening the page never
        ' causes a save.
        RefreshFormData()
        ' Runs after the refresh and only recolours captions. It does not change any value.
        CheckChanges()

    End Sub
    Public Sub SaveFormData()
        ' Validate makes the control that is still being edited finish validation first. Its
        ' Validated event can then set the dirty flag before the flag is tested below.
        Me.Validate()

        If blnDataChanged = True Then
            blnDataChanged = False
            UpdateDatabase()
        End If
        ' The flag is cleared before UpdateDatabase, which sets it again if the update fails.
    End Sub

    Private Sub FillComboBoxes()
        ' AddRange appends rather than replaces, so this method relies on being called once per
        ' page, which it is, from Load. The items must be ListItemNumeric, because UpdateDatabase
        ' casts each SelectedItem to that type.
        Me.cboPreferencesUnitButtons.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesUnitButtons, cCustomer.ProductModel))
        ' Filled and later saved even when the Load handler hides this combo box for non-Ademco
        ' models, so its stored value is still written back.
        Me.cboPreferencesUnitButtonsChannel.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesUnitButtonsChannel, cCustomer.ProductModel))
        Me.cboPreferencesExitTime.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesExitTime, cCustomer.ProductModel))
        Me.cboPreferencesPreAlarmTime.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesPreAlarmTime, cCustomer.ProductModel))
        Me.cboPreferencesLockout.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesLockout, cCustomer.ProductModel))
        Me.cboPreferencesPhonePriority.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesPhonePriority, cCustomer.ProductModel))
        Me.cboPreferencesAnswerCall.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesAnswerCall, cCustomer.ProductModel))
        Me.cboPreferencesPABXTones.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesPABXTones, cCustomer.ProductModel))
        Me.cboPreferencesPhoneRings.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesPhoneRings, cCustomer.ProductModel))
        Me.cboPreferencesCountryDial.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesCountryDial, cCustomer.ProductModel))
        Me.cboPreferencesRemoteAccess.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesRemoteAccess, cCustomer.ProductModel))
        Me.cboPreferencesRS232BaudRate.Items.AddRange(clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.PreferencesRS232BaudRate, cCustomer.ProductModel))
    End Sub

    Public Sub RefreshFormData()
        'This task will refer back to the class behind, and will refresh the displayed records
        'from the database, as it may have been updated after a Program or Save database task

        If blnFormLoaded = True Then
            ' Selects the single preferences row for the current customer by concatenating the
            ' numeric CustomerID into the statement.
            Dim strSQL As String = "SELECT * from " & PageTable & " WHERE CustomerID = " & cCustomer.CustomerID.ToString
            ' FillDataTable reports success as a Boolean. On False only the error box below is
            ' shown and the controls keep their previous contents.
            If clsDatabase.FillDataTable(dtOptions, strSQL) Then
                Try
                    ' Assumes the query returned at least one row. With zero rows, Rows(0) throws,
                    ' and the Catch below shows that message instead.
                    With dtOptions.Rows(0)
                        ' Each stored number is matched to a list item by FindComboItem. A DBNull
                        ' in any column makes CInt or CBool throw, and every control after that
                        ' line is left unchanged.
                        ListItems.FindComboItem(cboPreferencesUnitButtons, CInt(.Item("PreferencesUnitButtons")))
                        ListItems.FindComboItem(cboPreferencesUnitButtonsChannel, CInt(.Item("PreferencesUnitButtonsChannel")))
                        ListItems.FindComboItem(cboPreferencesExitTime, CInt(.Item("PreferencesExitTime")))
                        ListItems.FindComboItem(cboPreferencesPreAlarmTime, CInt(.Item("PreferencesPreAlarmTime")))
                        ListItems.FindComboItem(cboPreferencesLockout, CInt(.Item("PreferencesLockout")))
                        ListItems.FindComboItem(cboPreferencesPhonePriority, CInt(.Item("PreferencesPhonePriority")))
                        ListItems.FindComboItem(cboPreferencesAnswerCall, CInt(.Item("PreferencesAnswerCall")))
                        ListItems.FindComboItem(cboPreferencesPABXTones, CInt(.Item("PreferencesPABXTones")))
                        ListItems.FindComboItem(cboPreferencesPhoneRings, CInt(.Item("PreferencesPhoneRings")))
                        ListItems.FindComboItem(cboPreferencesCountryDial, CInt(.Item("PreferencesCountryDial")))
                        ListItems.FindComboItem(cboPreferencesRemoteAccess, CInt(.Item("PreferencesRemoteAccess")))
                        ListItems.FindComboItem(cboPreferencesRS232BaudRate, CInt(.Item("PreferencesRS232BaudRate")))

                        ' The text boxes show the raw stored value. Setting Text here raises
                        ' TextChanged, so the inactivity units caption is updated as well.
                        txtPreferencesSupervision.Text = .Item("PreferencesSupervision").ToString
                        txtPreferencesInactivityTimer.Text = .Item("PreferencesInactivityTimer").ToString

                        ' CBool turns the stored bit into the check state. Setting Checked from
                        ' code does not raise Validated, so these assignments do not mark the page
                        ' dirty.
                        chkPreferencesCallbackPendant1.Checked = CBool(.Item("PreferencesCallbackPendant1"))
                        chkPreferencesCallbackPendant2.Checked = CBool(.Item("PreferencesCallbackPendant2"))
                        chkPreferencesCallbackPendant3.Checked = CBool(.Item("PreferencesCallbackPendant3"))
                        chkPreferencesCallbackPendant4.Checked = CBool(.Item("PreferencesCallbackPendant4"))
                        chkPreferencesCallbackPendant5.Checked = CBool(.Item("PreferencesCallbackPendant5"))
                        chkPreferencesCallbackPendant6.Checked = CBool(.Item("PreferencesCallbackPendant6"))
                        chkPreferencesCallbackPendant7.Checked = CBool(.Item("PreferencesCallbackPendant7"))
                        chkPreferencesCallbackPendant8.Checked = CBool(.Item("PreferencesCallbackPendant8"))

                        chkPreferencesCallbackDevice1.Checked = CBool(.Item("PreferencesCallbackDevice1"))
                        chkPreferencesCallbackDevice2.Checked = CBool(.Item("PreferencesCallbackDevice2"))
                        chkPreferencesCallbackDevice3.Checked = CBool(.Item("PreferencesCallbackDevice3"))
                        chkPreferencesCallbackDevice4.Checked = CBool(.Item("PreferencesCallbackDevice4"))
                        chkPreferencesCallbackDevice5.Checked = CBool(.Item("PreferencesCallbackDevice5"))
                        chkPreferencesCallbackDevice6.Checked = CBool(.Item("PreferencesCallbackDevice6"))
                        chkPreferencesCallbackDevice7.Checked = CBool(.Item("PreferencesCallbackDevice7"))
                        chkPreferencesCallbackDevice8.Checked = CBool(.Item("PreferencesCallbackDevice8"))

                        chkPreferencesCallbackInput1.Checked = CBool(.Item("PreferencesCallbackInput1"))
                        chkPreferencesCallbackInput2.Checked = CBool(.Item("PreferencesCallbackInput2"))
                        chkPreferencesCallbackInput3.Checked = CBool(.Item("PreferencesCallbackInput3"))
                        chkPreferencesCallbackInput4.Checked = CBool(.Item("PreferencesCallbackInput4"))

                        ' The column is PreferencesCallbackMainUnit, while the control name is
                        ' spelled chkPreferencesCallbackManiUnit.
                        chkPreferencesCallbackManiUnit.Checked = CBool(.Item("PreferencesCallbackMainUnit"))

                    End With
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Cleared even after a load error, so a failed refresh is not followed by a save of
            ' stale control values.
            blnDataChanged = False
        End If
    End Sub

    Private Sub UpdateDatabase()
        ' Builds one UPDATE covering every option on the page, so a single save rewrites the whole
        ' row, changed or not. If a combo box has no selection, CType yields Nothing and reading
        ' .Value throws. Nothing in this method catches that.
        Dim strSQL As String = "UPDATE " & PageTable & " SET " & _
                    "PreferencesUnitButtons = " & CType(cboPreferencesUnitButtons.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesUnitButtonsChannel = " & CType(cboPreferencesUnitButtonsChannel.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesExitTime = " & CType(cboPreferencesExitTime.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesPreAlarmTime = " & CType(cboPreferencesPreAlarmTime.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesPhonePriority = " & CType(cboPreferencesPhonePriority.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesAnswerCall = " & CType(cboPreferencesAnswerCall.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesPhoneRings = " & CType(cboPreferencesPhoneRings.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesCountryDial = " & CType(cboPreferencesCountryDial.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesRemoteAccess = " & CType(cboPreferencesRemoteAccess.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesLockout = " & CType(cboPreferencesLockout.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesPABXTones = " & CType(cboPreferencesPABXTones.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesRS232BaudRate = " & CType(cboPreferencesRS232BaudRate.SelectedItem, ListItemNumeric).Value.ToString & ", " & _
                    "PreferencesSupervision = " & txtPreferencesSupervision.Text & ", " & _
                    "PreferencesInactivityTimer = " & txtPreferencesInactivityTimer.Text & ", " & _
                    "PreferencesCallbackPendant1 = " & chkPreferencesCallbackPendant1.Checked.ToString & ", " & _
                    "PreferencesCallbackPendant2 = " & chkPreferencesCallbackPendant2.Checked.ToString & ", " & _
                    "PreferencesCallbackPendant3 = " & chkPreferencesCallbackPendant3.Checked.ToString & ", " & _
                    "PreferencesCallbackPendant4 = " & chkPreferencesCallbackPendant4.Checked.ToString & ", " & _
                    "PreferencesCallbackPendant5 = " & chkPreferencesCallbackPendant5.Checked.ToString & ", " & _
                    "PreferencesCallbackPendant6 = " & chkPreferencesCallbackPendant6.Checked.ToString & ", " & _
                    "PreferencesCallbackPendant7 = " & chkPreferencesCallbackPendant7.Checked.ToString & ", " & _
                    "PreferencesCallbackPendant8 = " & chkPreferencesCallbackPendant8.Checked.ToString & ", " & _
                    "PreferencesCallbackDevice1 = " & chkPreferencesCallbackDevice1.Checked.ToString & ", " & _
                    "PreferencesCallbackDevice2 = " & chkPreferencesCallbackDevice2.Checked.ToString & ", " & _
                    "PreferencesCallbackDevice3 = " & chkPreferencesCallbackDevice3.Checked.ToString & ", " & _
                    "PreferencesCallbackDevice4 = " & chkPreferencesCallbackDevice4.Checked.ToString & ", " & _
                    "PreferencesCallbackDevice5 = " & chkPreferencesCallbackDevice5.Checked.ToString & ", " & _
                    "PreferencesCallbackDevice6 = " & chkPreferencesCallbackDevice6.Checked.ToString & ", " & _
                    "PreferencesCallbackDevice7 = " & chkPreferencesCallbackDevice7.Checked.ToString & ", " & _
                    "PreferencesCallbackDevice8 = " & chkPreferencesCallbackDevice8.Checked.ToString & ", " & _
                    "PreferencesCallbackInput1 = " & chkPreferencesCallbackInput1.Checked.ToString & ", " & _
                    "PreferencesCallbackInput2 = " & chkPreferencesCallbackInput2.Checked.ToString & ", " & _
                    "PreferencesCallbackInput3 = " & chkPreferencesCallbackInput3.Checked.ToString & ", " & _
                    "PreferencesCallbackInput4 = " & chkPreferencesCallbackInput4.Checked.ToString & ", " & _
                    "PreferencesCallbackMainUnit = " & chkPreferencesCallbackManiUnit.Checked.ToString & " " & _
                    "WHERE CustomerID = " & cCustomer.CustomerID.ToString

        ' On failure this message is shown and the page is marked dirty again, so the next save
        ' retries the write. The form values are left as they are.
        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            ' Only the dirty flag is set again. dtOptions is not refreshed, so it still holds the
            ' values from the last load.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    Private Sub CheckChanges()
        ' The array comes from CheckData and is indexed directly. It must have at least 106
        ' elements, or the last lookups below throw IndexOutOfRangeException.
        Dim OptionsChanged() As Boolean = CheckData.OptionsChanged

        ' Each index is tied to exactly one caption or check box, and the lines do not depend on
        ' each other's order. Colours are only ever set to red and never reset, so a caption stays
        ' red for the life of the page.
        If OptionsChanged(70) = True Then lblPreferencesUnitButtons.ForeColor = Color.Red
        If OptionsChanged(71) = True Then lblPreferencesUnitButtonsChannel.ForeColor = Color.Red
        If OptionsChanged(72) = True Then lblPreferencesExitTime.ForeColor = Color.Red
        If OptionsChanged(73) = True Then lblPreferencesPreAlarmTime.ForeColor = Color.Red
        If OptionsChanged(77) = True Then lblPreferencesPhonePriority.ForeColor = Color.Red
        If OptionsChanged(78) = True Then lblPreferencesAnswerCall.ForeColor = Color.Red
        If OptionsChanged(79) = True Then lblPreferencesPhoneRings.ForeColor = Color.Red
        If OptionsChanged(80) = True Then lblPreferencesCountryDial.ForeColor = Color.Red
        If OptionsChanged(81) = True Then lblPreferencesRemoteAccess.ForeColor = Color.Red
        ' The two text box options use their separate caption labels, while the callback options
        ' below colour the check boxes themselves, since those carry their own text.
        If OptionsChanged(74) = True Then lblPreferencesSupervision.ForeColor = Color.Red
        If OptionsChanged(75) = True Then lblPreferencesInactivityTimer.ForeColor = Color.Red
        If OptionsChanged(82) = True Then lblPreferencesLockout.ForeColor = Color.Red
        If OptionsChanged(83) = True Then lblPreferencesPABXTones.ForeColor = Color.Red
        If OptionsChanged(105) = True Then lblPreferencesRS232BaudRate.ForeColor = Color.Red
        If OptionsChanged(84) = True Then chkPreferencesCallbackPendant1.ForeColor = Color.Red
        If OptionsChanged(85) = True Then chkPreferencesCallbackPendant2.ForeColor = Color.Red
        If OptionsChanged(86) = True Then chkPreferencesCallbackPendant3.ForeColor = Color.Red
        If OptionsChanged(87) = True Then chkPreferencesCallbackPendant4.ForeColor = Color.Red
        If OptionsChanged(88) = True Then chkPreferencesCallbackPendant5.ForeColor = Color.Red
        If OptionsChanged(89) = True Then chkPreferencesCallbackPendant6.ForeColor = Color.Red
        If OptionsChanged(90) = True Then chkPreferencesCallbackPendant7.ForeColor = Color.Red
        If OptionsChanged(91) = True Then chkPreferencesCallbackPendant8.ForeColor = Color.Red
        If OptionsChanged(92) = True Then chkPreferencesCallbackDevice1.ForeColor = Color.Red
        If OptionsChanged(93) = True Then chkPreferencesCallbackDevice2.ForeColor = Color.Red
        If OptionsChanged(94) = True Then chkPreferencesCallbackDevice3.ForeColor = Color.Red
        If OptionsChanged(95) = True Then chkPreferencesCallbackDevice4.ForeColor = Color.Red
        If OptionsChanged(96) = True Then chkPreferencesCallbackDevice5.ForeColor = Color.Red
        If OptionsChanged(97) = True Then chkPreferencesCallbackDevice6.ForeColor = Color.Red
        If OptionsChanged(98) = True Then chkPreferencesCallbackDevice7.ForeColor = Color.Red
        If OptionsChanged(99) = True Then chkPreferencesCallbackDevice8.ForeColor = Color.Red
        If OptionsChanged(100) = True Then chkPreferencesCallbackInput1.ForeColor = Color.Red
        If OptionsChanged(101) = True Then chkPreferencesCallbackInput2.ForeColor = Color.Red
        If OptionsChanged(102) = True Then chkPreferencesCallbackInput3.ForeColor = Color.Red
        If OptionsChanged(103) = True Then chkPreferencesCallbackInput4.ForeColor = Color.Red
        If OptionsChanged(104) = True Then chkPreferencesCallbackManiUnit.ForeColor = Color.Red
    End Sub

#Region " Data Validation Changed/Enter Subroutines"
    ''' <summary>
    ''' Runs on Enter for both numeric boxes, so the saved text always belongs to the box about to
    ''' be validated.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreferencesSupervision.Enter, txtPreferencesInactivityTimer.Enter
        'This saves the current value in a local "strOriginalText" so that it may be checked
        'in the Validating routine

        strOriginalText = CType(sender, TextBox).Text
    End Sub
    ''' <summary>
    ''' Shared key filter for both numeric boxes. Enter moves focus to the parent, which starts
    ''' validation as if the user had tabbed away. Any printable character that is not a digit is
    ''' swallowed.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPreferencesInactivityTimer.KeyPress, txtPreferencesSupervision.KeyPress
        ' Handled is set after the focus move so the Enter key itself is not processed further by
        ' the text box.
        If e.KeyChar = vbCr Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Char.IsDigit(e.KeyChar) = False AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtPreferencesInactivityTimer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreferencesInactivityTimer.TextChanged
        Dim value As Integer
        ' Empty or unparsable text becomes -1, which falls through to "Invalid" below.
        If Not Integer.TryParse(txtPreferencesInactivityTimer.Text, value) Then
            value = -1
        End If
        ' Cases are tried in order, so 201 matches "1 minute" before the range case can. Worked
        ' values: 0 gives "Disabled", 1 gives "hour", 150 gives "hours", 230 gives "30 minutes",
        ' and 256 or -1 gives "Invalid".
        Select Case value
            Case 0
                lblPreferencesInactivityUnits.Text = "Disabled"
            Case 1
                lblPreferencesInactivityUnits.Text = "hour"
            Case 2 To 200
                lblPreferencesInactivityUnits.Text = "hours"
            Case 201
                lblPreferencesInactivityUnits.Text = "1 minute"
            Case 201 To 255
                ' Subtracting 200 turns the stored code into minutes, for example 255 becomes 55
                ' minutes.
                lblPreferencesInactivityUnits.Text = (value - 200).ToString & " minutes"
            Case Else
                lblPreferencesInactivityUnits.Text = "Invalid"
        End Select
    End Sub
    Private Sub txtPreferencesSupervision_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPreferencesSupervision.Validating
        ' Accepts 0 to 24 and also passes the text captured on Enter. Cancelling keeps focus in
        ' the box and suppresses Validated, so an out-of-range entry never sets the dirty flag.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 24, "Supervision time can be from 0 to 24 hours. 0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtPrefInactivityTimer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPreferencesInactivityTimer.Validating

        ' Accepts the full 0 to 255 range because the value encodes both units, as the message
        ' spells out and as the TextChanged caption shows.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Hours or Minutes in which an activity signal is expected from each Radio Key and Radio Detector." & vbCrLf & _
                                                                                                              "1-200 = 1-200 hours." & vbCrLf & _
                                                                                                              "201-255 = 1-55 Minutes." & vbCrLf & _
                                                                                                              "0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Validated fires whenever focus leaves one of these controls after validation succeeds, even
    ''' if the value is unchanged. So simply tabbing through a control also marks the page for
    ''' saving.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPreferencesUnitButtons.Validated, cboPreferencesUnitButtonsChannel.Validated, cboPreferencesExitTime.Validated, cboPreferencesPreAlarmTime.Validated, cboPreferencesLockout.Validated, cboPreferencesAnswerCall.Validated, cboPreferencesPABXTones.Validated, cboPreferencesPhonePriority.Validated, cboPreferencesPhoneRings.Validated, cboPreferencesCountryDial.Validated, cboPreferencesRemoteAccess.Validated, cboPreferencesRS232BaudRate.Validated, txtPreferencesSupervision.Validated, txtPreferencesInactivityTimer.Validated, chkPreferencesCallbackPendant1.Validated, chkPreferencesCallbackPendant2.Validated, chkPreferencesCallbackPendant3.Validated, chkPreferencesCallbackPendant4.Validated, chkPreferencesCallbackPendant5.Validated, chkPreferencesCallbackPendant6.Validated, chkPreferencesCallbackPendant7.Validated, chkPreferencesCallbackPendant8.Validated, chkPreferencesCallbackDevice1.Validated, chkPreferencesCallbackDevice2.Validated, chkPreferencesCallbackDevice3.Validated, chkPreferencesCallbackDevice4.Validated, chkPreferencesCallbackDevice5.Validated, chkPreferencesCallbackDevice6.Validated, chkPreferencesCallbackDevice7.Validated, chkPreferencesCallbackDevice8.Validated, chkPreferencesCallbackInput1.Validated, chkPreferencesCallbackInput2.Validated, chkPreferencesCallbackInput3.Validated, chkPreferencesCallbackInput4.Validated, chkPreferencesCallbackManiUnit.Validated
        'This sets the "Data Changed" flag when a list box, combo box or check box is changed.
        blnDataChanged = True
    End Sub

#End Region

End Class
