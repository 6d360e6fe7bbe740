' Edits a customer's cellular settings held in one row of tblMediMinder2. On load it shows or
' hides controls by customer version, binds the combo boxes to option lists, copies the customer's
' row into the controls and turns red the captions of options flagged as changed. Key-press
' handlers filter typed characters, Validating handlers range-check the numeric boxes, and every
' Validated control sets the shared blnDataChanged flag. SaveFormData, called from outside the
' page, flushes pending validation and writes all fields back in one UPDATE only while that flag
' is set. blnFormLoaded stops RefreshFormData from running before Load has shown, bound and filled
' the controls.
#Region "Imports"

Imports System.Text.RegularExpressions

#End Region

Public Class pageMediMinder2Cellular

#Region "Constants"

    Private Const PageTable As String = "tblMediMinder2"


#End Region

#Region "Private Variables"

    ' This flag is set if any data has been changed.  It causes an update of the database
    Private blnDataChanged As Boolean

    ' This flag is needed to avoid the refresh running before the form has been loaded.
    Private blnFormLoaded As Boolean

    ''' <summary>
    ''' Holds the text of whichever text box was entered last. EnterTextBoxToBeValidated sets it,
    ''' and both Validating handlers pass it to CheckData.ValidateNumber, so it only matches the box
    ''' being validated if focus went through that box's Enter event first.
    ''' </summary>
    Private strOriginalText As String

#End Region

#Region "Events"

    ''' <summary>
    ''' Runs once when the page loads. It sets visibility by version, binds the combo boxes, fills
    ''' them from the database and marks changed options. The order matters: RefreshFormData sets
    ''' SelectedValue by integer key, and that only selects an item once FillComboBoxes has bound a
    ''' list holding that key.
    ''' </summary>
    Private Sub pageMediMinder2Cellular_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set before RefreshFormData is called below, because RefreshFormData does nothing while
        ' this flag is False.
        blnFormLoaded = True

        ' Show or hide the newer controls depending on the version
        If cCustomer.Version >= 16 Then
            ' Version 16 or later shows every optional control. Versions 14 and 15 hide the second
            ' SIM and daily reset controls but show the audio and band controls. Anything below 14
            ' hides both groups. For example, version 15 fails the first test and passes the
            ' second, so the SIM2 APN box is hidden while the 3G band combo is shown.
            lblCellularSIM2APN.Visible = True
            txtCellularSIM2APN.Visible = True
            lblCellularSIM2Id.Visible = True
            lblCellularDailyReset.Visible = True
            cboCellularDailyReset.Visible = True

            lblCellularNoiseSuppression.Visible = True
            cboCellularNoiseSuppression.Visible = True
            lblCellularEchoCanceller.Visible = True
            cboCellularEchoCanceller.Visible = True
            lblCellular4GBand.Visible = True
            txtCellular4GBand.Visible = True
            lblCellular3GBand.Visible = True
            cboCellular3GBand.Visible = True

        ElseIf cCustomer.Version >= 14 Then

            ' The second SIM and daily reset controls need version 16, so they stay hidden in this
            ' 14–15 branch.
            lblCellularSIM2APN.Visible = False
            txtCellularSIM2APN.Visible = False
            lblCellularSIM2Id.Visible = False
            lblCellularDailyReset.Visible = False
            cboCellularDailyReset.Visible = False

            lblCellularNoiseSuppression.Visible = True
            cboCellularNoiseSuppression.Visible = True
            lblCellularEchoCanceller.Visible = True
            cboCellularEchoCanceller.Visible = True
            lblCellular4GBand.Visible = True
            txtCellular4GBand.Visible = True
            lblCellular3GBand.Visible = True
            cboCellular3GBand.Visible = True

        Else

            ' Below version 14 every optional control is hidden. RefreshFormData still fills them
            ' and UpdateDatabase still writes them back.
            lblCellularSIM2APN.Visible = False
            txtCellularSIM2APN.Visible = False
            lblCellularSIM2Id.Visible = False
            lblCellularDailyReset.Visible = False
            cboCellularDailyReset.Visible = False

            lblCellularNoiseSuppression.Visible = False
            cboCellularNoiseSuppression.Visible = False
            lblCellularEchoCanceller.Visible = False
            cboCellularEchoCanceller.Visible = False
            lblCellular4GBand.Visible = False
            txtCellular4GBand.Visible = False
            lblCellular3GBand.Visible = False
            cboCellular3GBand.Visible = False

        End If

        ' Fill the combo boxes
        FillComboBoxes()

        ' Refresh data on the screen
        RefreshFormData()

        ' Check if anything as changed that needs to be highlighted
        CheckChanges()

    End Sub

#End Region

#Region "Public Routines"

    ''' <summary>
    ''' Entry point used by the page's owner to save edits. Nothing is written unless a Validated
    ''' handler has set blnDataChanged since the last refresh or save.
    ''' </summary>
    Public Sub SaveFormData()

        ' Forces validation of the control that currently has focus. Its Validated event can then
        ' set blnDataChanged for an edit the user has not yet left, before the flag is tested
        ' below.
        Me.Validate()

        If blnDataChanged Then
            ' The flag is cleared before the update, and UpdateDatabase sets it again when the
            ' update reports failure, so a later call to SaveFormData retries the write.
            blnDataChanged = False
            UpdateDatabase()
        End If

    End Sub

#End Region

#Region "Private Routines"


    ''' <summary>
    ''' Binds each option combo box to the list for its option, product model and version. This must
    ''' run before RefreshFormData so that the stored integer codes can be matched to list keys.
    ''' </summary>
    Private Sub FillComboBoxes()

        ' The same model and version feed every call, so each list can differ by customer as well
        ' as by option. The daily reset list is bound even when its combo is hidden.
        setComboDataSource(cboCellularDailyReset, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.CellularDailyReset,
                                                                        cCustomer.ProductModel,
                                                                        cCustomer.Version))

        setComboDataSource(cboCellularMode, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.CellularMode,
                                                                        cCustomer.ProductModel,
                                                                        cCustomer.Version))

        setComboDataSource(cboCellularTransmitLevel, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.CellularTransmitLevel,
                                                             cCustomer.ProductModel,
                                                             cCustomer.Version))

        setComboDataSource(cboCellularReceiveLevel, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.CellularReceiveLevel,
                                                             cCustomer.ProductModel,
                                                             cCustomer.Version))

        setComboDataSource(cboCellularNetworkAMR, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.CellularNetworkAMR,
                                                             cCustomer.ProductModel,
                                                             cCustomer.Version))

        setComboDataSource(cboCellularNoiseSuppression, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.CellularNoiseSuppression,
                                                             cCustomer.ProductModel,
                                                             cCustomer.Version))

        setComboDataSource(cboCellularEchoCanceller, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.CellularEchoCanceller,
                                                             cCustomer.ProductModel,
                                                             cCustomer.Version))

        setComboDataSource(cboCellular3GBand, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.Cellular3GBand,
                                                             cCustomer.ProductModel,
                                                             cCustomer.Version))

    End Sub

    ''' <summary>
    ''' Binds a combo box to a list of integer/text pairs. The text is displayed, and the integer
    ''' key becomes SelectedValue. That key is what RefreshFormData assigns and what UpdateDatabase
    ''' writes.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox,
                                ByVal oList As List(Of KeyValuePair(Of Integer, String)))

        ' DisplayMember and ValueMember are set before DataSource, so the binding uses the pair's
        ' Value and Key properties from the moment the list is attached.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        ' Assigning a new list replaces any earlier binding. Calling FillComboBoxes again resets
        ' each combo's selection to the list's default.
        cboComboBox.DataSource = oList

    End Sub

    ''' <summary>
    ''' Reads the current customer's row and copies every column into its control. Text columns go
    ''' into text boxes and labels, integer codes become combo SelectedValue keys, and flags go into
    ''' check boxes. Afterwards it clears blnDataChanged, so the loaded values count as unchanged.
    ''' </summary>
    Public Sub RefreshFormData()

        Dim strSQL As String
        Dim dt As DataTable

        ' If called before Load has set blnFormLoaded, this method does nothing at all, including
        ' leaving blnDataChanged untouched.
        If blnFormLoaded Then

            ' Instantiate a new DataTable.
            dt = New DataTable

            ' Build SQL String
            strSQL = "SELECT CellularSIMAPN, CellularSIMIdentity, " &
                                        "CellularSIM2APN, CellularSIM2Identity, " &
                                        "CellularNetworkUser, CellularNetworkPassword, CellularDailyReset, " &
                                        "CellularPollTime, CellularMode, CellularTransmitLevel, " &
                                        "CellularReceiveLevel, CellularNetworkAMR, CellularNetworkRateGSM_FR, " &
                                        "CellularNetworkRateGSM_EFR, CellularNetworkRateGSM_HR, CellularNetworkRateAMR_FR, " &
                                        "CellularNetworkRateAMR_HR, CellularNetworkRateGSM_AMR_WB, " &
                                        "CellularNetworkRateUMTS_AMR_NB, CellularNetworkRateUMTS_AMR_WB, " &
                                        "CellularSidetoneGain, CellularNoiseSuppression, CellularEchoCanceller, Cellular4GBand, Cellular3GBand " &
                                   "FROM tblMediMinder2 " &
                                   "WHERE CustomerID = " & cCustomer.CustomerID.ToString

            ' Fill Datatable
            If FillDataTable(dt, strSQL) Then
                ' A missing row or a null column throws inside this block. The message is shown,
                ' and the controls after the failing field keep their previous values. For
                ' example, a null CellularDailyReset makes CInt fail, so poll time, mode and every
                ' later field are not refreshed.
                Try

                    ' Only the first row is used. The query filters by CustomerID, so one row per
                    ' customer is expected. With no rows, Rows(0) throws and is reported by the
                    ' Catch below.
                    With dt.Rows(0)

                        ' Populate Data on Form
                        txtCellularSIMAPN.Text = .Item("CellularSIMAPN").ToString
                        lblCellularSIMId.Text = .Item("CellularSIMIdentity").ToString

                        txtCellularSIM2APN.Text = .Item("CellularSIM2APN").ToString
                        lblCellularSIM2Id.Text = .Item("CellularSIM2Identity").ToString

                        txtCellularNetworkUser.Text = .Item("CellularNetworkUser").ToString
                        txtCellularNetworkPassword.Text = .Item("CellularNetworkPassword").ToString
                        ' If the list bound to this combo has no item with this key, the
                        ' assignment does not select the stored value. Whatever the combo then
                        ' shows is what UpdateDatabase writes back.
                        cboCellularDailyReset.SelectedValue = CInt(.Item("CellularDailyReset"))
                        txtCellularPollTime.Text = .Item("CellularPollTime").ToString
                        cboCellularMode.SelectedValue = CInt(.Item("CellularMode"))
                        cboCellularTransmitLevel.SelectedValue = CInt(.Item("CellularTransmitLevel"))
                        cboCellularReceiveLevel.SelectedValue = CInt(.Item("CellularReceiveLevel"))
                        cboCellularNetworkAMR.SelectedValue = CInt(.Item("CellularNetworkAMR"))
                        txtCellularSidetoneGain.Text = .Item("CellularSidetoneGain").ToString

                        ' Network Rate
                        chkCellularNetworkRateGSM_FR.Checked = CBool(.Item("CellularNetworkRateGSM_FR"))
                        chkCellularNetworkRateGSM_EFR.Checked = CBool(.Item("CellularNetworkRateGSM_EFR"))
                        chkCellularNetworkRateGSM_HR.Checked = CBool(.Item("CellularNetworkRateGSM_HR"))
                        chkCellularNetworkRateAMR_FR.Checked = CBool(.Item("CellularNetworkRateAMR_FR"))
                        chkCellularNetworkRateAMR_HR.Checked = CBool(.Item("CellularNetworkRateAMR_HR"))
                        chkCellularNetworkRateGSM_AMR_WB.Checked = CBool(.Item("CellularNetworkRateGSM_AMR_WB"))
                        chkCellularNetworkRateUMTS_AMR_NB.Checked = CBool(.Item("CellularNetworkRateUMTS_AMR_NB"))
                        chkCellularNetworkRateUMTS_AMR_WB.Checked = CBool(.Item("CellularNetworkRateUMTS_AMR_WB"))

                        ' Noise Supression - EchoCanceller
                        cboCellularNoiseSuppression.SelectedValue = CInt(.Item("CellularNoiseSuppression"))
                        cboCellularEchoCanceller.SelectedValue = CInt(.Item("CellularEchoCanceller"))

                        ' 4G band 3G band
                        txtCellular4GBand.Text = .Item("Cellular4GBand").ToString
                        ' The 3G band is stored as an integer code picked from a list, while the
                        ' 4G band above is kept as text entered in a hex-only box.
                        cboCellular3GBand.SelectedValue = CInt(.Item("Cellular3GBand"))

                    End With

                Catch ex As Exception

                    ' 01/07/2016 - Issue 6: Added to print out error and to handle missing corresponding data in the different tables
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                ' Reached when FillDataTable reports failure. The controls keep their old
                ' contents, but the SIM2 check and the flag reset below still run.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' A stored SIM2 APN of "NA" hides the second SIM controls even on version 16 or later,
            ' overriding what Load set. The check runs after both the success and failure paths,
            ' so it reads whatever text the box holds.
            If txtCellularSIM2APN.Text = "NA" Then

                lblCellularSIM2APN.Visible = False
                txtCellularSIM2APN.Visible = False
                lblCellularSIM2Id.Visible = False

            End If

            ' Reset Data changed Flag
            blnDataChanged = False

        End If

    End Sub

    ''' <summary>
    ''' Builds one UPDATE for the current customer from every control on the page. It runs only from
    ''' SaveFormData, which has already cleared blnDataChanged. On failure it sets the flag again so
    ''' a later save retries.
    ''' </summary>
    Private Sub UpdateDatabase()

        Dim strSQL As New System.Text.StringBuilder

        ' Build UPDATE Statement
        strSQL.Append("UPDATE tblMediMinder2 SET ")
        'Update DB fields in Cellular page
        strSQL.Append("CellularSIMAPN = '" & txtCellularSIMAPN.Text.Replace("'", "''") & "', ")
        ' Text values are wrapped in single quotes with embedded quotes doubled. A value such as
        ' O'Brien is written as 'O''Brien', so the statement stays well formed.
        strSQL.Append("CellularSIMIdentity = '" & lblCellularSIMId.Text.Replace("'", "''") & "', ")
        strSQL.Append("CellularSIM2APN = '" & txtCellularSIM2APN.Text.Replace("'", "''") & "', ")
        strSQL.Append("CellularSIM2Identity = '" & lblCellularSIM2Id.Text.Replace("'", "''") & "', ")

        strSQL.Append("CellularNetworkUser = '" & txtCellularNetworkUser.Text.Replace("'", "''") & "', ")
        strSQL.Append("CellularNetworkPassword = '" & txtCellularNetworkPassword.Text.Replace("'", "''") & "', ")
        ' A combo with no selection contributes no assignment, so its column keeps its stored
        ' value instead of receiving an empty value.
        If cboCellularDailyReset.SelectedValue IsNot Nothing Then
            strSQL.Append("CellularDailyReset = " & cboCellularDailyReset.SelectedValue.ToString & ", ")
        End If
        ' Poll time and sidetone gain are inserted unquoted as typed. The key-press filter and the
        ' 0–255 Validating check are what keep these boxes numeric.
        strSQL.Append("CellularPollTime = " & txtCellularPollTime.Text & ", ")
        If cboCellularMode.SelectedValue IsNot Nothing Then
            strSQL.Append("CellularMode = " & cboCellularMode.SelectedValue.ToString & ", ")
        End If
        If cboCellularTransmitLevel.SelectedValue IsNot Nothing Then
            strSQL.Append("CellularTransmitLevel = " & cboCellularTransmitLevel.SelectedValue.ToString & ", ")
        End If
        If cboCellularReceiveLevel.SelectedValue IsNot Nothing Then
            strSQL.Append("CellularReceiveLevel = " & cboCellularReceiveLevel.SelectedValue.ToString & ", ")
        End If
        If cboCellularNetworkAMR.SelectedValue IsNot Nothing Then
            strSQL.Append("CellularNetworkAMR = " & cboCellularNetworkAMR.SelectedValue.ToString & ", ")
        End If

        ' Network Rate
        strSQL.Append("CellularNetworkRateGSM_FR = " & chkCellularNetworkRateGSM_FR.Checked.ToString & ", ")
        ' Checked.ToString produces the words True or False, which are inserted unquoted into the
        ' statement.
        strSQL.Append("CellularNetworkRateGSM_EFR = " & chkCellularNetworkRateGSM_EFR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateGSM_HR = " & chkCellularNetworkRateGSM_HR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateAMR_FR = " & chkCellularNetworkRateAMR_FR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateAMR_HR = " & chkCellularNetworkRateAMR_HR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateGSM_AMR_WB = " & chkCellularNetworkRateGSM_AMR_WB.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateUMTS_AMR_NB = " & chkCellularNetworkRateUMTS_AMR_NB.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateUMTS_AMR_WB = " & chkCellularNetworkRateUMTS_AMR_WB.Checked.ToString & ", ")

        ' Follows the same unquoted numeric pattern as poll time, relying on this box's key filter
        ' and Validating range check.
        strSQL.Append("CellularSidetoneGain = " & txtCellularSidetoneGain.Text & ", ")

        ' Noise Supression - EchoCanceller
        If cboCellularNoiseSuppression.SelectedValue IsNot Nothing Then
            strSQL.Append("CellularNoiseSuppression = " & cboCellularNoiseSuppression.SelectedValue.ToString & ", ")
        End If
        If cboCellularEchoCanceller.SelectedValue IsNot Nothing Then
            strSQL.Append("CellularEchoCanceller = " & cboCellularEchoCanceller.SelectedValue.ToString & ", ")
        End If
        If cboCellular3GBand.SelectedValue IsNot Nothing Then
            strSQL.Append("Cellular3GBand = " & cboCellular3GBand.SelectedValue.ToString & ", ")
        End If
        ' This assignment is always appended last and ends with ", ". Removing the final two
        ' characters therefore always strips exactly that separator. For example,
        ' "...Cellular4GBand = '1A', " becomes "...Cellular4GBand = '1A'" before the WHERE clause
        ' is added.
        strSQL.Append("Cellular4GBand = '" & txtCellular4GBand.Text.Replace("'", "''") & "', ")

        ' Remove trailing comma
        strSQL.Remove(strSQL.Length - 2, 2)

        ' Append WHERE clause
        strSQL.Append(" WHERE CustomerID = " & cCustomer.CustomerID.ToString)

        ' Execute Database Update
        If Not ExecuteSQLUpdateStatement(strSQL.ToString) Then
            ' The failure is reported and the dirty flag restored. The controls keep the user's
            ' edits, so the next SaveFormData call sends the same values again.
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            blnDataChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Turns a label or check box caption red for each option that CheckData.OptionsChanged reports
    ''' as changed. It only sets red and never resets a colour, so a caption stays red for the life
    ''' of the page.
    ''' </summary>
    Private Sub CheckChanges()

        ' Check which fields have changed and mark as appropriate
        Dim blnOptionValueChanged() As Boolean = CheckData.OptionsChanged

        ' The array is indexed by the integer value of each ProductOption member. OptionsChanged
        ' must therefore be at least as long as the largest option value tested here.
        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularSIMAPN) Then
            lblCellularSIMAPN.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularSIM2APN) Then
            lblCellularSIM2APN.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkUser) Then
            lblCellularNetworkUser.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkPassword) Then
            lblCellularNetworkPassword.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularDailyReset) Then
            lblCellularDailyReset.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularPollTime) Then
            lblCellularPollTime.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularMode) Then
            lblCellularMode.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularTransmitLevel) Then
            lblCellularTransmitLevel.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularReceiveLevel) Then
            lblCellularReceiveLevel.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkAMR) Then
            lblCellularNetworkAMR.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularSidetoneGain) Then
            lblCellularSidetoneGain.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkRateGSM_FR) Then
            chkCellularNetworkRateGSM_FR.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkRateGSM_EFR) Then
            chkCellularNetworkRateGSM_EFR.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkRateGSM_HR) Then
            chkCellularNetworkRateGSM_HR.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkRateAMR_FR) Then
            chkCellularNetworkRateAMR_FR.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkRateAMR_HR) Then
            chkCellularNetworkRateAMR_HR.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkRateGSM_AMR_WB) Then
            chkCellularNetworkRateGSM_AMR_WB.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkRateUMTS_AMR_NB) Then
            chkCellularNetworkRateUMTS_AMR_NB.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNetworkRateUMTS_AMR_WB) Then
            chkCellularNetworkRateUMTS_AMR_WB.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularNoiseSuppression) Then
            lblCellularNoiseSuppression.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.CellularEchoCanceller) Then
            lblCellularEchoCanceller.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.Cellular4GBand) Then
            lblCellular4GBand.ForeColor = Color.Red
        End If

        If blnOptionValueChanged(clsMediMinder2.ProductOption.Cellular3GBand) Then
            lblCellular3GBand.ForeColor = Color.Red
        End If

    End Sub

