''' <summary>
''' Edits one customer's MediMinder 2 preference settings: on load it relabels and hides controls by
''' product model, fills each combo from clsMediMinder2.getOptionsList, and loads the customer's row
''' from tblMediMinder2 into the combos and two numeric text boxes. Combos bind to integer keys, so
''' the lists must be bound before RefreshFormData sets SelectedValue. Any control that passes
''' validation sets the shared blnDataChanged flag, and SaveFormData writes every field back in one
''' UPDATE only when that flag is set. CheckChanges colours the labels red for options that
''' CheckData reports as changed.
''' </summary>
Public Class pageMediMinder2Preferences
    Private Const PageTable As String = "tblMediMinder2"
    ''' <summary>
    ''' Dirty flag shared by ControlValidated (sets it), RefreshFormData and a successful
    ''' UpdateDatabase (clear it), and SaveFormData (reads it).
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Guards RefreshFormData so calls made before the Load event do nothing.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Holds the text a numeric box had on entry; both text boxes share it, which works because
    ''' only the focused box can be validating at a time.
    ''' </summary>
    Dim strOriginalText As String
    ''' <summary>
    ''' Reused on each refresh; FillDataTable fills it and only its first row is read.
    ''' </summary>
    Dim dtOptions As New DataTable

    Private Sub pageMediMediMinder2Preferences_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set first so the RefreshFormData call below is not skipped by its guard.
        blnFormLoaded = True

        ' Only the ContactID variant calls this delay "Entry Time" and shows its picture; every
        ' other model shows "Pre Alarm".
        Select Case Globals.cCustomer.ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID
                lblPreferencesPreAlarmTime.Text = "Entry Time"
                picEntryDelay.Visible = True
            Case Else
                lblPreferencesPreAlarmTime.Text = "Pre Alarm"
                picEntryDelay.Visible = False
        End Select

        ' The channel combo is shown only for the Ademco variant, but it is still filled, loaded
        ' and written back for every model.
        Select Case Globals.cCustomer.ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco
                lblPreferencesUnitButtonsChannel.Visible = True
                cboPreferencesUnitButtonsChannel.Visible = True
            Case Else
                lblPreferencesUnitButtonsChannel.Visible = False
                cboPreferencesUnitButtonsChannel.Visible = False
        End Select

        ' Order matters: combos need their key lists before RefreshFormData can select values by
        ' key, and labels are coloured only after the data is on screen.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()

    End Sub

    'Called when the User clicks to save data changes done on the UI
    Public Sub SaveFormData()

        ' Validate runs validation on the control that still has focus, so its Validated event can
        ' set the dirty flag for the last edit before the flag is checked.
        Me.Validate()
        'If any changes then save the changes
        If blnDataChanged Then
            UpdateDatabase()
        End If

    End Sub

    ''' <summary>
    ''' Each list depends on both the customer's product model and version, so different units may
    ''' offer different choices for the same setting.
    ''' </summary>
    Private Sub FillComboBoxes()

        setComboDataSource(cboPreferencesUnitButtonsFunction, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesUnitButtonsFunction, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesUnitButtonsChannel, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesUnitButtonsChannel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesExitTime, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesExitTime, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesPreAlarmTime, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesPreAlarmTime, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesLockout, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesLockout, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesInactivtyRestore, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesInactivityRestore, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesQuite, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesQuiet, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesPhonePriority, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesPhonePriority, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesAnswerCall, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesAnswerCall, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesCallbackMainUnit, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesCallbackMainUnit, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesCallbackPendant, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesCallbackPendant, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesCallbackDetector, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesCallbackDetector, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesCallbackInput, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesCallbackInput, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesPABXTones, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesPABXTones, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesPhoneRings, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesPhoneRings, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesCountryDial, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesCountryDial, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboPreferencesRemoteAccess, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.PreferencesRemoteAccess, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

    End Sub

    ''' <summary>
    ''' Binds a list of key/text pairs so the combo shows the text while SelectedValue reads and
    ''' writes the integer key that is stored in the table.
    ''' </summary>
    Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))

        With cboComboBox
            .DisplayMember = "Value"
            .ValueMember = "Key"
            ' DataSource is assigned last so the display and value members are in place when
            ' binding happens.
            .DataSource = oList
        End With

    End Sub


    ''' <summary>
    ''' Loads the current customer's row and pushes each column into its control; setting
    ''' SelectedValue in code does not raise Validated, so loading alone does not mark the page
    ''' dirty.
    ''' </summary>
    Sub RefreshFormData()

        Dim strSQL As String
        Dim dtrOptions As DataRow

        If blnFormLoaded = False Then Return

        strSQL = "SELECT * from tblMediMinder2 WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        ' FillDataTable reports success as a Boolean; on False only a message is shown and the
        ' controls keep their previous contents.
        If clsDatabase.FillDataTable(dtOptions, strSQL) Then
            Try
                ' With no row for the customer, Rows(0) throws and the Catch reports it; likewise
                ' a null column makes CInt throw, leaving that control and every later one
                ' unchanged.
                dtrOptions = dtOptions.Rows(0)

                ' A stored key absent from the bound list leaves that combo without a valid
                ' selection rather than raising an error.
                cboPreferencesUnitButtonsFunction.SelectedValue = CInt(dtrOptions.Item("PreferencesUnitButtonsFunction"))
                cboPreferencesUnitButtonsChannel.SelectedValue = CInt(dtrOptions.Item("PreferencesUnitButtonsChannel"))
                cboPreferencesExitTime.SelectedValue = CInt(dtrOptions.Item("PreferencesExitTime"))
                cboPreferencesPreAlarmTime.SelectedValue = CInt(dtrOptions.Item("PreferencesPreAlarmTime"))
                cboPreferencesLockout.SelectedValue = CInt(dtrOptions.Item("PreferencesLockout"))
                cboPreferencesInactivtyRestore.SelectedValue = CInt(dtrOptions.Item("PreferencesInactivityRestore"))
                ' The column is spelled PreferencesQuite while the option list uses
                ' PreferencesQuiet; both spellings are needed as written.
                cboPreferencesQuite.SelectedValue = CInt(dtrOptions.Item("PreferencesQuite"))
                cboPreferencesPhonePriority.SelectedValue = CInt(dtrOptions.Item("PreferencesPhonePriority"))
                cboPreferencesAnswerCall.SelectedValue = CInt(dtrOptions.Item("PreferencesAnswerCall"))
                cboPreferencesCallbackMainUnit.SelectedValue = CInt(dtrOptions.Item("PreferencesCallbackMainUnit"))
                cboPreferencesCallbackPendant.SelectedValue = CInt(dtrOptions.Item("PreferencesCallbackPendant"))
                cboPreferencesCallbackDetector.SelectedValue = CInt(dtrOptions.Item("PreferencesCallbackDetector"))
                cboPreferencesCallbackInput.SelectedValue = CInt(dtrOptions.Item("PreferencesCallbackInput"))
                cboPreferencesPABXTones.SelectedValue = CInt(dtrOptions.Item("PreferencesPABXTones"))
                cboPreferencesPhoneRings.SelectedValue = CInt(dtrOptions.Item("PreferencesPhoneRings"))
                cboPreferencesCountryDial.SelectedValue = CInt(dtrOptions.Item("PreferencesCountryDial"))
                cboPreferencesRemoteAccess.SelectedValue = CInt(dtrOptions.Item("PreferencesRemoteAccess"))

                ' The two free-entry values are shown as text, since they are typed numbers rather
                ' than choices from a list.
                txtPreferencesSupervision.Text = dtrOptions.Item("PreferencesSupervision").ToString
                txtPreferencesInactivityTimer.Text = dtrOptions.Item("PreferencesInactivityTimer").ToString

                dtrOptions = Nothing

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Cleared on every path, including after a load error, so any value written by code here
        ' is not treated as an edit.
        blnDataChanged = False

    End Sub


    ''' <summary>
    ''' Writes every field for the customer in a single statement whether or not it was edited, so
    ''' the row always matches the whole page.
    ''' </summary>
    Private Sub UpdateDatabase()

        ' Each combo needs a selected item, because SelectedValue.ToString is called on every one;
        ' the text boxes are inserted as typed, relying on the KeyPress filter and the Validating
        ' range checks to keep them numeric.
        If Not clsDatabase.ExecuteSQLUpdateStatement( _
        "UPDATE tblMediMinder2 SET " & _
        "PreferencesUnitButtonsFunction = " & cboPreferencesUnitButtonsFunction.SelectedValue.ToString & ", " & _
        "PreferencesUnitButtonsChannel = " & cboPreferencesUnitButtonsChannel.SelectedValue.ToString & ", " & _
        "PreferencesExitTime = " & cboPreferencesExitTime.SelectedValue.ToString & ", " & _
        "PreferencesPreAlarmTime = " & cboPreferencesPreAlarmTime.SelectedValue.ToString & ", " & _
        "PreferencesLockout = " & cboPreferencesLockout.SelectedValue.ToString & ", " & _
        "PreferencesInactivityRestore = " & cboPreferencesInactivtyRestore.SelectedValue.ToString & ", " & _
        "PreferencesQuite = " & cboPreferencesQuite.SelectedValue.ToString & ", " & _
        "PreferencesPhonePriority = " & cboPreferencesPhonePriority.SelectedValue.ToString & ", " & _
        "PreferencesAnswerCall = " & cboPreferencesAnswerCall.SelectedValue.ToString & ", " & _
        "PreferencesCallbackMainUnit = " & cboPreferencesCallbackMainUnit.SelectedValue.ToString & ", " & _
        "PreferencesCallbackPendant = " & cboPreferencesCallbackPendant.SelectedValue.ToString & ", " & _
        "PreferencesCallbackDetector = " & cboPreferencesCallbackDetector.SelectedValue.ToString & ", " & _
        "PreferencesCallbackInput = " & cboPreferencesCallbackInput.SelectedValue.ToString & ", " & _
        "PreferencesPABXTones = " & cboPreferencesPABXTones.SelectedValue.ToString & ", " & _
        "PreferencesPhoneRings = " & cboPreferencesPhoneRings.SelectedValue.ToString & ", " & _
        "PreferencesCountryDial = " & cboPreferencesCountryDial.SelectedValue.ToString & ", " & _
        "PreferencesRemoteAccess = " & cboPreferencesRemoteAccess.SelectedValue.ToString & ", " & _
        "PreferencesSupervision = " & txtPreferencesSupervision.Text & ", " & _
        "PreferencesInactivityTimer = " & txtPreferencesInactivityTimer.Text & _
        " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString) Then
            ' On failure the dirty flag stays set, so a later SaveFormData call tries the update
            ' again.
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        Else
            'Clear the dirty flag since changes have been saved
            blnDataChanged = False
        End If


    End Sub

    ''' <summary>
    ''' CheckData.OptionsChanged must return at least 64 entries, since indices 45 to 63 are read;
    ''' the supervision and inactivity timer entries (50, 51) sit between lockout and inactivity
    ''' restore, not in combo order.
    ''' </summary>
    Private Sub CheckChanges()
        Dim blnChanges() As Boolean
        blnChanges = CheckData.OptionsChanged

        ' Labels are only ever turned red here; nothing in this class sets them back.
        If blnChanges(45) Then lblPreferencesUnitButtonsFunction.ForeColor = Color.Red
        If blnChanges(46) Then lblPreferencesUnitButtonsChannel.ForeColor = Color.Red
        If blnChanges(47) Then lblPreferencesExitTime.ForeColor = Color.Red
        If blnChanges(48) Then lblPreferencesPreAlarmTime.ForeColor = Color.Red
        If blnChanges(49) Then lblPreferencesLockout.ForeColor = Color.Red
        If blnChanges(50) Then lblPreferencesSupervision.ForeColor = Color.Red
        If blnChanges(51) Then lblPreferencesInactivityTimer.ForeColor = Color.Red
        If blnChanges(52) Then lblPreferencesInactivityRestore.ForeColor = Color.Red
        If blnChanges(53) Then lblPreferencesQuite.ForeColor = Color.Red
        If blnChanges(54) Then lblPreferencesPhonePriority.ForeColor = Color.Red
        If blnChanges(55) Then lblPreferencesAnswerCall.ForeColor = Color.Red
        If blnChanges(56) Then lblPreferencesCallbackMainUnit.ForeColor = Color.Red
        If blnChanges(57) Then lblPreferencesCallbackPendant.ForeColor = Color.Red
        If blnChanges(58) Then lblPreferencesCallbackDetector.ForeColor = Color.Red
        If blnChanges(59) Then lblPreferencesCallbackInput.ForeColor = Color.Red
        If blnChanges(60) Then lblPreferencesPABXTones.ForeColor = Color.Red
        If blnChanges(61) Then lblPreferencesPhoneRings.ForeColor = Color.Red
        If blnChanges(62) Then lblPreferencesCountryDial.ForeColor = Color.Red
        If blnChanges(63) Then lblPreferencesRemoteAccess.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Runs on Enter, before any typing, so the saved text is the value the box had when focus
    ''' arrived.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreferencesSupervision.Enter, txtPreferencesInactivityTimer.Enter
        'store original value in case validation fails
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Key filtering only blocks typed characters; range limits are enforced by the Validating
    ''' handlers below.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPreferencesSupervision.KeyPress, txtPreferencesInactivityTimer.KeyPress
        'Receives all key presses for both text boxes but only allows numeric values
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            'When user presses enter key then move to the next available control
            CType(sender, TextBox).Parent.Focus()
            'set Handled to True, Because when the user presses enter key it stuffs an extra char in
            'the textbox
            e.Handled = True
        ElseIf Char.IsDigit(e.KeyChar) OrElse e.KeyChar < Microsoft.VisualBasic.ChrW(Keys.Space) Then
            'e.KeyChar < Keys.Space handles all control keys eg.
            ' ENTER, ESC, TAB, BACKSPACE, CTRL+C, CTRL+V
            'Don't change Handled as both these values would be false;
        Else
            'set Handled to True so that char pressed is ignored,
            'ie. not welcome here or not valid
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the unit for the typed value: 0 gives "Disabled", 1 gives "hour", 2 to 200 give
    ''' "hours", 201 gives "1 minute", and 202 to 255 count minutes from 200, so 230 shows "30
    ''' minutes".
    ''' </summary>
    Private Sub txtPreferencesInactivityTimer_TextChanged(sender As Object, e As EventArgs) Handles txtPreferencesInactivityTimer.TextChanged
        Dim intHours As Integer

        ' Text that does not parse, such as an empty box, becomes -1 so it falls through to
        ' "Invalid".
        If Not Integer.TryParse(txtPreferencesInactivityTimer.Text, intHours) Then intHours = -1

        ' Cases are tested top down, so 201 is caught by its own case before the 201 To 255 range;
        ' anything below 0 or above 255, such as 300, reaches Case Else.
        Select Case intHours
            Case 0
                lblPreferencesInactivityUnits.Text = "Disabled"
            Case 1
                lblPreferencesInactivityUnits.Text = "hour"
            Case 2 To 200
                lblPreferencesInactivityUnits.Text = "hours"
            Case 201
                lblPreferencesInactivityUnits.Text = "1 minute"
            Case 201 To 255
                lblPreferencesInactivityUnits.Text = (intHours - 200).ToString & " minutes"
            Case 0 To 255
            Case Else
                lblPreferencesInactivityUnits.Text = "Invalid"
        End Select
    End Sub

    ''' <summary>
    ''' Allows 0 to 24; cancelling keeps focus in the box, and the text captured on Enter is passed
    ''' along with the message.
    ''' </summary>
    Private Sub txtPreferencesSupervision_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPreferencesSupervision.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 24, "Supervision time can be from 0 to 24 hours. 0 disables the feature.", strOriginalText) Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Allows 0 to 255, matching the hour and minute encoding that the units label decodes as the
    ''' value is typed.
    ''' </summary>
    Private Sub txtPrefInactivityTimer_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPreferencesInactivityTimer.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Hours or Minutes in which an activity signal is expected from each Radio Key and Radio Detector." & ControlChars.NewLine & _
        "1-200 = 1-200 hours." & ControlChars.NewLine & "201-255 = 1-55 Minutes." & ControlChars.NewLine & "0 disables the feature.", strOriginalText) Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Fires only after a control's Validating succeeded, so a value rejected by the range checks
    ''' never marks the page dirty; leaving any listed control after validation sets the flag, even
    ''' if its value did not change.
    ''' </summary>
    Private Sub ControlValidated(sender As Object, e As System.EventArgs) Handles cboPreferencesPhoneRings.Validated, cboPreferencesAnswerCall.Validated, cboPreferencesExitTime.Validated, cboPreferencesPreAlarmTime.Validated, cboPreferencesRemoteAccess.Validated, cboPreferencesCountryDial.Validated, txtPreferencesInactivityTimer.Validated, txtPreferencesSupervision.Validated, cboPreferencesUnitButtonsFunction.Validated, cboPreferencesPhonePriority.Validated, cboPreferencesUnitButtonsChannel.Validated, cboPreferencesPABXTones.Validated, cboPreferencesLockout.Validated, cboPreferencesQuite.Validated, cboPreferencesInactivtyRestore.Validated, cboPreferencesCallbackInput.Validated, cboPreferencesCallbackDetector.Validated, cboPreferencesCallbackPendant.Validated, cboPreferencesCallbackMainUnit.Validated
        blnDataChanged = True
    End Sub
End Class
