' A Windows Forms page that loads, shows and saves one customer's device preferences from the
' tblMediMinder row keyed by CustomerID. On load it relabels or hides fields by product model,
' binds each combo box to an integer-keyed option list for the customer's model and version,
' copies the stored row into the controls, then turns labels red where CheckData.OptionsChanged
' flags them. Each Validated event on an input sets a shared dirty flag, and SaveFormData writes
' every field back in one UPDATE only while that flag is set. The lists must be bound before
' values are selected by key, and nothing refreshes until Load has run.
Imports System.ComponentModel
Public Class pageMediMinderPreferences
    'Private variables
    Private Const PageTable As String = "tblMediMinder"
    ''' <summary>
    ''' Dirty flag. ControlValidated sets it, RefreshFormData and SaveFormData clear it, and a
    ''' failed UPDATE sets it again.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Set only in the Load handler, so calls to RefreshFormData made before the page has loaded do
    ''' nothing.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Text of whichever numeric box was entered last. It is handed to ValidateNumber with that
    ''' box's range; the two boxes share this one field.
    ''' </summary>
    Dim strOriginalText As String
    ''' <summary>
    ''' Holds the customer's row as read by RefreshFormData; only row 0 is ever used.
    ''' </summary>
    Dim dtOptions As New DataTable

    Private Sub pageMediMediMinderPreferences_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Must be set before RefreshFormData runs below, or its guard would skip the initial load.
        blnFormLoaded = True
        'Set text for field based on customer
        Select Case Globals.cCustomer.ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinderContactID, LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                lblPreferencesPreAlarmTime.Text = "Entry Time"
                picEntryDelay.Visible = True

            Case Else
                lblPreferencesPreAlarmTime.Text = "Pre Alarm"
                picEntryDelay.Visible = False
        End Select

        ' The unit buttons channel is shown only for the two Ademco models. The combo is still
        ' filled and its value is still written by UpdateDatabase for every model.
        Select Case Globals.cCustomer.ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinderAdemco, LorroTix.ProductModels.ZensavioMediGuardian_Ademco
                lblPreferencesUnitButtonsChannel.Visible = True
                cboPreferencesUnitButtonsChannel.Visible = True

            Case Else
                lblPreferencesUnitButtonsChannel.Visible = False
                cboPreferencesUnitButtonsChannel.Visible = False


        End Select


        ' The order matters: the lists are bound first so that SelectedValue can match their keys,
        ' the stored values are loaded next, and changed labels are marked last.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()

    End Sub

    Public Sub SaveFormData()
        ' Validate raises Validating and Validated on the focused control, so a field still being
        ' edited sets blnDataChanged before the check below.
        Me.Validate()
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
        ' Cleared before the update and set again only if it fails, so a second save with no
        ' edits in between writes nothing after a successful save.
    End Sub

    ''' <summary>
    ''' Each list is fetched per option using the customer's product model and version, so the
    ''' choices offered can differ between models and versions.
    ''' </summary>
    Private Sub FillComboBoxes()
        'Set the data source for the the parameters where a drop down menu is used
        setComboDataSource(Me.cboPreferencesUnitButtonsFunction, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesUnitButtonsFunction, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesUnitButtonsChannel, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesUnitButtonsChannel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesExitTime, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesExitTime, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesPreAlarmTime, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesPreAlarmTime, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesLockout, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesLockout, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesInactivtyRestore, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesInactivityRestore, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesQuite, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesQuiet, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesPhonePriority, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesPhonePriority, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesAnswerCall, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesAnswerCall, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesCallbackMainUnit, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesCallbackMainUnit, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesCallbackPendant, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesCallbackPendant, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesCallbackDetector, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesCallbackDetector, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesCallbackInput, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesCallbackInput, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesPABXTones, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesPABXTones, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesPhoneRings, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesPhoneRings, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesCountryDial, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesCountryDial, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesRemoteAccess, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesRemoteAccess, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(Me.cboPreferencesRS232BaudRate, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.PreferencesRS232BaudRate, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
    End Sub

    ''' <summary>
    ''' SelectedValue on these combos is the integer Key, and the Value string is what is displayed.
    ''' RefreshFormData sets combos by that key and UpdateDatabase writes it back.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As System.Windows.Forms.ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        'Set the data source for the lists to be inserted in the combo-boxes
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList


    End Sub

    Public Sub RefreshFormData()
        If blnFormLoaded = True Then
            Dim strSQL As String
            'Retrieve the Header information
            strSQL = "SELECT * from tblMediMinder WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
            If FillDataTable(dtOptions, strSQL) Then
                Try
                    With dtOptions.Rows(0)

                        ' CInt throws on a DBNull or non-numeric column. The Catch below then
                        ' reports it, and the fields after the failing one keep whatever they
                        ' showed before.
                        Me.cboPreferencesUnitButtonsFunction.SelectedValue = CInt(.Item("PreferencesUnitButtonsFunction"))
                        Me.cboPreferencesUnitButtonsChannel.SelectedValue = CInt(.Item("PreferencesUnitButtonsChannel"))
                        Me.cboPreferencesExitTime.SelectedValue = CInt(.Item("PreferencesExitTime"))
                        Me.cboPreferencesPreAlarmTime.SelectedValue = CInt(.Item("PreferencesPreAlarmTime"))
                        Me.cboPreferencesLockout.SelectedValue = CInt(.Item("PreferencesLockout"))
                        Me.cboPreferencesInactivtyRestore.SelectedValue = CInt(.Item("PreferencesInactivityRestore"))
                        Me.cboPreferencesQuite.SelectedValue = CInt(.Item("PreferencesQuite"))
                        Me.cboPreferencesPhonePriority.SelectedValue = CInt(.Item("PreferencesPhonePriority"))
                        Me.cboPreferencesAnswerCall.SelectedValue = CInt(.Item("PreferencesAnswerCall"))
                        Me.cboPreferencesCallbackMainUnit.SelectedValue = CInt(.Item("PreferencesCallbackMainUnit"))
                        Me.cboPreferencesCallbackPendant.SelectedValue = CInt(.Item("PreferencesCallbackPendant"))
                        Me.cboPreferencesCallbackDetector.SelectedValue = CInt(.Item("PreferencesCallbackDetector"))
                        Me.cboPreferencesCallbackInput.SelectedValue = CInt(.Item("PreferencesCallbackInput"))
                        Me.cboPreferencesPABXTones.SelectedValue = CInt(.Item("PreferencesPABXTones"))
                        Me.cboPreferencesPhoneRings.SelectedValue = CInt(.Item("PreferencesPhoneRings"))
                        Me.cboPreferencesCountryDial.SelectedValue = CInt(.Item("PreferencesCountryDial"))
                        Me.cboPreferencesRemoteAccess.SelectedValue = CInt(.Item("PreferencesRemoteAccess"))
                        Me.cboPreferencesRS232BaudRate.SelectedValue = CInt(.Item("PreferencesRS232BaudRate"))

                        ' The text boxes take the raw column text, and a DBNull column becomes an
                        ' empty string. Setting the inactivity timer text also raises its
                        ' TextChanged handler, which updates the units label.
                        Me.txtPreferencesSupervision.Text = .Item("PreferencesSupervision").ToString
                        Me.txtPreferencesInactivityTimer.Text = .Item("PreferencesInactivityTimer").ToString


                    End With
                Catch ex As Exception
                    ' The error is only reported, and the dirty flag is still cleared below.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
            ' Values set from code here do not raise Validated, so the freshly loaded values are
            ' not counted as user edits. Clearing the flag makes the page start out clean.
            blnDataChanged = False

        End If

    End Sub

    Private Sub UpdateDatabase()


        Dim strSQL As String
        ' All twenty columns are written in one statement for this customer, changed or not. Combo
        ' keys and the two digit-only text box values go in unquoted, as numbers.
        strSQL = "UPDATE tblMediMinder SET " &
          "PreferencesUnitButtonsFunction = " & Me.cboPreferencesUnitButtonsFunction.SelectedValue.ToString & ", " &
          "PreferencesUnitButtonsChannel = " & Me.cboPreferencesUnitButtonsChannel.SelectedValue.ToString & ", " &
          "PreferencesExitTime = " & Me.cboPreferencesExitTime.SelectedValue.ToString & ", " &
          "PreferencesPreAlarmTime = " & Me.cboPreferencesPreAlarmTime.SelectedValue.ToString & ", " &
          "PreferencesLockout = " & Me.cboPreferencesLockout.SelectedValue.ToString & ", " &
          "PreferencesInactivityRestore = " & Me.cboPreferencesInactivtyRestore.SelectedValue.ToString & ", " &
          "PreferencesQuite = " & Me.cboPreferencesQuite.SelectedValue.ToString & ", " &
          "PreferencesPhonePriority = " & Me.cboPreferencesPhonePriority.SelectedValue.ToString & ", " &
          "PreferencesAnswerCall = " & Me.cboPreferencesAnswerCall.SelectedValue.ToString & ", " &
          "PreferencesCallbackMainUnit = " & Me.cboPreferencesCallbackMainUnit.SelectedValue.ToString & ", " &
          "PreferencesCallbackPendant = " & Me.cboPreferencesCallbackPendant.SelectedValue.ToString & ", " &
          "PreferencesCallbackDetector = " & Me.cboPreferencesCallbackDetector.SelectedValue.ToString & ", " &
          "PreferencesCallbackInput = " & Me.cboPreferencesCallbackInput.SelectedValue.ToString & ", " &
          "PreferencesPABXTones = " & Me.cboPreferencesPABXTones.SelectedValue.ToString & ", " &
          "PreferencesPhoneRings = " & Me.cboPreferencesPhoneRings.SelectedValue.ToString & ", " &
          "PreferencesCountryDial = " & Me.cboPreferencesCountryDial.SelectedValue.ToString & ", " &
          "PreferencesRemoteAccess = " & Me.cboPreferencesRemoteAccess.SelectedValue.ToString & ", " &
          "PreferencesRS232BaudRate = " & Me.cboPreferencesRS232BaudRate.SelectedValue.ToString & ", " &
          "PreferencesSupervision = " & Me.txtPreferencesSupervision.Text & ", " &
          "PreferencesInactivityTimer = " & Me.txtPreferencesInactivityTimer.Text &
          " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        ' A failed update shows a message and keeps the page dirty. The form values stay as the user left them.
        If Not ExecuteSQLUpdateStatement(strSQL) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Indexes 36 to 55 of CheckData.OptionsChanged map one-to-one onto the 20 fields on this page,
    ''' so the array must have at least 56 entries. The order differs from the UPDATE: for example,
    ''' 41 is Supervision and 42 is the inactivity timer, placed between Lockout (40) and Inactivity
    ''' Restore (43). Labels are only ever turned red here, never reset.
    ''' </summary>
    Private Sub CheckChanges()
        Dim ChangedData() As Boolean
        ChangedData = CheckData.OptionsChanged
        If ChangedData(36) = True Then
            Me.lblPreferencesUnitButtonsFunction.ForeColor = Color.Red
        End If
        If ChangedData(37) = True Then
            Me.lblPreferencesUnitButtonsChannel.ForeColor = Color.Red
        End If
        If ChangedData(38) = True Then
            Me.lblPreferencesExitTime.ForeColor = Color.Red
        End If
        If ChangedData(39) = True Then
            Me.lblPreferencesPreAlarmTime.ForeColor = Color.Red
        End If
        If ChangedData(40) = True Then
            Me.lblPreferencesLockout.ForeColor = Color.Red
        End If
        If ChangedData(41) = True Then
            Me.lblPreferencesSupervision.ForeColor = Color.Red
        End If
        If ChangedData(42) = True Then
            Me.lblPreferencesInactivityTimer.ForeColor = Color.Red
        End If
        If ChangedData(43) = True Then
            Me.lblPreferencesInactivityRestore.ForeColor = Color.Red
        End If
        If ChangedData(44) = True Then
            Me.lblPreferencesQuite.ForeColor = Color.Red
        End If
        If ChangedData(45) = True Then
            Me.lblPreferencesPhonePriority.ForeColor = Color.Red
        End If
        If ChangedData(46) = True Then
            Me.lblPreferencesAnswerCall.ForeColor = Color.Red
        End If
        If ChangedData(47) = True Then
            Me.lblPreferencesCallbackMainUnit.ForeColor = Color.Red
        End If
        If ChangedData(48) = True Then
            Me.lblPreferencesCallbackPendant.ForeColor = Color.Red
        End If
        If ChangedData(49) = True Then
            Me.lblPreferencesCallbackDetector.ForeColor = Color.Red
        End If
        If ChangedData(50) = True Then
            Me.lblPreferencesCallbackInput.ForeColor = Color.Red
        End If
        If ChangedData(51) = True Then
            Me.lblPreferencesPABXTones.ForeColor = Color.Red
        End If
        If ChangedData(52) = True Then
            Me.lblPreferencesPhoneRings.ForeColor = Color.Red
        End If
        If ChangedData(53) = True Then
            Me.lblPreferencesCountryDial.ForeColor = Color.Red
        End If
        If ChangedData(54) = True Then
            Me.lblPreferencesRemoteAccess.ForeColor = Color.Red
        End If
        If ChangedData(55) = True Then
            Me.lblPreferencesRS232BaudRate.ForeColor = Color.Red
        End If


    End Sub

    'Check Routines for the next group of controls

    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreferencesSupervision.Enter, txtPreferencesInactivityTimer.Enter
        ' Runs on Enter so the Validating handlers receive the text as it was before this visit to
        ' the box.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPreferencesSupervision.KeyPress, txtPreferencesInactivityTimer.KeyPress
        ' Validates the key strokes for TextBoxes where only numeric entries are allowed
        If e.KeyChar = ControlChars.Cr Then
            ' Pressing Enter moves focus to the parent, which triggers Validating on the box.
            ' Marking the key handled keeps the carriage return out of the text.
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Char.IsDigit(e.KeyChar) = False AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtPreferencesInactivityTimer_TextChanged(sender As Object, e As EventArgs) Handles txtPreferencesInactivityTimer.TextChanged
        Dim intValue As Integer
        ' Empty or non-numeric text becomes -1, which falls through to "Invalid".
        If Not Integer.TryParse(txtPreferencesInactivityTimer.Text, intValue) Then
            intValue = -1
        End If

        ' Values 1 to 200 are hours and 201 to 255 are minutes counted past 200. For example, 230
        ' gives 230 - 200 = "30 minutes", and 201 is spelled out singly as "1 minute". This runs
        ' on every text change, including the load in RefreshFormData.
        Select Case intValue
            Case 0
                lblPreferencesInactivityUnits.Text = "Disabled"
            Case 1
                lblPreferencesInactivityUnits.Text = "hour"
            Case 2 To 200
                lblPreferencesInactivityUnits.Text = "hours"
            Case 201
                lblPreferencesInactivityUnits.Text = "1 minute"
            Case 202 To 255
                lblPreferencesInactivityUnits.Text = (intValue - 200).ToString & " minutes"
            Case Else
                lblPreferencesInactivityUnits.Text = "Invalid"

        End Select
    End Sub

    Private Sub txtPreferencesSupervision_Validating(sender As Object, e As CancelEventArgs) Handles txtPreferencesSupervision.Validating
        ' A value outside 0 to 24 cancels validation, which keeps focus in the box, so Validated
        ' and the dirty flag wait for a valid entry.
        If Not ValidateNumber(CType(sender, TextBox), 0, 24, "Supervision time can be from 0 to 24 hours. 0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtPrefInactivityTimer_Validating(sender As Object, e As CancelEventArgs) Handles txtPreferencesInactivityTimer.Validating
        ' The 0 to 255 range matches the encoding decoded by the units label in the TextChanged
        ' handler above.
        If Not ValidateNumber(CType(sender, TextBox), 0, 255, "Hours or Minutes in which an activity signal is expected from each Radio Key and Radio Detector." & vbCrLf & "1-200 = 1-200 hours." & vbCrLf & "201-255 = 1-55 Minutes." & vbCrLf & "0 disables the feature.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles _
        cboPreferencesCallbackMainUnit.Validated, cboPreferencesCallbackPendant.Validated, cboPreferencesCallbackDetector.Validated, _
        cboPreferencesCallbackInput.Validated, cboPreferencesPABXTones.Validated, cboPreferencesRS232BaudRate.Validated, _
        cboPreferencesPhonePriority.Validated, cboPreferencesAnswerCall.Validated, cboPreferencesRemoteAccess.Validated, cboPreferencesUnitButtonsFunction.Validated, _
        cboPreferencesUnitButtonsChannel.Validated, cboPreferencesExitTime.Validated, cboPreferencesPreAlarmTime.Validated, cboPreferencesLockout.Validated, _
        cboPreferencesInactivtyRestore.Validated, cboPreferencesQuite.Validated, cboPreferencesPhoneRings.Validated, _
        cboPreferencesCountryDial.Validated, txtPreferencesSupervision.Validated, txtPreferencesInactivityTimer.Validated

        ' Validated fires whenever one of these controls loses focus after passing validation,
        ' even with an unchanged value. Visiting a field is therefore enough to make the next
        ' SaveFormData write the row.
        blnDataChanged = True
    End Sub


End Class
