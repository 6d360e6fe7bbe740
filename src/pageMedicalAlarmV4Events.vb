''' <summary>
''' Edits one customer's medical-alarm event settings: for each event, a bitmask of output options
''' shown as a CheckedListBox, and for many events a report count from 0 to 255 in a text box. On
''' Load the page sets label texts and visibility by product model, builds the option lists and the
''' shared KeyValueList that maps each option name to its bit, then reads the customer's row into
''' the controls and marks changed options in red. SetCheckedItems and getCheckedItems convert
''' between a stored byte and checked items through KeyValueList, so that map must be built before
''' either runs. Editing any control raises blnDataChanged through its Validated event, and
''' SaveFormData writes the whole row back with one UPDATE only when that flag is set.
''' </summary>
Public Class pageMedicalAlarmV4Events

    ''' <summary>
    ''' Set by any control's Validated event and cleared by a load or a save. SaveFormData only
    ''' writes when it is True, and UpdateDatabase sets it again when the write fails so that a
    ''' later save retries.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Guards RefreshFormData so it does nothing until Load has run.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text a report box held when it was entered, handed to the validator; one field serves every
    ''' box because only one has focus at a time.
    ''' </summary>
    Private strOriginalText As String
    ''' <summary>
    ''' Maps an option name to its bit in the stored byte. It is rebuilt by FillCheckedListBoxes and
    ''' is Nothing before that runs, so both conversion methods depend on it.
    ''' </summary>
    Private KeyValueList As Dictionary(Of String, Integer)


    ''' <summary>
    ''' The order matters: blnFormLoaded must be True before RefreshFormData or it returns at once,
    ''' and FillCheckedListBoxes must run first so the items and KeyValueList exist when the row's
    ''' bytes are applied.
    ''' </summary>
    Private Sub pageMedicalAlarmV4Events_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnFormLoaded = True
        ' Only security models show the trouble and arm report boxes; other models hide both the
        ' label and the box.
        If clsMedicalAlarmV4.IsSecurity(cCustomer.ProductModel) Then
            ' Security models relabel the pre-alarm event as Entry Delay.
            lblEventsPreAlarm.Text = "Entry Delay"
            lblEventsTroubleReports.Visible = True
            txtEventsTroubleReports.Visible = True
            lblEventsArmReports.Visible = True
            txtEventsArmReports.Visible = True
        Else
            lblEventsTroubleReports.Visible = False
            txtEventsTroubleReports.Visible = False
            lblEventsArmReports.Visible = False
            txtEventsArmReports.Visible = False
        End If
        ' Cellular-only models label the phone report failure as Cellular Fail; all other models
        ' use Report Fail.
        If clsMedicalAlarmV4.IsCellularOnly(cCustomer.ProductModel) Then
            lblEventsPhoneReportFail.Text = "Cellular Fail"
        Else
            lblEventsPhoneReportFail.Text = "Report Fail"
        End If
        FillCheckedListBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub
    ''' <summary>
    ''' Rebuilds every event list from scratch, so it can be called again without duplicating items.
    ''' The items it adds must match keys in KeyValueList, because checks are set and read only
    ''' through that lookup.
    ''' </summary>
    Public Sub FillCheckedListBoxes()
        ' Primary
        chklstEventsActivate.Items.Clear()
        chklstEventsLineFail.Items.Clear()
        chklstEventsPortFail.Items.Clear()
        chklstEventsPreAlarm.Items.Clear()
        chklstEventsExitDelay.Items.Clear()
        chklstEventsPhoneReportFail.Items.Clear()
        ' Secondary
        chklstEventsHelpAlarm.Items.Clear()
        chklstEventsCallAlarm.Items.Clear()
        chklstEventsAutoExclude.Items.Clear()
        chklstEventsLowBattery.Items.Clear()
        chklstEventsMainsFail.Items.Clear()
        chklstEventsSupervision.Items.Clear()
        chklstEventsInactivity.Items.Clear()
        chklstEventsTrouble.Items.Clear()
        chklstEventsArm.Items.Clear()

        ' Key Value List is mapping the key to the bit value used to determine the state of the checkbox.
        KeyValueList = New Dictionary(Of String, Integer)
        KeyValueList.Add("Display", 1)
        KeyValueList.Add("Sound", 2)
        ' On British DTMF models Restore has neither a bit entry nor an item, so bit 4 is never
        ' shown and getCheckedItems never sets it; a save writes the value with that bit clear.
        If Not clsMedicalAlarmV4.IsBritishDTMF(cCustomer.ProductModel) Then
            KeyValueList.Add("Restore", 4)
        End If
        KeyValueList.Add("Serial Port", 8)
        KeyValueList.Add("Phone Primary", 16)
        KeyValueList.Add("Phone Secondary", 32)
        KeyValueList.Add("Phone Mobile", 64)
        ' SMS (bit 128) is offered only on cellular models with Version 24 or higher. The same
        ' test guards the SMS item below, and the two must stay in step.
        If clsMedicalAlarmV4.IsCellular(cCustomer.ProductModel) And cCustomer.Version >= 24 Then
            KeyValueList.Add("SMS", 128)
        End If


        ' Primary
        Dim lstPrimary As List(Of String) = New List(Of String)
        lstPrimary.Add("Display")
        lstPrimary.Add("Sound")
        chklstEventsActivate.Items.AddRange(lstPrimary.ToArray)
        chklstEventsLineFail.Items.AddRange(lstPrimary.ToArray)
        chklstEventsPortFail.Items.AddRange(lstPrimary.ToArray)
        chklstEventsPreAlarm.Items.AddRange(lstPrimary.ToArray)
        chklstEventsExitDelay.Items.AddRange(lstPrimary.ToArray)
        chklstEventsPhoneReportFail.Items.AddRange(lstPrimary.ToArray)
        ' Trouble and Arm get this short list on non-security models and the full secondary list
        ' below on security models, so each of them receives exactly one of the two lists.
        If Not clsMedicalAlarmV4.IsSecurity(cCustomer.ProductModel) Then
            chklstEventsTrouble.Items.AddRange(lstPrimary.ToArray)
            chklstEventsArm.Items.AddRange(lstPrimary.ToArray)
        End If


        ' Secondary
        Dim lstSecondary As List(Of String) = New List(Of String)
        lstSecondary.Add("Display")
        lstSecondary.Add("Sound")
        If Not clsMedicalAlarmV4.IsBritishDTMF(cCustomer.ProductModel) Then
            lstSecondary.Add("Restore")
        End If
        lstSecondary.Add("Serial Port")
        lstSecondary.Add("Phone Primary")
        lstSecondary.Add("Phone Secondary")
        lstSecondary.Add("Phone Mobile")
        If clsMedicalAlarmV4.IsCellular(cCustomer.ProductModel) And cCustomer.Version >= 24 Then
            lstSecondary.Add("SMS")
        End If

        chklstEventsHelpAlarm.Items.AddRange(lstSecondary.ToArray)
        chklstEventsCallAlarm.Items.AddRange(lstSecondary.ToArray)
        chklstEventsAutoExclude.Items.AddRange(lstSecondary.ToArray)
        chklstEventsLowBattery.Items.AddRange(lstSecondary.ToArray)
        chklstEventsMainsFail.Items.AddRange(lstSecondary.ToArray)
        chklstEventsSupervision.Items.AddRange(lstSecondary.ToArray)
        chklstEventsInactivity.Items.AddRange(lstSecondary.ToArray)
        If clsMedicalAlarmV4.IsSecurity(cCustomer.ProductModel) Then
            chklstEventsTrouble.Items.AddRange(lstSecondary.ToArray)
            chklstEventsArm.Items.AddRange(lstSecondary.ToArray)
        End If

    End Sub
    ''' <summary>
    ''' Me.Validate runs Validating and Validated for the focused control first, so an edit still in
    ''' progress can set blnDataChanged before the test. The flag is cleared before the write, and
    ''' UpdateDatabase raises it again on failure.
    ''' </summary>
    Public Sub SaveFormData()
        ' Force Validation for the current control.
        Me.Validate()
        'Save the data
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub
    ''' <summary>
    ''' Loads the customer's row. With no row, Rows(0) throws and the Catch shows the message; a
    ''' DBNull or a value above 255 in a bitmask column fails the Byte conversion the same way, and
    ''' controls after the failing one keep their previous contents.
    ''' </summary>
    Public Sub RefreshFormData()
        If blnFormLoaded Then
            Dim strSQL As String
            Dim objData As DataTable = New DataTable
            strSQL = "SELECT * from tblMedicalAlarmV4Events WHERE CustomerID = " & cCustomer.CustomerID.ToString
            If clsDatabase.FillDataTable(objData, strSQL) Then
                Try
                    Dim objRow As DataRow = objData.Rows(0)
                    ' Report counts are shown as text. DBNull.ToString gives an empty string,
                    ' which a later save stores as 0.
                    txtEventsHelpAlarmReports.Text = objRow("EventsHelpAlarmReports").ToString
                    txtEventsCallAlarmReports.Text = objRow("EventsCallAlarmReports").ToString
                    txtEventsArmReports.Text = objRow("EventsArmReports").ToString
                    txtEventsAutoExcludeReports.Text = objRow("EventsAutoExcludeReports").ToString
                    txtEventsLowBatteryReports.Text = objRow("EventsLowBatteryReports").ToString
                    txtEventsInactivityReports.Text = objRow("EventsInactivityReports").ToString
                    txtEventsMainsFailReports.Text = objRow("EventsMainsFailReports").ToString
                    txtEventsSupervisionReports.Text = objRow("EventsSupervisionReports").ToString
                    txtEventsTroubleReports.Text = objRow("EventsTroubleReports").ToString

                    ' Bitmask columns are passed to a Byte parameter, so each value is converted
                    ' on the way in.
                    SetCheckedItems(chklstEventsActivate, objRow("EventsActivate"))
                    SetCheckedItems(chklstEventsHelpAlarm, objRow("EventsHelpAlarm"))
                    SetCheckedItems(chklstEventsCallAlarm, objRow("EventsCallAlarm"))
                    SetCheckedItems(chklstEventsAutoExclude, objRow("EventsAutoExclude"))
                    SetCheckedItems(chklstEventsTrouble, objRow("EventsTrouble"))
                    SetCheckedItems(chklstEventsLowBattery, objRow("EventsLowBattery"))
                    SetCheckedItems(chklstEventsMainsFail, objRow("EventsMainsFail"))
                    SetCheckedItems(chklstEventsLineFail, objRow("EventsLineFail"))
                    SetCheckedItems(chklstEventsPortFail, objRow("EventsPortFail"))
                    SetCheckedItems(chklstEventsPreAlarm, objRow("EventsPreAlarm"))
                    SetCheckedItems(chklstEventsExitDelay, objRow("EventsExitDelay"))
                    SetCheckedItems(chklstEventsArm, objRow("EventsArm"))
                    SetCheckedItems(chklstEventsPhoneReportFail, objRow("EventsPhoneReportFail"))
                    SetCheckedItems(chklstEventsSupervision, objRow("EventsSupervision"))
                    SetCheckedItems(chklstEventsInactivity, objRow("EventsInactivity"))

                    objRow = Nothing
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
            ' Cleared even when loading failed, so a save right after a refresh does not write
            ' until some control is validated again.
            blnDataChanged = False
        End If
    End Sub
    ''' <summary>
    ''' Checks each item whose name is a KeyValueList key when its bit is set in Value, and unchecks
    ''' it otherwise; items with no key are left as they are. For example, Value 5 on a full list
    ''' checks Display (1) and Restore (4) and unchecks the rest, while on a Display/Sound list it
    ''' checks only Display.
    ''' </summary>
    Public Sub SetCheckedItems(ByVal chklstCheckedListBox As CheckedListBox, ByVal Value As Byte)
        Dim Key As Integer
        For i As Integer = 0 To chklstCheckedListBox.Items.Count - 1 Step 1
            If KeyValueList.TryGetValue(chklstCheckedListBox.Items(i).ToString, Key) Then
                ' Key And Value is a bitwise And, and any nonzero result converts to True.
                If Key And Value Then
                    chklstCheckedListBox.SetItemChecked(i, True)
                Else
                    chklstCheckedListBox.SetItemChecked(i, False)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes every field in one statement keyed on CustomerID. Val turns an empty box into 0, and
    ''' each bitmask comes from getCheckedItems, so options not listed for this model are written as
    ''' 0 bits.
    ''' </summary>
    Private Sub UpdateDatabase()
        If clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblMedicalAlarmV4Events SET EventsHelpAlarmReports = " & CInt(Val(txtEventsHelpAlarmReports.Text)) & ", EventsCallAlarmReports = " & CInt(Val(txtEventsCallAlarmReports.Text)) & ", EventsAutoExcludeReports = " & CInt(Val(txtEventsAutoExcludeReports.Text)) & ", EventsLowBatteryReports = " & CInt(Val(txtEventsLowBatteryReports.Text)) & ", EventsInactivityReports = " & CInt(Val(txtEventsInactivityReports.Text)) & ", EventsMainsFailReports = " & CInt(Val(txtEventsMainsFailReports.Text)) & ", EventsArmReports = " & CInt(Val(txtEventsArmReports.Text)) & ", EventsSupervisionReports = " & CInt(Val(txtEventsSupervisionReports.Text)) & ", EventsTroubleReports = " & CInt(Val(txtEventsTroubleReports.Text)) & ", EventsActivate = " & getCheckedItems(chklstEventsActivate).ToString & ", EventsPortFail = " & getCheckedItems(chklstEventsPortFail).ToString & ", EventsHelpAlarm = " & getCheckedItems(chklstEventsHelpAlarm).ToString & ", EventsCallAlarm = " & getCheckedItems(chklstEventsCallAlarm).ToString & ", EventsArm = " & getCheckedItems(chklstEventsArm).ToString & ", EventsAutoExclude = " & getCheckedItems(chklstEventsAutoExclude).ToString & ", EventsLowBattery = " & getCheckedItems(chklstEventsLowBattery).ToString & ", EventsPreAlarm = " & getCheckedItems(chklstEventsPreAlarm).ToString & ", EventsExitDelay = " & getCheckedItems(chklstEventsExitDelay).ToString & ", EventsInactivity = " & getCheckedItems(chklstEventsInactivity).ToString & ", EventsMainsFail = " & getCheckedItems(chklstEventsMainsFail).ToString & ", EventsPhoneReportFail = " & getCheckedItems(chklstEventsPhoneReportFail).ToString & ", EventsSupervision = " & getCheckedItems(chklstEventsSupervision).ToString & ", EventsTrouble = " & getCheckedItems(chklstEventsTrouble).ToString & ", EventsLineFail = " & getCheckedItems(chklstEventsLineFail).ToString & " WHERE CustomerID = " & cCustomer.CustomerID.ToString) = False Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    ''' <summary>
    ''' ORs together the bits of the checked items found in KeyValueList. With Display and Sound
    ''' checked the result is 1 Or 2 = 3, and with nothing checked it is 0.
    ''' </summary>
    Public Function getCheckedItems(ByVal chklstCheckedListBox As CheckedListBox) As Integer
        Dim i As Integer
        Dim Key As Integer
        getCheckedItems = 0

        For i = 0 To chklstCheckedListBox.Items.Count - 1 Step 1
            If chklstCheckedListBox.GetItemChecked(i) Then
                If KeyValueList.TryGetValue(chklstCheckedListBox.Items(i).ToString, Key) Then
                    getCheckedItems = getCheckedItems Or Key
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Turns a label red for each entry of the array from CheckData.OptionsChanged that is True.
    ''' Each index is tied to one label, so the array must reach at least index 45. Labels are only
    ''' ever set red here and never reset.
    ''' </summary>
    Private Sub CheckChanges()
        Dim blnChanges() As Boolean
        blnChanges = CheckData.OptionsChanged

        If blnChanges(16) Then lblEventsActivate.ForeColor = Color.Red
        If blnChanges(32) Then lblEventsPortFail.ForeColor = Color.Red
        If blnChanges(18) Then lblEventsHelpAlarm.ForeColor = Color.Red
        If blnChanges(20) Then lblEventsCall.ForeColor = Color.Red
        If blnChanges(38) Then lblEventsArm.ForeColor = Color.Red
        If blnChanges(22) Then lblEventsAutoExclude.ForeColor = Color.Red
        If blnChanges(26) Then lblEventsLowBattery.ForeColor = Color.Red
        If blnChanges(34) Then lblEventsPreAlarm.ForeColor = Color.Red
        If blnChanges(36) Then lblEventsExitDelay.ForeColor = Color.Red
        If blnChanges(44) Then lblEventsInactivity.ForeColor = Color.Red
        If blnChanges(28) Then lblEventsMainsFail.ForeColor = Color.Red
        If blnChanges(40) Then lblEventsPhoneReportFail.ForeColor = Color.Red
        If blnChanges(42) Then lblEventsSupervision.ForeColor = Color.Red
        If blnChanges(24) Then lblEventsTrouble.ForeColor = Color.Red
        If blnChanges(30) Then lblEventsLineFail.ForeColor = Color.Red

        If blnChanges(19) Then lblEventsHelpAlarmReports.ForeColor = Color.Red
        If blnChanges(39) Then lblEventsArmReports.ForeColor = Color.Red
        If blnChanges(23) Then lblEventsAutoExcludeReports.ForeColor = Color.Red
        If blnChanges(27) Then lblEventsLowBatteryReports.ForeColor = Color.Red
        If blnChanges(45) Then lblEventsInactivityReports.ForeColor = Color.Red
        If blnChanges(29) Then lblEventsMainsFailReports.ForeColor = Color.Red
        If blnChanges(43) Then lblEventsSupervisionReports.ForeColor = Color.Red
        If blnChanges(25) Then lblEventsTroubleReports.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Captures the text on entry so that txtReports_Validating can pass it to
    ''' CheckData.ValidateNumber together with the 0 to 255 range.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtEventsAutoExcludeReports.Enter, _
        txtEventsCallAlarmReports.Enter, _
        txtEventsHelpAlarmReports.Enter, _
        txtEventsLowBatteryReports.Enter, _
        txtEventsInactivityReports.Enter, _
        txtEventsMainsFailReports.Enter, _
        txtEventsArmReports.Enter, _
        txtEventsSupervisionReports.Enter, _
        txtEventsTroubleReports.Enter

        ' When the text box is entered, get the original string from the textbox.
        strOriginalText = CType(sender, TextBox).Text

    End Sub
    ''' <summary>
    ''' Lets through digits and control characters such as Backspace and swallows every other typed
    ''' character. It filters keystrokes only, so the range check in txtReports_Validating still
    ''' applies to the final text.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                     Handles _
                                     txtEventsAutoExcludeReports.KeyPress, _
                                     txtEventsCallAlarmReports.KeyPress, _
                                     txtEventsHelpAlarmReports.KeyPress, _
                                     txtEventsLowBatteryReports.KeyPress, _
                                     txtEventsInactivityReports.KeyPress, _
                                     txtEventsMainsFailReports.KeyPress, _
                                     txtEventsArmReports.KeyPress, _
                                     txtEventsSupervisionReports.KeyPress, _
                                     txtEventsTroubleReports.KeyPress

        ' Like "#" matches a single digit, and Chr(32) is the space, the first printable
        ' character.
        If Not (e.KeyChar Like "#") AndAlso e.KeyChar >= Chr(32) Then
            ' If the key character Is Not a digit And Not a control 
            ' character, set Handled to True to indicate that no further 
            ' processing Is required. 
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' When CheckData.ValidateNumber returns False, setting e.Cancel stops focus from leaving the
    ''' box and Validated does not fire, so the rejected entry does not raise blnDataChanged.
    ''' </summary>
    Private Sub txtReports_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txtEventsAutoExcludeReports.Validating, _
        txtEventsCallAlarmReports.Validating, _
        txtEventsHelpAlarmReports.Validating, _
        txtEventsLowBatteryReports.Validating, _
        txtEventsInactivityReports.Validating, _
        txtEventsMainsFailReports.Validating, _
        txtEventsArmReports.Validating, _
        txtEventsSupervisionReports.Validating, _
        txtEventsTroubleReports.Validating

        If Not (CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Number of reports can be from 0 to 255. 0 disables the report.", strOriginalText)) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Any validated text box or list raises the flag whether or not its value changed, so merely
    ''' visiting a control makes the next save write the row.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtEventsAutoExcludeReports.Validated, _
    txtEventsCallAlarmReports.Validated, _
    txtEventsHelpAlarmReports.Validated, _
    txtEventsLowBatteryReports.Validated, _
    txtEventsInactivityReports.Validated, _
    txtEventsMainsFailReports.Validated, _
    txtEventsArmReports.Validated, _
    txtEventsSupervisionReports.Validated, _
    txtEventsTroubleReports.Validated, _
    chklstEventsPortFail.Validated, _
    chklstEventsPreAlarm.Validated, _
    chklstEventsExitDelay.Validated, _
    chklstEventsArm.Validated, _
    chklstEventsPhoneReportFail.Validated, _
    chklstEventsHelpAlarm.Validated, _
    chklstEventsCallAlarm.Validated, _
    chklstEventsAutoExclude.Validated, _
    chklstEventsLowBattery.Validated, _
    chklstEventsMainsFail.Validated, _
    chklstEventsSupervision.Validated, _
    chklstEventsInactivity.Validated, _
    chklstEventsActivate.Validated, _
    chklstEventsLineFail.Validated, _
    chklstEventsTrouble.Validated
        blnDataChanged = True
    End Sub


    ''' <summary>
    ''' Clears only the highlight and leaves checked states alone, so nothing that is saved depends
    ''' on this handler.
    ''' </summary>
    Private Sub chklstEvents_LostFocus(sender As Object, e As EventArgs) Handles chklstEventsActivate.LostFocus, chklstEventsInactivity.LostFocus, chklstEventsPortFail.LostFocus, chklstEventsPreAlarm.LostFocus, chklstEventsExitDelay.LostFocus, chklstEventsHelpAlarm.LostFocus, chklstEventsCallAlarm.LostFocus, chklstEventsAutoExclude.LostFocus, chklstEventsLowBattery.LostFocus, chklstEventsMainsFail.LostFocus, chklstEventsSupervision.LostFocus, chklstEventsArm.LostFocus, chklstEventsTrouble.LostFocus, chklstEventsLineFail.LostFocus, chklstEventsPhoneReportFail.LostFocus
        ' Because of the Checklistboxes used in this page, the next block of code is needed to remove the 
        ' selection indicator when navigating with the tab key... otherwise it is confusing.
        Dim objSender As CheckedListBox
        ' Only CheckedListBoxes are wired to this handler, so the conversion of sender holds.
        objSender = sender
        ' SelectedIndex is -1 when nothing is selected, and SetSelected would throw on that index.
        If objSender.SelectedIndex >= 0 Then
            objSender.SetSelected(objSender.SelectedIndex, False)
        End If
    End Sub

End Class
