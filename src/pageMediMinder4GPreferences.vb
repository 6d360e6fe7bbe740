' Shows and edits one customer's device preferences: combo boxes and two numeric text boxes are
' tied to a single row of the page table, keyed by CustomerID. On Load, the product model decides
' which labels and controls appear. Then the option lists are bound, the saved row is read into
' the controls, and the labels of options flagged as changed turn red. Each control's Validated
' event sets a dirty flag, and SaveFormData writes every field back in one UPDATE only when that
' flag is set. The two text boxes accept digits only and are range-checked when focus leaves them.
Imports MideRex.clsMediMinder4G

Public Class pageMediMinder4GPreferences

	Private Const PageTable = "tblMediMinder4G"
	''' <summary>
	''' Dirty flag. ControlValidated sets it, RefreshFormData and SaveFormData clear it, and
	''' UpdateDatabase sets it again after a failed write so a later save retries.
	''' </summary>
	Private blnDataChanged As Boolean
	''' <summary>
	''' RefreshFormData does nothing until Load has set this, so calls made before the page is shown
	''' are ignored.
	''' </summary>
	Private blnFormLoaded As Boolean
	''' <summary>
	''' Shared by both numeric text boxes: it holds the text a box had when it got focus and is
	''' handed to ValidateNumber when that box is validated.
	''' </summary>
	Private strOriginalText As String
	''' <summary>
	''' Filled by FillDataTable in RefreshFormData; only its first row is read.
	''' </summary>
	Dim dtOptions As New DataTable

	Private Sub pageMediMediMinder4GPreferences_Load(sender As Object, e As EventArgs) Handles Me.Load
		' Set first so that the RefreshFormData call further down is not skipped by its own guard.
		blnFormLoaded = True

        ' For the security model the pre-alarm setting is labelled and shown as an entry delay;
        ' every other model gets the pre-alarm wording with the picture hidden.
        Select Case (Globals.cCustomer.ProductModel)
			Case LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                lblPreferencesPreAlarmTime.Text = "Entry Time"
                picEntryDelay.Visible = True
            Case Else
                lblPreferencesPreAlarmTime.Text = "Pre Alarm"
                picEntryDelay.Visible = False
        End Select
        ''''''''''''''''''''
        Select Case (Globals.cCustomer.ProductModel)
		' Only this one product model shows the unit-buttons channel label and combo; for other
		' models both stay hidden, though the combo is still filled, loaded and saved.
		Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco
			lblPreferencesUnitButtonsChannel.Visible = True
			cboPreferencesUnitButtonsChannel.Visible = True
		Case Else
			lblPreferencesUnitButtonsChannel.Visible = False
			cboPreferencesUnitButtonsChannel.Visible = False
		End Select
		''''''''''''''''''''
		FillComboBoxes()
		RefreshFormData()
		CheckChanges()
	End Sub

	''' <summary>
	''' Me.Validate runs validation on the control that has focus, so its Validated event can set
	''' blnDataChanged before the flag is checked.
	''' </summary>
	Public Sub SaveFormData()
		Me.Validate()
		If blnDataChanged = True Then
			blnDataChanged = False
			' Update the database
			UpdateDatabase()
		End If
		' Cleared before the update; UpdateDatabase shows a message and sets it again on
		' failure.
	End Sub

	Private Sub FillComboBoxes()
	' Each list is fetched for the current customer's product model and version, so the same
	' setting can offer different choices on different models.
	setComboDataSource(cboPreferencesUnitButtonsFunction, getOptionsList(ProductOption.PreferencesUnitButtonsFunction, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesUnitButtonsChannel, getOptionsList(ProductOption.PreferencesUnitButtonsChannel, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesExitTime, getOptionsList(ProductOption.PreferencesExitTime, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesPreAlarmTime, getOptionsList(ProductOption.PreferencesPreAlarmTime, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesLockout, getOptionsList(ProductOption.PreferencesLockout, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesInactivtyRestore, getOptionsList(ProductOption.PreferencesInactivityRestore, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesQuite, getOptionsList(ProductOption.PreferencesQuiet, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesReport, getOptionsList(ProductOption.PreferencesReport, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesAnswerCall, getOptionsList(ProductOption.PreferencesAnswerCall, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboPreferencesCallbackMainUnit, getOptionsList(ProductOption.PreferencesCallbackMainUnit, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboPreferencesCallbackPendant, getOptionsList(ProductOption.PreferencesCallbackPendant, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboPreferencesCallbackDetector, getOptionsList(ProductOption.PreferencesCallbackDetector, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboPreferencesCallbackInput, getOptionsList(ProductOption.PreferencesCallbackInput, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboPreferencesPABXTones, getOptionsList(ProductOption.PreferencesPABXTones, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesPhoneRings, getOptionsList(ProductOption.PreferencesPhoneRings, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesCountryDial, getOptionsList(ProductOption.PreferencesCountryDial, cCustomer.ProductModel, cCustomer.Version))
		setComboDataSource(cboPreferencesRemoteOption, getOptionsList(ProductOption.PreferencesRemoteOption, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboPreferencesRemoteUpdate, getOptionsList(ProductOption.PreferencesRemoteUpdate, cCustomer.ProductModel, cCustomer.Version))

    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember name the Value and Key properties of KeyValuePair, so the text
    ''' is shown and the integer key is what SelectedValue reads and writes; both are set before
    ''' DataSource so the binding picks them up.
    ''' </summary>
    Public Sub setComboDataSource(cboComboBox As ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))
		cboComboBox.DisplayMember = "Value"
		cboComboBox.ValueMember = "Key"
		cboComboBox.DataSource = oList
	End Sub


	Public Sub RefreshFormData()
		If blnFormLoaded = False Then Exit Sub ' Don't try to load data if form not loaded yet
								' Load Data from Table
		Dim sSQL As String = "SELECT * from " & Pagetable & " WHERE CustomerID = " & cCustomer.CustomerID.ToString
		If FillDataTable(dtOptions, sSQL) Then
			Try
				' With no matching row, Rows.Item(0) throws; a DBNull column makes CInt throw.
				' Either way the catch below shows the message and the rest of the controls are
				' left unchanged.
				Dim row As DataRow = dtOptions.Rows.Item(0)
					' Each stored integer selects the combo item whose Key matches it.
					cboPreferencesUnitButtonsFunction.SelectedValue = CInt(row.Item("PreferencesUnitButtonsFunction"))
					cboPreferencesUnitButtonsChannel.SelectedValue = CInt(row.Item("PreferencesUnitButtonsChannel"))
					cboPreferencesExitTime.SelectedValue = CInt(row.Item("PreferencesExitTime"))
					cboPreferencesPreAlarmTime.SelectedValue = CInt(row.Item("PreferencesPreAlarmTime"))
					cboPreferencesLockout.SelectedValue = CInt(row.Item("PreferencesLockout"))
					cboPreferencesInactivtyRestore.SelectedValue = CInt(row.Item("PreferencesInactivityRestore"))
					cboPreferencesQuite.SelectedValue = CInt(row.Item("PreferencesQuite"))
					cboPreferencesReport.SelectedValue = CInt(row.Item("PreferencesReport"))
					cboPreferencesAnswerCall.SelectedValue = CInt(row.Item("PreferencesAnswerCall"))

					cboPreferencesCallbackMainUnit.SelectedValue = CInt(row.Item("PreferencesCallbackMainUnit"))
					cboPreferencesCallbackPendant.SelectedValue = CInt(row.Item("PreferencesCallbackPendant"))
					cboPreferencesCallbackDetector.SelectedValue = CInt(row.Item("PreferencesCallbackDetector"))
					cboPreferencesCallbackInput.SelectedValue = CInt(row.Item("PreferencesCallbackInput"))

					cboPreferencesPABXTones.SelectedValue = CInt(row.Item("PreferencesPABXTones"))
					cboPreferencesPhoneRings.SelectedValue = CInt(row.Item("PreferencesPhoneRings"))
					cboPreferencesCountryDial.SelectedValue = CInt(row.Item("PreferencesCountryDial"))
					cboPreferencesRemoteOption.SelectedValue = CInt(row.Item("PreferencesRemoteOption"))

					cboPreferencesRemoteUpdate.SelectedValue = CInt(row.Item("PreferencesRemoteUpdate"))

                    txtPreferencesSupervision.Text = row.Item("PreferencesSupervision").ToString
					txtPreferencesInactivityTimer.Text = row.Item("PreferencesInactivityTimer").ToString

				Catch ex As Exception
					MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
				End Try
			Else
				MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		' Cleared whether or not loading worked, so values just loaded are not counted as user
		' edits.
		blnDataChanged = False
	End Sub

	Private Sub UpdateDatabase()
		' Every field is written on each save, not only the changed ones. Combo values are the
		' integer Keys, and the two text boxes go in unquoted, relying on the digit filter and the
		' range checks for their content.
		If ExecuteSQLUpdateStatement("UPDATE " & Pagetable & " SET " &
									 "PreferencesUnitButtonsFunction = " & cboPreferencesUnitButtonsFunction.SelectedValue.ToString & ", " &
									 "PreferencesUnitButtonsChannel = " & cboPreferencesUnitButtonsChannel.SelectedValue.ToString & ", " &
									 "PreferencesExitTime = " & cboPreferencesExitTime.SelectedValue.ToString & ", " &
									 "PreferencesPreAlarmTime = " & cboPreferencesPreAlarmTime.SelectedValue.ToString & ", " &
									 "PreferencesLockout = " & cboPreferencesLockout.SelectedValue.ToString & ", " &
									 "PreferencesInactivityRestore = " & cboPreferencesInactivtyRestore.SelectedValue.ToString & ", " &
									 "PreferencesQuite = " & cboPreferencesQuite.SelectedValue.ToString & ", " &
									 "PreferencesReport = " & cboPreferencesReport.SelectedValue.ToString & ", " &
									 "PreferencesAnswerCall = " & cboPreferencesAnswerCall.SelectedValue.ToString & ", " &
									 "PreferencesCallbackMainUnit = " & cboPreferencesCallbackMainUnit.SelectedValue.ToString & ", " &
									 "PreferencesCallbackPendant = " & cboPreferencesCallbackPendant.SelectedValue.ToString & ", " &
									 "PreferencesCallbackDetector = " & cboPreferencesCallbackDetector.SelectedValue.ToString & ", " &
									 "PreferencesCallbackInput = " & cboPreferencesCallbackInput.SelectedValue.ToString & ", " &
									 "PreferencesPABXTones = " & cboPreferencesPABXTones.SelectedValue.ToString & ", " &
									 "PreferencesPhoneRings = " & cboPreferencesPhoneRings.SelectedValue.ToString & ", " &
									 "PreferencesCountryDial = " & cboPreferencesCountryDial.SelectedValue.ToString & ", " &
									 "PreferencesRemoteOption = " & cboPreferencesRemoteOption.SelectedValue.ToString & ", " &
									 "PreferencesRemoteUpdate = " & cboPreferencesRemoteUpdate.SelectedValue.ToString & ", " &
									 "PreferencesSupervision = " & txtPreferencesSupervision.Text & ", " &
									 "PreferencesInactivityTimer = " & txtPreferencesInactivityTimer.Text &
									 " WHERE CustomerID = " & cCustomer.CustomerID.ToString) = False Then
			' Setting the flag again means the next SaveFormData call will try the same update
			' once more.
			blnDataChanged = True
			MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
		End If
	End Sub

	Private Sub CheckChanges()
		' Each index from 41 to 60 matches one preference, and a True entry colours that
		' preference's label red; nothing here resets a label to its normal colour.
		Dim aChanges As Boolean() = CheckData.OptionsChanged  ' Load the changes into an array

		If aChanges(41) Then lblPreferencesUnitButtonsFunction.ForeColor = Color.Red
		If aChanges(42) Then lblPreferencesUnitButtonsChannel.ForeColor = Color.Red
		If aChanges(43) Then lblPreferencesExitTime.ForeColor = Color.Red
		If aChanges(44) Then lblPreferencesPreAlarmTime.ForeColor = Color.Red
		If aChanges(45) Then lblPreferencesLockout.ForeColor = Color.Red
		If aChanges(46) Then lblPreferencesSupervision.ForeColor = Color.Red
		If aChanges(47) Then lblPreferencesInactivityTimer.ForeColor = Color.Red
		If aChanges(48) Then lblPreferencesInactivityRestore.ForeColor = Color.Red
		If aChanges(49) Then lblPreferencesQuite.ForeColor = Color.Red
		If aChanges(50) Then lblPreferencesReport.ForeColor = Color.Red
		If aChanges(51) Then lblPreferencesAnswerCall.ForeColor = Color.Red
        If aChanges(52) Then lblPreferencesCallbackMainUnit.ForeColor = Color.Red
        If aChanges(53) Then lblPreferencesCallbackPendant.ForeColor = Color.Red
        If aChanges(54) Then lblPreferencesCallbackDetector.ForeColor = Color.Red
        If aChanges(55) Then lblPreferencesCallbackInput.ForeColor = Color.Red
        If aChanges(56) Then lblPreferencesPABXTones.ForeColor = Color.Red
        If aChanges(57) Then lblPreferencesPhoneRings.ForeColor = Color.Red
		If aChanges(58) Then lblPreferencesCountryDial.ForeColor = Color.Red
		If aChanges(59) Then lblPreferencesRemoteOption.ForeColor = Color.Red
        If aChanges(60) Then lblPreferencesRemoteUpdate.ForeColor = Color.Red
        End Sub

	Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles txtPreferencesInactivityTimer.Enter, txtPreferencesSupervision.Enter
		' Records the text on entry for use by the Validating handlers below.
		strOriginalText = CType(sender, TextBox).Text
	End Sub

	Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPreferencesInactivityTimer.KeyPress, txtPreferencesSupervision.KeyPress
		If e.KeyChar = ChrW(Keys.Return) Then ' catches it and closes form
			' Moving focus to the parent makes the text box lose focus, which fires its Validating
			' and Validated events; Handled stops the Return key going any further.
			CType(sender, TextBox).Parent.Focus()
			e.Handled = True
		ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then ' "Except control."
			e.Handled = True
		End If
	End Sub

	Private Sub txtPreferencesInactivityTimer_TextChanged(sender As Object, e As EventArgs) Handles txtPreferencesInactivityTimer.TextChanged
		Dim value As Integer
		' Empty or non-numeric text becomes -1 and so falls into the Invalid case.
		If Not Integer.TryParse(txtPreferencesInactivityTimer.Text, value) Then
			value = -1
		End If
		' Cases are tried in order. For example, 1 gives "hour", 150 gives "hours", 201 matches
		' its own case first and gives "1 minute", 230 gives "30 minutes", and 300 gives
		' "Invalid".
		Select Case value
			Case 0 : lblPreferencesInactivityUnits.Text = "Disabled"
			Case 1 : lblPreferencesInactivityUnits.Text = "hour"
			Case 2 To 200 : lblPreferencesInactivityUnits.Text = "hours"
			Case 201 : lblPreferencesInactivityUnits.Text = "1 minute"
			Case 201 To 255 : lblPreferencesInactivityUnits.Text = (value - 200).ToString & " minutes"
			Case Is < 0, Is > 255 : lblPreferencesInactivityUnits.Text = "Invalid"
		End Select
	End Sub

	Private Sub txtPreferencesSupervision_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPreferencesSupervision.Validating
		' Supervision must be 0 to 24. A failed check cancels the event, so focus stays in the box
		' and Validated, which sets the dirty flag, does not fire.
		If ValidateNumber(CType(sender, TextBox), 0, 24, "Supervision time can be from 0 to 24 hours. 0 disables the feature.", strOriginalText) = False Then e.Cancel = True
	End Sub

	Private Sub txtPrefInactivityTimer_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPreferencesInactivityTimer.Validating
		' The inactivity timer accepts 0 to 255, matching the unit ranges shown by the TextChanged
		' handler above.
		If ValidateNumber(CType(sender, TextBox), 0, 255, "Hours or Minutes in which an activity signal is expected from each Radio Key and Radio Detector." & vbNewLine &
							 "1-200 = 1-200 hours." & vbNewLine &
							 "201-255 = 1-55 Minutes." & vbNewLine &
							 "0 disables the feature.", strOriginalText) = False Then e.Cancel = True
	End Sub

	Private Sub ControlValidated(sender As Object, e As EventArgs) Handles cboPreferencesUnitButtonsFunction.Validated, cboPreferencesUnitButtonsChannel.Validated, cboPreferencesPreAlarmTime.Validated, cboPreferencesExitTime.Validated, cboPreferencesLockout.Validated, cboPreferencesInactivtyRestore.Validated, cboPreferencesQuite.Validated, cboPreferencesReport.Validated, cboPreferencesAnswerCall.Validated,
		cboPreferencesPABXTones.Validated, cboPreferencesPhoneRings.Validated, cboPreferencesCountryDial.Validated, cboPreferencesRemoteOption.Validated, cboPreferencesCallbackMainUnit.Validated, cboPreferencesCallbackPendant.Validated, cboPreferencesCallbackDetector.Validated, cboPreferencesCallbackInput.Validated,
		cboPreferencesRemoteUpdate.Validated, txtPreferencesInactivityTimer.Validated, txtPreferencesSupervision.Validated
		' Passing validation marks the page dirty even when the value did not change, so
		' SaveFormData writes the whole row.
		blnDataChanged = True
	End Sub


End Class