#End Region

#Region "Validation Routines"

    ''' <summary>
    ''' Captures the box's text when it gains focus, giving the Validating handlers a value to pass
    ''' alongside the range check.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCellularNetworkUser.Enter,
                                                                                        txtCellularNetworkPassword.Enter,
                                                                                        txtCellularPollTime.Enter,
                                                                                        txtCellularSIMAPN.Enter,
                                                                                        txtCellularSIM2APN.Enter,
                                                                                        txtCellularSidetoneGain.Enter,
                                                                                        txtCellular4GBand.Enter

        ' Store the original text
        strOriginalText = CType(sender, TextBox).Text

    End Sub

    ' 04/02/2014 Added as part of ML-38.
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCellularPollTime.KeyPress,
                                                                                                   txtCellularSidetoneGain.KeyPress

        ' Enter moves focus to the parent container and swallows the key. Leaving the box raises
        ' its Validating and Validated events, just as tabbing out would.
        If e.KeyChar = ControlChars.Cr Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            ' Only printable non-digits are blocked. Control characters below space, such as
            ' Backspace (code 8), pass through, so editing keys still work.
            e.Handled = True
        End If

    End Sub

    ' 10/03/2014 Added as part of ML-38.
    Private Sub AlphaNumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCellularSidetoneGain.KeyPress,
                                                                                                      txtCellularPollTime.KeyPress,
                                                                                                      txtCellularNetworkPassword.KeyPress

        ' Also attached to the poll time and sidetone gain boxes, which NumericTextBox_KeyPress
        ' handles too. Neither handler ever clears e.Handled, so a key is blocked if either one
        ' rejects it, and letters stay blocked in those two boxes.
        If e.KeyChar = ControlChars.Cr Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not CheckRegEx("[a-zA-Z0-9]", e.KeyChar) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If

    End Sub

    ' 14/09/2016 Added as part of SAA-5 - New Cellular Options for MM2 Code
    Private Sub HexTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCellular4GBand.KeyPress

        ' Accepts only hexadecimal digits in either case. As in the other filters, Enter moves
        ' focus away and control characters are let through.
        If e.KeyChar = ControlChars.Cr Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not CheckRegEx("[a-fA-F0-9]", e.KeyChar) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If

    End Sub

    Private Sub NetworkPasswordTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCellularSidetoneGain.KeyPress,
                                                                                                        txtCellularPollTime.KeyPress

    End Sub

    ' 10/03/2014 Added as part of ML-38.
    Private Sub NetworkUserTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCellularNetworkUser.KeyPress

        ' The user name also allows '.' and '@' on top of letters and digits. All other printable
        ' characters are dropped.
        If e.KeyChar = ControlChars.Cr Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not CheckRegEx("[a-zA-Z0-9.@]", e.KeyChar) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Rejects values outside 0–255. Setting e.Cancel keeps focus in the box and stops Validated
    ''' from firing, so an out-of-range value never marks the page as changed.
    ''' </summary>
    Private Sub txtCellularSidetoneGain_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCellularSidetoneGain.Validating

        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Cellular Sidetone Gain can be from 0 to 255.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub txtCellularPollTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCellularPollTime.Validating

        ' Same 0–255 rule as sidetone gain, with its own message. Both checks depend on
        ' strOriginalText having been captured by this box's Enter event.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Cellular Poll Time can be from 0 to 255.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Shared by every editable control. Any control that passes validation sets the dirty flag,
    ''' even if its value did not change, so leaving a field is enough to make SaveFormData write
    ''' the whole row.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCellularNetworkUser.Validated,
                                                                                       txtCellularNetworkPassword.Validated,
                                                                                       txtCellularPollTime.Validated,
                                                                                       cboCellularMode.Validated,
                                                                                       cboCellularTransmitLevel.Validated,
                                                                                       cboCellularReceiveLevel.Validated,
                                                                                       cboCellularNetworkAMR.Validated,
                                                                                       txtCellularSIMAPN.Validated,
                                                                                       txtCellularSIM2APN.Validated,
                                                                                       txtCellularSidetoneGain.Validated,
                                                                                       cboCellularNoiseSuppression.Validated,
                                                                                       cboCellularEchoCanceller.Validated,
                                                                                       cboCellularDailyReset.Validated,
                                                                                       cboCellular3GBand.Validated,
                                                                                       txtCellular4GBand.Validated,
                                                                                       chkCellularNetworkRateGSM_FR.Validated,
                                                                                       chkCellularNetworkRateGSM_EFR.Validated,
                                                                                       chkCellularNetworkRateGSM_HR.Validated,
                                                                                       chkCellularNetworkRateAMR_FR.Validated,
                                                                                       chkCellularNetworkRateAMR_HR.Validated,
                                                                                       chkCellularNetworkRateGSM_AMR_WB.Validated,
                                                                                       chkCellularNetworkRateUMTS_AMR_NB.Validated,
                                                                                       chkCellularNetworkRateUMTS_AMR_WB.Validated

        ' Set flag if information changed
        blnDataChanged = True

    End Sub

    ' 04/02/2014 Added to Validate the Cellular Details
    Private Function CheckRegEx(ByVal RegExText As String,
                                ByVal Text As String) As Boolean


        ' Instantiate an instance of the Regular Expression class
        Dim RegExp As New System.Text.RegularExpressions.Regex(RegExText)

        ' Determine if text is matched
        If RegExp.IsMatch(Text) Then
            ' Callers pass a single key character converted to a string. The unanchored pattern
            ' then tests just that one character. For example, "[a-fA-F0-9]" matches "c" but not
            ' "g".
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
