' Edits one customer's report settings in the tblMediMinder row selected by CustomerID, using
' Windows Forms combo boxes, check boxes and numeric text boxes. On load it sets which rows are
' visible from the product model and version, binds each combo to its option list, reads the row
' into the controls, and turns labels red for options that CheckData reports as changed. The list
' binding must come before the read, because SelectedValue is matched against the bound Key
' values. Any Validated control sets blnDataChanged, and SaveFormData writes the controls back
' with one UPDATE only while that flag is set. The two transmit combos show either Zenritro check
' boxes or a poll row, and the poll text boxes take digits only, are range-checked on leaving and
' show their unit beside them.
Option Explicit On
Option Strict On

Imports System.Text

Public Class pageMediMinderReport
    ''' <summary>
    ''' ControlValidated sets blnDataChanged, and RefreshFormData and SaveFormData clear it;
    ''' UpdateDatabase sets it again on failure. blnFormLoaded stays False until the Load handler
    ''' runs, so a RefreshFormData call before then does nothing.
    ''' </summary>
    Private blnDataChanged, blnFormLoaded As Boolean
    ''' <summary>
    ''' Shared by all four numeric text boxes, it holds the text of whichever box was entered last.
    ''' That is the box being validated, because Enter fires before that box's Validating.
    ''' </summary>
    Private strOriginalText As String
    ''' <summary>
    ''' Replaced on each refresh; only its first row is read.
    ''' </summary>
    Private dtOptions As DataTable
    ''' <summary>
    ''' Used only by UpdateDatabase; the SELECT in RefreshFormData names the same table literally,
    ''' so a rename must change both.
    ''' </summary>
    Private Const PageTable As String = "tblMediMinder"

    Private Sub pageMediMinderReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Set before RefreshFormData is called below, since that method does nothing while this
        ' flag is False.
        Me.blnFormLoaded = True

        ' Security specific fields.
        If clsMediMinder.IsSecurity(cCustomer.ProductModel) Then
            Me.lblReportOpenClose.Visible = True
            Me.cboReportOpenClose.Visible = True
        Else
            Me.lblReportOpenClose.Visible = False
            Me.cboReportOpenClose.Visible = False
        End If
        If clsMediMinder.IsBritishDTMF(cCustomer.ProductModel) Then
            Me.lblReportRestore.Visible = False
            Me.cboReportRestore.Visible = False
        Else
            Me.lblReportRestore.Visible = True
            Me.cboReportRestore.Visible = True
        End If
        ' The SMS Zenritro checkboxes and poll row are not shown here; their visibility follows
        ' cboReportSMSTx_SelectedIndexChanged.
        If cCustomer.Version >= 16 Then
            ' Version 16 is the threshold for the SMS fields in every method here: FillComboBoxes,
            ' RefreshFormData and UpdateDatabase all skip the SMS controls below it, so these
            ' checks must change together.
            Me.lblReportSMSTx.Visible = True
            Me.cboReportSMSTx.Visible = True
            Me.picSMS.Visible = True
            Me.lblReportSMSResponse.Visible = True
            Me.cboReportSMSResponse.Visible = True
        Else
            Me.lblReportSMSTx.Visible = False
            Me.cboReportSMSTx.Visible = False
            Me.picSMS.Visible = False
            Me.lblReportSMSResponse.Visible = False
            Me.cboReportSMSResponse.Visible = False
        End If

        ' Set data lists.
        Me.FillComboBoxes()

        ' Load data from database.
        Me.RefreshFormData()

        ' Show changes in data.
        Me.CheckChanges()

    End Sub

    ''' <summary>
    ''' Validate runs validation for the control that has focus, so an edit still in progress raises
    ''' its Validated handler and sets blnDataChanged before the test below. If that control's
    ''' Validating is cancelled, no Validated is raised for it.
    ''' </summary>
    Public Sub SaveFormData()

        ' Data will only be saved if it is valid.
        Me.Validate()

        If Me.blnDataChanged Then
            Me.blnDataChanged = False
            Me.UpdateDatabase()
        End If

        ' The flag is cleared before the update and set again if it fails, so a failed update is
        ' attempted again on the next save.

    End Sub

#Region "Combo Boxes"

    ''' <summary>
    ''' Binds each report combo to the option list clsMediMinder returns for the customer's product
    ''' model and version. The SMS combos are bound only from version 16, matching the checks in
    ''' RefreshFormData and UpdateDatabase, which otherwise leave them alone; this must run before
    ''' RefreshFormData.
    ''' </summary>
    Private Sub FillComboBoxes()

        ' Report fields.
        Me.setComboDataSource(Me.cboReportMode, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportMode, cCustomer.ProductModel, cCustomer.Version))
        Me.setComboDataSource(Me.cboReportManualTest, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportManualTest, cCustomer.ProductModel, cCustomer.Version))
        Me.setComboDataSource(Me.cboReportRestore, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportRestore, cCustomer.ProductModel, cCustomer.Version))
        Me.setComboDataSource(Me.cboReportOpenClose, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportOpenClose, cCustomer.ProductModel, cCustomer.Version))
        Me.setComboDataSource(Me.cboReportLowBatteryMainUnit, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportLowBatteryMainUnit, cCustomer.ProductModel, cCustomer.Version))
        Me.setComboDataSource(Me.cboReportLowBatteryDetector, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportLowBatteryDetectors, cCustomer.ProductModel, cCustomer.Version))
        Me.setComboDataSource(Me.cboReportRS232Tx, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportRS232Tx, cCustomer.ProductModel, cCustomer.Version))
        If cCustomer.Version >= 16 Then
            setComboDataSource(Me.cboReportSMSTx, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportSMSTx, cCustomer.ProductModel, cCustomer.Version))
            setComboDataSource(Me.cboReportSMSResponse, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.ReportSMSResponse, cCustomer.ProductModel, cCustomer.Version))
        End If

    End Sub

    ' Standard routine to fill combo box control with data and set display and value members.
    Public Overloads Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))

        ' ValueMember and DisplayMember name the Key and Value properties of each KeyValuePair.
        ' SelectedValue is therefore the integer key stored in the database, and the text shown is
        ' the string.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList

    End Sub

#End Region

    ''' <summary>
    ''' Reads this customer's row and copies each column into its control, the SMS columns only from
    ''' version 16. It does nothing until Load has set blnFormLoaded.
    ''' </summary>
    Public Sub RefreshFormData()

        Dim dr As DataRow
        Dim strSQL As String

        If Me.blnFormLoaded Then

            ' A fresh table on each call keeps rows from an earlier refresh from piling up, so
            ' Rows(0) is the row just read.
            Me.dtOptions = New DataTable

            ' Construct the SQL clause to select the forms required data.
            strSQL = "SELECT ReportMode, ReportManualTest, ReportRestore, " &
                "ReportOpenClose, ReportMainsFailDelay, ReportMainsFailRepeat, " &
                "ReportLowBatteryMainUnit, ReportLowBatteryDetectors, ReportRS232Tx, " &
                "ReportRS232TxZenritroIncludeTimeStamp, ReportRS232TxZenritroIncludeAddressByte, " &
                "ReportRS232TxZenritroAsciiFormat, ReportRS232TxPoll, ReportSMSTx, " &
                "ReportSMSTxZenritroIncludeAddressByte, ReportSMSTxZenritroIncludeTimeStamp, ReportSMSTxZenritroAsciiFormat, " &
                "ReportSMSTxPoll, ReportSMSResponse " &
                "from tblMediMinder " &
                "WHERE CustomerID = " & cCustomer.CustomerID.ToString
            ' When FillDataTable reports failure, the controls keep whatever they held and only
            ' the message box is shown.
            If clsDatabase.FillDataTable(Me.dtOptions, strSQL) Then
                Try
                    ' If the query returns no row, Rows(0) throws inside the Try and the catch
                    ' shows the exception text. Controls set before any exception keep their new
                    ' values.
                    dr = Me.dtOptions.Rows(0)

                    ' Report Details.
                    Me.cboReportMode.SelectedValue = CInt(dr.Item("ReportMode"))
                    Me.cboReportManualTest.SelectedValue = CInt(dr.Item("ReportManualTest"))
                    Me.cboReportRestore.SelectedValue = CInt(dr.Item("ReportRestore"))
                    Me.cboReportOpenClose.SelectedValue = CInt(dr.Item("ReportOpenClose"))
                    Me.txtReportMainsFailDelay.Text = dr.Item("ReportMainsFailDelay").ToString
                    Me.txtReportMainsFailRepeat.Text = dr.Item("ReportMainsFailRepeat").ToString
                    Me.cboReportLowBatteryMainUnit.SelectedValue = CInt(dr.Item("ReportLowBatteryMainUnit"))
                    Me.cboReportLowBatteryDetector.SelectedValue = CInt(dr.Item("ReportLowBatteryDetectors"))
                    ' Changing SelectedValue here raises SelectedIndexChanged when the selection
                    ' moves, so the handler below shows or hides the Zenritro check boxes and poll
                    ' row to match the stored mode.
                    Me.cboReportRS232Tx.SelectedValue = CInt(dr.Item("ReportRS232Tx"))
                    Me.chkReportRS232TxZenritroIncludeAddressByte.Checked = CBool(dr.Item("ReportRS232TxZenritroIncludeAddressByte"))
                    Me.chkReportRS232TxZenritroIncludeTimeStamp.Checked = CBool(dr.Item("ReportRS232TxZenritroIncludeTimeStamp"))
                    Me.chkReportRS232TxZenritroAsciiFormat.Checked = CBool(dr.Item("ReportRS232TxZenritroAsciiFormat"))
                    ' Setting Text raises TextChanged, which fills the units label beside the box;
                    ' for example, a stored 230 shows "30 minutes".
                    Me.txtReportRS232TxPoll.Text = dr.Item("ReportRS232TxPoll").ToString
                    If cCustomer.Version >= 16 Then
                        Me.cboReportSMSTx.SelectedValue = CInt(dr.Item("ReportSMSTx"))
                        Me.chkReportSMSTxZenritroIncludeAddressByte.Checked = CBool(dr.Item("ReportSMSTxZenritroIncludeAddressByte"))
                        Me.chkReportSMSTxZenritroIncludeTimeStamp.Checked = CBool(dr.Item("ReportSMSTxZenritroIncludeTimeStamp"))
                        Me.chkReportSMSTxZenritroAsciiFormat.Checked = CBool(dr.Item("ReportSMSTxZenritroAsciiFormat"))
                        Me.txtReportSMSTxPoll.Text = dr.Item("ReportSMSTxPoll").ToString
                        Me.cboReportSMSResponse.SelectedValue = CInt(dr.Item("ReportSMSResponse"))
                    End If

                    dr = Nothing

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error",
                          MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Values written by code raise no Validated event, so the controls filled above do not
            ' set the flag. Clearing it here makes them the unchanged baseline, even when the read
            ' failed.
            Me.blnDataChanged = False

        End If

    End Sub

    ''' <summary>
    ''' Builds one UPDATE statement from the controls and runs it for this customer. A combo with no
    ''' selection is left out, so that column keeps its stored value. Each text box is always
    ''' written as CInt(Val(text)), and each check box as Boolean.ToString, that is True or False.
    ''' Every fragment ends in ", " so any combination can be appended before the last one is
    ''' trimmed.
    ''' </summary>
    Private Sub UpdateDatabase()

        Dim strSQL As New StringBuilder

        strSQL.Append("UPDATE " & PageTable & " SET ")

        ' Report Details.
        If Me.cboReportMode.SelectedValue IsNot Nothing Then
            strSQL.Append("ReportMode = " & Me.cboReportMode.SelectedValue.ToString & ", ")
        End If
        If Me.cboReportManualTest.SelectedValue IsNot Nothing Then
            strSQL.Append("ReportManualTest = " & Me.cboReportManualTest.SelectedValue.ToString & ", ")
        End If
        If Me.cboReportRestore.SelectedValue IsNot Nothing Then
            strSQL.Append("ReportRestore = " & Me.cboReportRestore.SelectedValue.ToString & ", ")
        End If
        If Me.cboReportOpenClose.SelectedValue IsNot Nothing Then
            strSQL.Append("ReportOpenClose = " & Me.cboReportOpenClose.SelectedValue.ToString & ", ")
        End If
        ' Val reads the leading number of the text and gives 0 for empty text, so "" is stored as
        ' 0 and "12" as 12. CInt then turns the Double into an Integer.
        strSQL.Append("ReportMainsFailDelay = " & CInt(Val(Me.txtReportMainsFailDelay.Text)).ToString & ", ")
        strSQL.Append("ReportMainsFailRepeat = " & CInt(Val(Me.txtReportMainsFailRepeat.Text)).ToString & ", ")
        If Me.cboReportLowBatteryMainUnit.SelectedValue IsNot Nothing Then
            strSQL.Append("ReportLowBatteryMainUnit = " & Me.cboReportLowBatteryMainUnit.SelectedValue.ToString & ", ")
        End If
        If Me.cboReportLowBatteryDetector.SelectedValue IsNot Nothing Then
            strSQL.Append("ReportLowBatteryDetectors = " & Me.cboReportLowBatteryDetector.SelectedValue.ToString & ", ")
        End If
        If Me.cboReportRS232Tx.SelectedValue IsNot Nothing Then
            strSQL.Append("ReportRS232Tx = " & Me.cboReportRS232Tx.SelectedValue.ToString & ", ")
        End If
        ' No control on this page sets this column; the header column is always written as True,
        ' and the SMS one below likewise.
        strSQL.Append("ReportRS232TxZenritroHeader = " & True.ToString & ", ")
        strSQL.Append("ReportRS232TxZenritroIncludeAddressByte = " & Me.chkReportRS232TxZenritroIncludeAddressByte.Checked.ToString & ", ")
        strSQL.Append("ReportRS232TxZenritroIncludeTimeStamp = " & Me.chkReportRS232TxZenritroIncludeTimeStamp.Checked.ToString & ", ")
        strSQL.Append("ReportRS232TxZenritroAsciiFormat = " & Me.chkReportRS232TxZenritroAsciiFormat.Checked.ToString & ", ")
        strSQL.Append("ReportRS232TxPoll = " & CInt(Val(Me.txtReportRS232TxPoll.Text)).ToString & ", ")
        If cCustomer.Version >= 16 Then
            If Me.cboReportSMSTx.SelectedValue IsNot Nothing Then
                strSQL.Append("ReportSMSTx = " & Me.cboReportSMSTx.SelectedValue.ToString & ", ")
            End If
            strSQL.Append("ReportSMSTxZenritroHeader = " & True.ToString & ", ")
            strSQL.Append("ReportSMSTxZenritroIncludeAddressByte = " & Me.chkReportSMSTxZenritroIncludeAddressByte.Checked.ToString & ", ")
            strSQL.Append("ReportSMSTxZenritroIncludeTimeStamp = " & Me.chkReportSMSTxZenritroIncludeTimeStamp.Checked.ToString & ", ")
            strSQL.Append("ReportSMSTxZenritroAsciiFormat = " & Me.chkReportSMSTxZenritroAsciiFormat.Checked.ToString & ", ")
            strSQL.Append("ReportSMSTxPoll = " & CInt(Val(Me.txtReportSMSTxPoll.Text)).ToString & ", ")
            If Me.cboReportSMSResponse.SelectedValue IsNot Nothing Then
                strSQL.Append("ReportSMSResponse = " & Me.cboReportSMSResponse.SelectedValue.ToString & ", ")
            End If
        End If
        ' Removes the ", " after the last fragment, so "ReportRS232TxPoll = 5, " becomes
        ' "ReportRS232TxPoll = 5". The text box fragments are appended unconditionally, so there
        ' is always at least one fragment to trim.
        strSQL.Remove(strSQL.Length - 2, 2)

        ' Uses the same CustomerID filter as the SELECT, so only this customer's row changes.
        strSQL.Append(" WHERE CustomerID = " & cCustomer.CustomerID.ToString)

        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL.ToString) Then
            Me.blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Colours labels and check boxes red where the array from CheckData.OptionsChanged holds True
    ''' at the index fixed here for each control. These indexes must match that array's layout, and
    ''' the array must have at least 84 entries or the indexing throws. Colours are only ever set to
    ''' red, never reset, and this runs once, from Load. SMS entries are coloured whatever the
    ''' version, even when those controls are hidden.
    ''' </summary>
    Private Sub CheckChanges()

        Dim bytChanges() As Boolean = CheckData.OptionsChanged

        ' Report Details.
        If bytChanges(61) Then Me.lblReportMode.ForeColor = Color.Red
        If bytChanges(62) Then Me.lblReportManualTest.ForeColor = Color.Red
        If bytChanges(63) Then Me.lblReportRestore.ForeColor = Color.Red
        If bytChanges(65) Then Me.lblReportMainsFailDelay.ForeColor = Color.Red
        If bytChanges(66) Then Me.lblReportMainsFailRepeat.ForeColor = Color.Red
        If bytChanges(67) Then Me.lblReportLowBatteryMainUnit.ForeColor = Color.Red
        If bytChanges(68) Then Me.lblReportLowBatteryDetector.ForeColor = Color.Red
        If bytChanges(69) Then Me.lblReportRS232Tx.ForeColor = Color.Red
        If bytChanges(71) Then Me.lblReportRS232TxZenritro.ForeColor = Color.Red
        ' The Zenritro label also turns red when any one of its three checkboxes has changed, not only
        ' when its own entry has.
        If bytChanges(72) OrElse bytChanges(73) OrElse bytChanges(74) Then Me.lblReportRS232TxZenritro.ForeColor = Color.Red
        If bytChanges(72) Then Me.chkReportRS232TxZenritroIncludeAddressByte.ForeColor = Color.Red
        If bytChanges(73) Then Me.chkReportRS232TxZenritroIncludeTimeStamp.ForeColor = Color.Red
        If bytChanges(74) Then Me.chkReportRS232TxZenritroAsciiFormat.ForeColor = Color.Red
        If bytChanges(75) Then Me.lblReportRS232TxPoll.ForeColor = Color.Red
        If bytChanges(76) Then Me.lblReportSMSTx.ForeColor = Color.Red
        If bytChanges(78) Then Me.lblReportSMSTxZenritro.ForeColor = Color.Red
        ' Same rule as the RS232 Zenritro label, using the SMS entries 79 to 81.
        If bytChanges(79) OrElse bytChanges(80) OrElse bytChanges(81) Then Me.lblReportSMSTxZenritro.ForeColor = Color.Red
        If bytChanges(79) Then Me.chkReportSMSTxZenritroIncludeAddressByte.ForeColor = Color.Red
        If bytChanges(80) Then Me.chkReportSMSTxZenritroIncludeTimeStamp.ForeColor = Color.Red
        If bytChanges(81) Then Me.chkReportSMSTxZenritroAsciiFormat.ForeColor = Color.Red
        If bytChanges(82) Then Me.lblReportSMSTxPoll.ForeColor = Color.Red
        If bytChanges(83) Then Me.lblReportSMSResponse.ForeColor = Color.Red

    End Sub

#Region "Text Box Validation"

    ''' <summary>
    ''' The mains-fail and poll boxes record their text on entry.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles _
        txtReportMainsFailDelay.Enter, txtReportMainsFailRepeat.Enter, txtReportRS232TxPoll.Enter, txtReportSMSTxPoll.Enter

        ' Save the original value so that it can be restored should the check fail.
        Me.strOriginalText = CType(sender, TextBox).Text

    End Sub

    ''' <summary>
    ''' Enter produces a carriage return in KeyPress, the first character of vbCrLf. Pressing it
    ''' moves focus to the container, which makes the box lose focus and run its Validating and
    ''' Validated handlers; the key itself is swallowed. Digits and control characters below a
    ''' space, such as Backspace, pass through, and every other printable character is discarded.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
        txtReportMainsFailDelay.KeyPress, txtReportMainsFailRepeat.KeyPress, txtReportRS232TxPoll.KeyPress, txtReportSMSTxPoll.KeyPress

        If e.KeyChar = CChar(vbCrLf) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Accepts 1 to 24. ValidateNumber gets the box, the range, the message and the text saved on
    ''' Enter. When it returns False, cancelling keeps focus in the box and stops Validated, so this
    ''' box does not set blnDataChanged.
    ''' </summary>
    Private Sub txtReportMainsFailDelay_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _
        txtReportMainsFailDelay.Validating

        If Not CheckData.ValidateNumber(CType(sender, TextBox), 1, 24, "Mains Fail Delay can be from 1 to 24 hours.", Me.strOriginalText) Then
            e.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' Same pattern as the delay box, but the lower bound here is 0 rather than 1.
    ''' </summary>
    Private Sub txtReportMainsFailRepeat_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _
        txtReportMainsFailRepeat.Validating

        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 24, "Mains Fail Repeat can be from 1 to 24 hours. 0 disables.", Me.strOriginalText) Then
            e.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' The range 0 to 255 is the same one the units label below maps: 0, 1 to 200 and 201 to 255
    ''' each get a label text.
    ''' </summary>
    Private Sub txtReportRS232TxPoll_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _
        txtReportRS232TxPoll.Validating

        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255,
                                        "RS232 Tx Poll can be from 1 to 255." & vbCrLf &
                                        "0 disables." & vbCrLf &
                                        "1-200 hours." & vbCrLf &
                                        "201 to 255 = 1 to 55 minutes.",
                                        Me.strOriginalText
                                        ) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Runs for every listed control whenever it passes validation on losing focus, even if its
    ''' value did not change. Tabbing through the page is therefore enough to make SaveFormData send
    ''' an UPDATE.
    ''' </summary>
    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles _
        cboReportMode.Validated, cboReportManualTest.Validated,
        cboReportRestore.Validated, cboReportOpenClose.Validated,
        txtReportMainsFailDelay.Validated, txtReportMainsFailRepeat.Validated,
        cboReportLowBatteryMainUnit.Validated, cboReportLowBatteryDetector.Validated,
        cboReportRS232Tx.Validated, chkReportRS232TxZenritroIncludeTimeStamp.Validated, chkReportRS232TxZenritroIncludeAddressByte.Validated, chkReportRS232TxZenritroAsciiFormat.Validated,
        txtReportRS232TxPoll.Validated,
        cboReportSMSTx.Validated, chkReportSMSTxZenritroIncludeTimeStamp.Validated, chkReportSMSTxZenritroIncludeAddressByte.Validated, chkReportSMSTxZenritroAsciiFormat.Validated,
        txtReportSMSTxPoll.Validated,
        cboReportSMSResponse.Validated

        Me.blnDataChanged = True

    End Sub

#End Region

#Region "Get RS232 Tx Option"

    ''' <summary>
    ''' Keeps the units label in step with the text as it is typed. Text that does not parse as an
    ''' Integer, including empty text, becomes -1 and falls to "Invalid". Worked values: 0 gives
    ''' "Disabled", 1 gives "hour", 150 gives "hours", 201 gives "1 minute", 230 gives 230 - 200 =
    ''' 30, "30 minutes", and 256 gives "Invalid".
    ''' </summary>
    Private Sub txtReportRS232TxPoll_TextChanged(sender As Object, e As EventArgs) Handles txtReportRS232TxPoll.TextChanged

        Dim i As Integer

        If Not Integer.TryParse(Me.txtReportRS232TxPoll.Text, i) Then i = CInt(-1)

        Select Case i
            Case 0
                Me.lblReportRS232TxPollUnits.Text = "Disabled"
            Case 1
                Me.lblReportRS232TxPollUnits.Text = "hour"
            Case 2 To 200
                Me.lblReportRS232TxPollUnits.Text = "hours"
            Case 201
                Me.lblReportRS232TxPollUnits.Text = "1 minute"
            Case 202 To 255
                Me.lblReportRS232TxPollUnits.Text = (CInt(i) - 200).ToString & " minutes"
            Case Else
                Me.lblReportRS232TxPollUnits.Text = "Invalid"
        End Select

    End Sub

    ''' <summary>
    ''' Value 1 shows the Zenritro check boxes and hides the poll row, 3 shows the poll row in place
    ''' of the check boxes, and any other value hides both. With no selection SelectedValue is
    ''' Nothing, and CInt(Nothing) gives 0, so that case also hides both.
    ''' </summary>
    Private Sub cboReportRS232Tx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportRS232Tx.SelectedIndexChanged

        Select Case CInt(CType(sender, ComboBox).SelectedValue)

            Case 1

                Me.lblReportRS232TxZenritro.Visible = True
                Me.chkReportRS232TxZenritroIncludeAddressByte.Visible = True
                Me.chkReportRS232TxZenritroIncludeTimeStamp.Visible = True
                Me.chkReportRS232TxZenritroAsciiFormat.Visible = True

                Me.lblReportRS232TxPoll.Visible = False
                Me.txtReportRS232TxPoll.Visible = False
                Me.lblReportRS232TxPollUnits.Visible = False

            Case 3

                Me.lblReportRS232TxZenritro.Visible = False
                Me.chkReportRS232TxZenritroIncludeAddressByte.Visible = False
                Me.chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
                Me.chkReportRS232TxZenritroAsciiFormat.Visible = False

                ' The poll row is moved up to the Zenritro row's position so no gap is left where the
                ' hidden checkboxes were. It is not moved back, because Case 1 hides the poll row.
                Me.lblReportRS232TxPoll.Top = Me.lblReportRS232TxZenritro.Top
                ' The text box and units label take the label's new Top, so all three stay on one
                ' line.
                Me.txtReportRS232TxPoll.Top = Me.lblReportRS232TxPoll.Top
                Me.lblReportRS232TxPollUnits.Top = Me.lblReportRS232TxPoll.Top

                Me.lblReportRS232TxPoll.Visible = True
                Me.txtReportRS232TxPoll.Visible = True
                Me.lblReportRS232TxPollUnits.Visible = True


            Case Else

                Me.lblReportRS232TxZenritro.Visible = False
                Me.chkReportRS232TxZenritroIncludeAddressByte.Visible = False
                Me.chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
                Me.chkReportRS232TxZenritroAsciiFormat.Visible = False

                Me.lblReportRS232TxPoll.Visible = False
                Me.txtReportRS232TxPoll.Visible = False
                Me.lblReportRS232TxPollUnits.Visible = False


        End Select

    End Sub

