''' <summary>
''' Loads, edits and saves the reporting settings held in one customer's row of tblMedicalAlarmV4:
''' phone reporting hours, test and low-battery report options, mains-fail timing and, when
''' cCustomer.Version is 24 or more, the RS232 and SMS transmit options. Load sets which controls
''' are visible for the version, binds the combo boxes to option lists, copies the row into the
''' controls and turns flagged options red. The Enter, KeyPress and Validating handlers restrict and
''' range-check the numeric boxes, and every Validated event marks the data as changed. SaveFormData
''' is the outside entry point that writes the controls back as one UPDATE, and only when that mark
''' is set. The two transmit combos' SelectedIndexChanged handlers show, hide and move their
''' subordinate Zenritro and poll rows.
''' </summary>
Public Class pageMedicalAlarmV4Report

    ''' <summary>
    ''' Set by any control's Validated event, and cleared after a load or a successful save.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until Load has set this, so a call from outside before the page
    ''' has loaded leaves the controls untouched.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text that a numeric box held when it received focus. All eight validated boxes share it,
    ''' because only the focused box can be mid-edit, and ValidateNumber is given it as the value to
    ''' put back.
    ''' </summary>
    Private strOriginalText As String

    Private Sub pageMedicalAlarmV4Report_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Must be set before the RefreshFormData call below, which checks it.
        blnFormLoaded = True

        ' Only the Report mode row depends on version 14. FillComboBoxes, RefreshFormData and
        ' UpdateDatabase still fill, read and write ReportMode for every version.
        If cCustomer.Version >= 14 Then
            lblReportMode.Visible = True
            cboReportMode.Visible = True
        Else
            lblReportMode.Visible = False
            cboReportMode.Visible = False
        End If

        ' Only the top-level transmit combos are shown here. Their SelectedIndexChanged handlers
        ' decide which Zenritro or poll rows appear.
        If cCustomer.Version >= 24 Then
            lblReportRS232Tx.Visible = True
            cboReportRS232Tx.Visible = True
            picRS232.Visible = True
            lblReportSMSTx.Visible = True
            cboReportSMSTx.Visible = True
            picSMS.Visible = True
            lblReportSMSResponse.Visible = True
            cboReportSMSResponse.Visible = True
        Else
            ' Below version 24 the transmit combos are never bound or loaded, so their change
            ' handlers never set the Zenritro rows. Those rows are hidden directly here instead.
            lblReportRS232Tx.Visible = False
            cboReportRS232Tx.Visible = False
            picRS232.Visible = False
            lblReportRS232TxZenritro.Visible = False
            lblReportRS232TxPoll.Visible = False
            chkReportRS232TxZenritroIncludeAddressByte.Visible = False
            chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
            chkReportRS232TxZenritroAsciiFormat.Visible = False
            lblReportSMSTx.Visible = False
            cboReportSMSTx.Visible = False
            picSMS.Visible = False
            lblReportSMSTxZenritro.Visible = False
            lblReportSMSTxPoll.Visible = False
            chkReportSMSTxZenritroIncludeAddressByte.Visible = False
            chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
            chkReportSMSTxZenritroAsciiFormat.Visible = False
            lblReportSMSResponse.Visible = False
            cboReportSMSResponse.Visible = False
        End If

        ' Order matters. The combos need their data sources before RefreshFormData assigns
        ' SelectedValue. Assigning a different value raises SelectedIndexChanged, which lays out
        ' the transmit rows for the stored mode. CheckChanges only recolours labels, so it can run
        ' last.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()

    End Sub

    ''' <summary>
    ''' Called by the host to save the page. A write happens only when some control has been
    ''' validated since the last load or successful save.
    ''' </summary>
    Public Sub SaveFormData()

        'Force last changed control to update data object
        Me.Validate()

        ' If the focused control fails validation, its Validated event does not fire, so an edit
        ' still sitting in that box does not set the flag here.
        If blnDataChanged Then
            ' This is cleared before UpdateDatabase, which sets it again if it reports a failure,
            ' so the next call will retry that save.
            blnDataChanged = False
            UpdateDatabase()
        End If

    End Sub

    ''' <summary>
    ''' Each combo gets whatever getOptionsList returns for its option, the product model and the
    ''' version, so the choices offered can differ between models and versions.
    ''' </summary>
    Private Sub FillComboBoxes()

        setComboDataSource(cboReportMode, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportMode, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboReportManualTest, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportManualTest, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportAutoTest, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportAutoTest, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportLowBatteryMainUnit, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportLowBatteryMainUnit, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportLowBatteryDetector, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportLowBatteryDetectors, cCustomer.ProductModel, cCustomer.Version))

        ' Bound only from version 24, which matches the visibility set in Load and the columns
        ' read in RefreshFormData.
        If cCustomer.Version >= 24 Then
            setComboDataSource(cboReportRS232Tx, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportRS232Tx, cCustomer.ProductModel, cCustomer.Version))
            setComboDataSource(cboReportSMSTx, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportSMSTx, cCustomer.ProductModel, cCustomer.Version))
            setComboDataSource(cboReportSMSResponse, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.ReportSMSResponse, cCustomer.ProductModel, cCustomer.Version))
        End If

    End Sub

    ''' <summary>
    ''' Display and value members are set before the data source. The combo then shows the pair's
    ''' String, and SelectedValue returns its Integer key. For example, the pair (3, "text") shows
    ''' "text" and gives SelectedValue 3, the number that RefreshFormData assigns and UpdateDatabase
    ''' writes.
    ''' </summary>
    Private Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    ''' <summary>
    ''' Public so the host can reload the page. It reads the customer's row and copies each column
    ''' into its control, converting combo columns with CInt and checkbox columns with CBool.
    ''' </summary>
    Public Sub RefreshFormData()

        If blnFormLoaded Then

            Dim oDT As New DataTable

            ' Rows are matched by CustomerID, and only the first row returned is used below.
            Dim strSQL As String = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " & cCustomer.CustomerID.ToString

            ' When FillDataTable returns False, the controls keep whatever they showed before and
            ' only the error box appears.
            If clsDatabase.FillDataTable(oDT, strSQL) Then

                Try

                    ' With no matching row, Rows(0) throws and the Catch reports it. A DBNull in a
                    ' column read with CInt or CBool also throws there, and any controls after
                    ' that column are left unfilled.
                    With oDT.Rows(0)

                        txtReportPrimaryPhoneStartHour.Text = .Item("ReportPrimaryPhoneStartHour").ToString
                        txtReportPrimaryPhoneStopHour.Text = .Item("ReportPrimaryPhoneStopHour").ToString
                        txtReportSecondaryPhoneStartHour.Text = .Item("ReportSecondaryPhoneStartHour").ToString
                        txtReportSecondaryPhoneStopHour.Text = .Item("ReportSecondaryPhoneStopHour").ToString

                        cboReportMode.SelectedValue = CInt(.Item("ReportMode"))
                        cboReportManualTest.SelectedValue = CInt(.Item("ReportManualTest"))
                        cboReportAutoTest.SelectedValue = CInt(.Item("ReportAutoTest"))

                        txtReportMainsFailDelay.Text = .Item("ReportMainsFailDelay").ToString
                        txtReportMainsFailRepeat.Text = .Item("ReportMainsFailRepeat").ToString

                        cboReportLowBatteryMainUnit.SelectedValue = CInt(.Item("ReportLowBatteryMainUnit"))
                        cboReportLowBatteryDetector.SelectedValue = CInt(.Item("ReportLowBatteryDetectors"))

                        If cCustomer.Version >= 24 Then
                            ' Assigning these SelectedValues raises the transmit combos'
                            ' SelectedIndexChanged handlers, which show the Zenritro or poll rows
                            ' for the stored mode.
                            cboReportRS232Tx.SelectedValue = CInt(.Item("ReportRS232Tx"))
                            chkReportRS232TxZenritroIncludeAddressByte.Checked = CBool(.Item("ReportRS232TxZenritroIncludeAddressByte"))
                            chkReportRS232TxZenritroIncludeTimeStamp.Checked = CBool(.Item("ReportRS232TxZenritroIncludeTimeStamp"))
                            chkReportRS232TxZenritroAsciiFormat.Checked = CBool(.Item("ReportRS232TxZenritroAsciiFormat"))
                            txtReportRS232TxPoll.Text = .Item("ReportRS232TxPoll").ToString

                            cboReportSMSTx.SelectedValue = CInt(.Item("ReportSMSTx"))
                            chkReportSMSTxZenritroIncludeAddressByte.Checked = CBool(.Item("ReportSMSTxZenritroIncludeAddressByte"))
                            chkReportSMSTxZenritroIncludeTimeStamp.Checked = CBool(.Item("ReportSMSTxZenritroIncludeTimeStamp"))
                            chkReportSMSTxZenritroAsciiFormat.Checked = CBool(.Item("ReportSMSTxZenritroAsciiFormat"))
                            txtReportSMSTxPoll.Text = .Item("ReportSMSTxPoll").ToString

                            cboReportSMSResponse.SelectedValue = CInt(.Item("ReportSMSResponse"))
                        End If

                    End With

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Runs whether or not the load succeeded, so the values just placed in the controls
            ' are not counted as edits.
            blnDataChanged = False

        End If

    End Sub

    ''' <summary>
    ''' Builds one UPDATE for the customer's row. Each column is appended as "name = value, ", and
    ''' the trailing separator is trimmed once all columns are in.
    ''' </summary>
    Private Sub UpdateDatabase()

        Dim strSQL As New System.Text.StringBuilder

        strSQL.Append("UPDATE tblMedicalAlarmV4 SET ")

        ' Val reads the leading number of the text, so an empty box gives 0 and "7x" gives 7. The
        ' Double's ToString writes "7", not "7.0".
        strSQL.Append("ReportPrimaryPhoneStartHour = " & Val(txtReportPrimaryPhoneStartHour.Text).ToString & ", ")
        strSQL.Append("ReportPrimaryPhoneStopHour = " & Val(txtReportPrimaryPhoneStopHour.Text).ToString & ", ")
        strSQL.Append("ReportSecondaryPhoneStartHour = " & Val(txtReportSecondaryPhoneStartHour.Text).ToString & ", ")
        strSQL.Append("ReportSecondaryPhoneStopHour = " & Val(txtReportSecondaryPhoneStopHour.Text).ToString & ", ")

        ' A combo with no selected item is left out of the statement, so that column keeps its
        ' stored value.
        If cboReportMode.SelectedValue IsNot Nothing Then strSQL.Append("ReportMode = " & cboReportMode.SelectedValue.ToString & ", ")

        If cboReportManualTest.SelectedValue IsNot Nothing Then strSQL.Append("ReportManualTest = " & cboReportManualTest.SelectedValue.ToString & ", ")

        If cboReportAutoTest.SelectedValue IsNot Nothing Then strSQL.Append("ReportAutoTest = " & cboReportAutoTest.SelectedValue.ToString & ", ")

        strSQL.Append("ReportMainsFailDelay = " & Val(txtReportMainsFailDelay.Text).ToString & ", ")
        strSQL.Append("ReportMainsFailRepeat = " & Val(txtReportMainsFailRepeat.Text).ToString & ", ")

        If cboReportLowBatteryMainUnit.SelectedValue IsNot Nothing Then strSQL.Append("ReportLowBatteryMainUnit = " & cboReportLowBatteryMainUnit.SelectedValue.ToString & ", ")

        If cboReportLowBatteryDetector.SelectedValue IsNot Nothing Then strSQL.Append("ReportLowBatteryDetectors = " & cboReportLowBatteryDetector.SelectedValue.ToString & ", ")


        ' Below version 24 no transmit column appears in the statement at all.
        If cCustomer.Version >= 24 Then

            ' The Zenritro and poll columns below are written whatever transmit mode is selected,
            ' including values that are hidden.
            If cboReportRS232Tx.SelectedValue IsNot Nothing Then strSQL.Append("ReportRS232Tx = " & cboReportRS232Tx.SelectedValue.ToString & ", ")


                ' The header column has no control on this page and is always written as the word
                ' True, the text of Boolean.ToString.
                strSQL.Append("ReportRS232TxZenritroHeader = " & CBool(True).ToString & ", ")
                ' Checked.ToString places the words True or False directly into the SQL text.
                strSQL.Append("ReportRS232TxZenritroIncludeAddressByte = " & chkReportRS232TxZenritroIncludeAddressByte.Checked.ToString & ", ")
                strSQL.Append("ReportRS232TxZenritroIncludeTimeStamp = " & chkReportRS232TxZenritroIncludeTimeStamp.Checked.ToString & ", ")
                strSQL.Append("ReportRS232TxZenritroAsciiFormat = " & chkReportRS232TxZenritroAsciiFormat.Checked.ToString & ", ")
                ' Like the other numeric boxes, the poll value goes through Val, so an empty box
                ' is written as 0.
                strSQL.Append("ReportRS232TxPoll = " & Val(txtReportRS232TxPoll.Text).ToString & ", ")

            ' The SMS columns mirror the RS232 ones above: mode only when selected, header always
            ' True, checkbox words, and poll through Val.
            If cboReportSMSTx.SelectedValue IsNot Nothing Then strSQL.Append("ReportSMSTx = " & cboReportSMSTx.SelectedValue.ToString & ", ")

                strSQL.Append("ReportSMSTxZenritroHeader = " & CBool(True).ToString & ", ")
                strSQL.Append("ReportSMSTxZenritroIncludeAddressByte = " & chkReportSMSTxZenritroIncludeAddressByte.Checked.ToString & ", ")
                strSQL.Append("ReportSMSTxZenritroIncludeTimeStamp = " & chkReportSMSTxZenritroIncludeTimeStamp.Checked.ToString & ", ")
                strSQL.Append("ReportSMSTxZenritroAsciiFormat = " & chkReportSMSTxZenritroAsciiFormat.Checked.ToString & ", ")
                strSQL.Append("ReportSMSTxPoll = " & Val(txtReportSMSTxPoll.Text).ToString & ", ")

            If cboReportSMSResponse.SelectedValue IsNot Nothing Then strSQL.Append("ReportSMSResponse = " & cboReportSMSResponse.SelectedValue.ToString & ", ")


        End If

        'Remove last two chars - comma and space
        strSQL.Remove(strSQL.Length - 2, 2)

        ' The Remove above always strips a comma and space. The four phone-hour columns are always
        ' appended, so the text ends in that separator whatever the version or combo state.
        strSQL.Append(" WHERE CustomerID = " & cCustomer.CustomerID.ToString)

        ' The Boolean returned by ExecuteSQLUpdateStatement is the only failure signal used here.
        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL.ToString) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Reads CheckData.OptionsChanged, a Boolean array indexed by option position, and turns the
    ''' matching label or checkbox red for each True entry. Colours are only ever set to red here,
    ''' never reset, so a mark stays until the page is recreated.
    ''' </summary>
    Private Sub CheckChanges()

        Dim blnArray() As Boolean

        blnArray = CheckData.OptionsChanged

        ' Indices 113 to 123 map in order to the non-transmit settings, so the array needs at
        ' least 124 entries here. Reading an index past its end throws.
        If blnArray(113) = True Then lblReportPrimaryPhoneStartHour.ForeColor = Color.Red
        If blnArray(114) = True Then lblReportPrimaryPhoneStopHour.ForeColor = Color.Red
        If blnArray(115) = True Then lblReportSecondaryPhoneStartHour.ForeColor = Color.Red
        If blnArray(116) = True Then lblReportSecondaryPhoneStopHour.ForeColor = Color.Red

        If blnArray(117) = True Then lblReportMode.ForeColor = Color.Red

        If blnArray(118) = True Then lblReportManualTest.ForeColor = Color.Red
        If blnArray(119) = True Then lblReportAutoTest.ForeColor = Color.Red

        If blnArray(120) = True Then lblReportMainsFailDelay.ForeColor = Color.Red
        If blnArray(121) = True Then lblReportMainsFailRepeat.ForeColor = Color.Red

        If blnArray(122) = True Then lblReportLowBatteryMainUnit.ForeColor = Color.Red
        If blnArray(123) = True Then lblReportLowBatteryDetector.ForeColor = Color.Red

        If cCustomer.Version >= 24 Then
            ' From version 24, indices up to 138 are read, so the array then needs at least 139
            ' entries.
            If blnArray(127) = True Then chkReportRS232TxZenritroIncludeAddressByte.ForeColor = Color.Red
            If blnArray(128) = True Then chkReportRS232TxZenritroIncludeTimeStamp.ForeColor = Color.Red
            If blnArray(129) = True Then chkReportRS232TxZenritroAsciiFormat.ForeColor = Color.Red
            If blnArray(130) = True Then lblReportRS232TxPoll.ForeColor = Color.Red
            If blnArray(131) = True Then lblReportSMSTx.ForeColor = Color.Red

            ' The header label can be marked by its own index 133 or, in the statement below, by
            ' any of its three checkboxes.
            If blnArray(133) = True Then lblReportSMSTxZenritro.ForeColor = Color.Red

            ' The SMS Zenritro header is also marked red when any of its three checkboxes is marked.
            If blnArray(134) = True OrElse blnArray(135) = True _
                OrElse blnArray(136) = True Then lblReportSMSTxZenritro.ForeColor = Color.Red

            If blnArray(134) = True Then chkReportSMSTxZenritroIncludeAddressByte.ForeColor = Color.Red
            If blnArray(135) = True Then chkReportSMSTxZenritroIncludeTimeStamp.ForeColor = Color.Red
            If blnArray(136) = True Then chkReportSMSTxZenritroAsciiFormat.ForeColor = Color.Red
            If blnArray(137) = True Then lblReportSMSTxPoll.ForeColor = Color.Red
            If blnArray(138) = True Then lblReportSMSResponse.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Also wired to the two poll boxes, which the KeyPress filter below does not cover.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As EventArgs) Handles txtReportPrimaryPhoneStartHour.Enter, txtReportSecondaryPhoneStartHour.Enter, txtReportSecondaryPhoneStopHour.Enter, txtReportPrimaryPhoneStopHour.Enter, txtReportMainsFailDelay.Enter, txtReportMainsFailRepeat.Enter, txtReportRS232TxPoll.Enter, txtReportSMSTxPoll.Enter

    '    This procedure handles the Enter event on textboxes that require validation 
    '     By saving the original contents of the textbox, the original contents can be restored if no legal number is input.

        strOriginalText = CType(sender, TextBox).Text

    End Sub

    ''' <summary>
    ''' The two poll boxes are not in this list, so characters typed there are checked only by their
    ''' Validating handlers.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReportPrimaryPhoneStartHour.KeyPress, txtReportSecondaryPhoneStartHour.KeyPress, txtReportSecondaryPhoneStopHour.KeyPress, txtReportPrimaryPhoneStopHour.KeyPress, txtReportMainsFailDelay.KeyPress, txtReportMainsFailRepeat.KeyPress

        '   This procedure handles the KeyPress event on textboxes that only allow numbers
        '   Enter moves the focus to the parent control
        '   Numbers are ok
        '   any other character is rejected

        If e.KeyChar = ControlChars.Cr Then
            ' Moving focus to the parent makes the box lose focus, which runs its Validating and
            ' then Validated handlers. Setting Handled stops the carriage return from reaching the
            ' box.
            CType(Sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Char.IsDigit(e.KeyChar) Then
            ' Digits are OK

        ElseIf e.KeyChar < " "c Then
            ' Let the edit control handle control characters

        Else
            ' Discard everything else. 
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' ValidateNumber receives the box, minimum, maximum, message and the text saved on Enter. A
    ''' False result cancels, which keeps focus in the box. Start hours accept 0 to 23, while stop
    ''' hours below accept 1 to 24, so 24 is only valid as a stop hour.
    ''' </summary>
    Private Sub txtReportPhoneStartTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportPrimaryPhoneStartHour.Validating, txtReportSecondaryPhoneStartHour.Validating
        If Not (CheckData.ValidateNumber(CType(sender, TextBox), 0, 23, "Phone start hour can be from 0 to 23 hours.", strOriginalText)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by both stop-hour boxes. The range is 1 to 24, so 0 is refused here although a start
    ''' hour may be 0.
    ''' </summary>
    Private Sub txtReportPhoneStopTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportPrimaryPhoneStopHour.Validating, txtReportSecondaryPhoneStopHour.Validating
        If Not (CheckData.ValidateNumber(CType(sender, TextBox), 1, 24, "Phone stop hour can be from 1 to 24 hours.", strOriginalText)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Delay accepts 1 to 24, so 0 is refused, unlike the repeat box below.
    ''' </summary>
    Private Sub txtReportMainsFailDelay_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportMainsFailDelay.Validating
        If Not (CheckData.ValidateNumber(CType(sender, TextBox), 1, 24, "Mains Fail Delay can be from 1 to 24 hours.", strOriginalText)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Repeat accepts 0 to 24. The message states that 0 disables the repeat.
    ''' </summary>
    Private Sub txtReportMainsFailRepeat_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportMainsFailRepeat.Validating
        If Not (CheckData.ValidateNumber(CType(sender, TextBox), 0, 24, "Mains Fail Repeat can be from 1 to 24 hours. 0 disables.", strOriginalText)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 shows the Zenritro rows, mode 3 shows the poll row in their place, and any other
    ''' value hides both groups. CInt of Nothing is 0, so a combo with no selection falls to Case
    ''' Else and everything is hidden.
    ''' </summary>
    Private Sub cboReportRS232Tx_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboReportRS232Tx.SelectedIndexChanged
        Select Case CInt(CType(sender, ComboBox).SelectedValue)
            Case 1
                lblReportRS232TxZenritro.Visible = True
                chkReportRS232TxZenritroIncludeAddressByte.Visible = True
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = True
                chkReportRS232TxZenritroAsciiFormat.Visible = True
                lblReportRS232TxPoll.Visible = False
                txtReportRS232TxPoll.Visible = False
                lblReportRS232TxPollUnits.Visible = False
            Case 3
                lblReportRS232TxZenritro.Visible = False
                chkReportRS232TxZenritroIncludeAddressByte.Visible = False
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
                chkReportRS232TxZenritroAsciiFormat.Visible = False
                ' In mode 3 the Zenritro rows are hidden, so the poll row moves up into the Zenritro
                ' header's row. The text box and units label follow the label's new Top.
                lblReportRS232TxPoll.Top = lblReportRS232TxZenritro.Top
                txtReportRS232TxPoll.Top = lblReportRS232TxPoll.Top
                lblReportRS232TxPollUnits.Top = lblReportRS232TxPoll.Top
                ' The poll row is shown only after it has been moved, so it never appears at its
                ' designer position in mode 3.
                lblReportRS232TxPoll.Visible = True
                txtReportRS232TxPoll.Visible = True
                lblReportRS232TxPollUnits.Visible = True
            Case Else
                lblReportRS232TxZenritro.Visible = False
                chkReportRS232TxZenritroIncludeAddressByte.Visible = False
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
                chkReportRS232TxZenritroAsciiFormat.Visible = False
                lblReportRS232TxPoll.Visible = False
                txtReportRS232TxPoll.Visible = False
                lblReportRS232TxPollUnits.Visible = False
        End Select
    End Sub


    ''' <summary>
    ''' Sets the units label from the typed poll value. 0 gives "Disabled", 1 gives "hour", 2 to 200
    ''' give "hours", and 201 to 255 give minutes equal to the value minus 200. For example, 230
    ''' shows "30 minutes".
    ''' </summary>
    Private Sub txtReportRS232TxPoll_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtReportRS232TxPoll.TextChanged
        Dim iPoll As Integer
        ' Empty text, decimals such as "1.5" and other non-integers fail TryParse. They become -1
        ' and show "Invalid". A typed "-3" parses and also shows "Invalid".
        If Not Integer.TryParse(txtReportRS232TxPoll.Text, iPoll) Then
            iPoll = -1
        End If
        Select Case iPoll
            Case 0
                lblReportRS232TxPollUnits.Text = "Disabled"
            Case 1
                lblReportRS232TxPollUnits.Text = "hour"
            Case 2 To 200
                lblReportRS232TxPollUnits.Text = "hours"
            Case 201
                lblReportRS232TxPollUnits.Text = "1 minute"

            ' 201 is taken by the Case above, so in effect this range covers 202 to 255.
            Case 201 To 255
                lblReportRS232TxPollUnits.Text = (iPoll - 200).ToString & " minutes"
            ' Every value from 0 to 255 matches an earlier Case, so this branch is reached only
            ' below 0 or above 255, and the inner test always holds.
            Case Else
                If iPoll < 0 OrElse iPoll > 255 Then
                    lblReportRS232TxPollUnits.Text = "Invalid"
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Accepts 0 to 255. Out of range, the multi-line message is shown and the text saved on Enter
    ''' is passed for restoring.
    ''' </summary>
    Private Sub txtReportRS232TxPoll_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportRS232TxPoll.Validating
        If Not (CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "RS232 Tx Poll can be from 1 to 255." & vbNewLine & _
                                                                  "0 disables." & vbNewLine & _
                                                                  "1-200 hours." & vbNewLine & _
                                                                  "201 to 255 = 1 to 55 minutes.", strOriginalText)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as the RS232 poll box. For example, 255 shows "55 minutes" and 200 shows
    ''' "hours".
    ''' </summary>
    Private Sub txtReportSMSTxPoll_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtReportSMSTxPoll.TextChanged
        Dim iPoll As Integer
        If Not Integer.TryParse(txtReportSMSTxPoll.Text, iPoll) Then
            iPoll = -1
        End If
        Select Case iPoll
            Case 0
                lblReportSMSTxPollUnits.Text = "Disabled"
            Case 1
                lblReportSMSTxPollUnits.Text = "hour"
            Case 2 To 200
                lblReportSMSTxPollUnits.Text = "hours"
            Case 201
                lblReportSMSTxPollUnits.Text = "1 minute"

            Case 201 To 255
                lblReportSMSTxPollUnits.Text = (iPoll - 200).ToString & " minutes"
            Case Else
                If iPoll < 0 OrElse iPoll > 255 Then
                    lblReportSMSTxPollUnits.Text = "Invalid"
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Same 0 to 255 range and message layout as the RS232 poll box, reporting failures under the
    ''' SMS name.
    ''' </summary>
    Private Sub txtReportSMSTxPoll_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportSMSTxPoll.Validating
        If Not (CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "SMS Tx Poll can be from 1 to 255." & vbNewLine & _
                                                                  "0 disables." & vbNewLine & _
                                                                  "1-200 hours." & vbNewLine & _
                                                                  "201 to 255 = 1 to 55 minutes.", strOriginalText)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same layout rules as the RS232 combo. Mode 1 shows the Zenritro rows, mode 3 moves the poll
    ''' row up and shows it, and any other value or no selection hides both.
    ''' </summary>
    Private Sub cboReportSMSTx_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboReportSMSTx.SelectedIndexChanged
        Select Case CInt(CType(sender, ComboBox).SelectedValue)
            Case 1
                lblReportSMSTxZenritro.Visible = True
                chkReportSMSTxZenritroIncludeAddressByte.Visible = True
                chkReportSMSTxZenritroIncludeTimeStamp.Visible = True
                chkReportSMSTxZenritroAsciiFormat.Visible = True
                lblReportSMSTxPoll.Visible = False
                txtReportSMSTxPoll.Visible = False
                lblReportSMSTxPollUnits.Visible = False
            Case 3
                lblReportSMSTxZenritro.Visible = False
                chkReportSMSTxZenritroIncludeAddressByte.Visible = False
                chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
                chkReportSMSTxZenritroAsciiFormat.Visible = False
                ' The poll row takes the hidden Zenritro header's position, so no empty gap is left
                ' above it.
                lblReportSMSTxPoll.Top = lblReportSMSTxZenritro.Top
                txtReportSMSTxPoll.Top = lblReportSMSTxPoll.Top
                lblReportSMSTxPollUnits.Top = lblReportSMSTxPoll.Top
                lblReportSMSTxPoll.Visible = True
                txtReportSMSTxPoll.Visible = True
                lblReportSMSTxPollUnits.Visible = True
            Case Else
                lblReportSMSTxZenritro.Visible = False
                chkReportSMSTxZenritroIncludeAddressByte.Visible = False
                chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
                chkReportSMSTxZenritroAsciiFormat.Visible = False
                lblReportSMSTxPoll.Visible = False
                txtReportSMSTxPoll.Visible = False
                lblReportSMSTxPollUnits.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Validated fires each time one of these controls loses focus after passing validation, even
    ''' when its value did not change. Just tabbing through a control therefore marks the page as
    ''' changed and causes a write on the next save.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As EventArgs) Handles cboReportManualTest.Validated, cboReportAutoTest.Validated, _
      cboReportLowBatteryMainUnit.Validated, cboReportLowBatteryDetector.Validated, _
        txtReportPrimaryPhoneStartHour.Validated, txtReportPrimaryPhoneStopHour.Validated, _
        txtReportSecondaryPhoneStartHour.Validated, txtReportSecondaryPhoneStopHour.Validated, _
        txtReportMainsFailDelay.Validated, txtReportMainsFailRepeat.Validated, _
        cboReportRS232Tx.Validated, chkReportRS232TxZenritroIncludeAddressByte.Validated, _
        chkReportRS232TxZenritroIncludeTimeStamp.Validated, chkReportRS232TxZenritroAsciiFormat.Validated, lblReportRS232TxPollUnits.Validated, _
        txtReportRS232TxPoll.Validated, _
        cboReportSMSTx.Validated, chkReportSMSTxZenritroIncludeAddressByte.Validated, _
        chkReportSMSTxZenritroIncludeTimeStamp.Validated, chkReportSMSTxZenritroAsciiFormat.Validated, cboReportMode.Validated, _
        lblReportSMSTxPollUnits.Validated, txtReportSMSTxPoll.Validated, cboReportSMSResponse.Validated
        ' This is the only place the flag is set by editing. Only RefreshFormData and SaveFormData
        ' clear it.
        blnDataChanged = True
    End Sub

End Class