#End Region

#Region "Get SMS Tx Option"

    ''' <summary>
    ''' Uses the same mapping as txtReportRS232TxPoll_TextChanged: 255 gives 255 - 200 = 55, "55
    ''' minutes", and "x" fails to parse, becomes -1 and shows "Invalid".
    ''' </summary>
    Private Sub txtReportSMSTxPoll_TextChanged(sender As Object, e As EventArgs) Handles txtReportSMSTxPoll.TextChanged

        Dim i As Integer

        If Not Integer.TryParse(Me.txtReportSMSTxPoll.Text, i) Then i = CInt(-1)

        Select Case i
            Case 0
                Me.lblReportSMSTxPollUnits.Text = "Disabled"
            Case 1
                Me.lblReportSMSTxPollUnits.Text = "hour"
            Case 2 To 200
                Me.lblReportSMSTxPollUnits.Text = "hours"
            Case 201
                Me.lblReportSMSTxPollUnits.Text = "1 minute"
            Case 202 To 255
                Me.lblReportSMSTxPollUnits.Text = (CInt(i) - 200).ToString & " minutes"
            Case Else
                Me.lblReportSMSTxPollUnits.Text = "Invalid"
        End Select

    End Sub

    ''' <summary>
    ''' Same 0 to 255 range and cancel behaviour as the RS232 poll box.
    ''' </summary>
    Private Sub txtReportSMSTxPoll_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _
        txtReportSMSTxPoll.Validating

        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255,
                                        "SMS Tx Poll can be from 1 to 255." & vbCrLf &
                                        "0 disables." & vbCrLf &
                                        "1-200 hours." & vbCrLf &
                                        "201 to 255 = 1 to 55 minutes.",
                                        Me.strOriginalText
                                        ) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Same three cases as cboReportRS232Tx_SelectedIndexChanged: 1 shows the SMS Zenritro check
    ''' boxes, 3 moves the poll row up and shows it, and anything else hides both. No selection is
    ''' read as 0 and falls in that last case.
    ''' </summary>
    Private Sub cboReportSMSTx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportSMSTx.SelectedIndexChanged

        Select Case CInt(CType(sender, ComboBox).SelectedValue)

            Case 1

                Me.lblReportSMSTxZenritro.Visible = True
                Me.chkReportSMSTxZenritroIncludeAddressByte.Visible = True
                Me.chkReportSMSTxZenritroIncludeTimeStamp.Visible = True
                Me.chkReportSMSTxZenritroAsciiFormat.Visible = True

                Me.lblReportSMSTxPoll.Visible = False
                Me.txtReportSMSTxPoll.Visible = False
                Me.lblReportSMSTxPollUnits.Visible = False

            Case 3

                Me.lblReportSMSTxZenritro.Visible = False
                Me.chkReportSMSTxZenritroIncludeAddressByte.Visible = False
                Me.chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
                Me.chkReportSMSTxZenritroAsciiFormat.Visible = False

                ' The poll row takes the Zenritro row's position, as for RS232.
                Me.lblReportSMSTxPoll.Top = Me.lblReportSMSTxZenritro.Top
                Me.txtReportSMSTxPoll.Top = Me.lblReportSMSTxPoll.Top
                Me.lblReportSMSTxPollUnits.Top = Me.lblReportSMSTxPoll.Top

                Me.lblReportSMSTxPoll.Visible = True
                Me.txtReportSMSTxPoll.Visible = True
                Me.lblReportSMSTxPollUnits.Visible = True

            Case Else

                Me.lblReportSMSTxZenritro.Visible = False
                Me.chkReportSMSTxZenritroIncludeAddressByte.Visible = False
                Me.chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
                Me.chkReportSMSTxZenritroAsciiFormat.Visible = False

                Me.lblReportSMSTxPoll.Visible = False
                Me.txtReportSMSTxPoll.Visible = False
                Me.lblReportSMSTxPollUnits.Visible = False

        End Select

    End Sub

#End Region

End Class
