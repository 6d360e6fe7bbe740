''' <summary>
''' Lets the user edit the input and output settings held in the tblMedicalAlarmV4 row for
''' cCustomer.CustomerID, using fifteen combo boxes. On load it fills the combos from
''' clsMedicalAlarmV4.getOptionSelections, sets them from the stored row, and colours the labels of
''' options that CheckData reports as changed. Validating any combo sets blnDataChanged.
''' SaveFormData writes all fifteen columns back in one UPDATE, and only does so while that flag is
''' set; RefreshFormData and a successful update clear it. Within each output group, committing a
''' choice whose value is 255 in any of its combos sets every combo of that group to 255.
''' </summary>
Public Class pageMedicalAlarmV4IO

    ''' <summary>
    ''' Set by ControlValidated and cleared by RefreshFormData or a successful UpdateDatabase;
    ''' SaveFormData writes nothing while it is False.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Keeps RefreshFormData from querying the database or touching the combos before Load has run.
    ''' </summary>
    Private blnFormLoaded As Boolean

    Private Sub pageMedicalAlarmV4IO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must be set first, because RefreshFormData does nothing until this flag is True.
        ' FillComboBoxes runs before RefreshFormData so the combos already hold their items when
        ' the stored values are passed to FindComboItem.
        blnFormLoaded = True
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    ''' <summary>
    ''' Items.AddRange appends, so each call adds another copy of every option. Each call to
    ''' getOptionSelections returns one array, which is shared by every combo in that group, so all
    ''' four inputs offer the Input1 list. The radio output gets event and identity lists but has no
    ''' function combo.
    ''' </summary>
    Public Sub FillComboBoxes()
        Dim strOptions() As Object
        'Fill the combo with all possible options for input 1
        strOptions = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.Input1, cCustomer.ProductModel)
        cboInput1.Items.AddRange(strOptions)
        cboInput2.Items.AddRange(strOptions)
        cboInput3.Items.AddRange(strOptions)
        cboInput4.Items.AddRange(strOptions)
        '
        'Fill the combo with all possible events for Output 1
        strOptions = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.Output1Event, cCustomer.ProductModel)
        cboOutput1Event.Items.AddRange(strOptions)
        cboOutput2Event.Items.AddRange(strOptions)
        cboOutput3Event.Items.AddRange(strOptions)
        cboOutputRadioEvent.Items.AddRange(strOptions)

        'Fill the combo with all possible identities for output 1
        strOptions = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.Output1Identity, cCustomer.ProductModel)
        cboOutput1Identity.Items.AddRange(strOptions)
        cboOutput2Identity.Items.AddRange(strOptions)
        cboOutput3Identity.Items.AddRange(strOptions)
        cboOutputRadioIdentity.Items.AddRange(strOptions)

        'Fill the combo with all possible function for output 1
        strOptions = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.Output1Function, cCustomer.ProductModel)
        cboOutput1Function.Items.AddRange(strOptions)
        cboOutput2Function.Items.AddRange(strOptions)
        cboOutput3Function.Items.AddRange(strOptions)
    End Sub

    Public Sub RefreshFormData()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Reinitialise the form with current Database data
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim tblMedicalAlarmV4 As DataTable
        Dim vrow As DataRow
        Dim strSQL As String

        ' Called before Load, the method does nothing and leaves blnDataChanged as it was.
        If blnFormLoaded Then

            ' Retrieve the updated Database data
            tblMedicalAlarmV4 = New DataTable
            ' The customer ID is joined into the SQL as its ToString text, and only the first
            ' returned row is used.
            strSQL = "SELECT * from tblMedicalAlarmV4 " & _
                     "WHERE CustomerID = " & cCustomer.CustomerID.ToString
            ' If the fill fails, the combos keep their previous selections, yet the flag is still
            ' cleared below.
            If Not clsDatabase.FillDataTable(tblMedicalAlarmV4, strSQL) Then
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Try

                    ' If no row is returned, Rows(0) throws; if a column holds DBNull, CInt
                    ' throws. Both cases are caught below, and the combos after the failing one
                    ' keep their previous selections.
                    vrow = tblMedicalAlarmV4.Rows(0)
                    'Input combobox
                    ListItems.FindComboItem(cboInput1, CInt(vrow("Input1")))
                    ListItems.FindComboItem(cboInput2, CInt(vrow("Input2")))
                    ListItems.FindComboItem(cboInput3, CInt(vrow("Input3")))
                    ListItems.FindComboItem(cboInput4, CInt(vrow("Input4")))
                    'Output Events Combobox
                    ListItems.FindComboItem(cboOutput1Event, CInt(vrow("Output1Event")))
                    ListItems.FindComboItem(cboOutput2Event, CInt(vrow("Output2Event")))
                    ListItems.FindComboItem(cboOutput3Event, CInt(vrow("Output3Event")))
                    ListItems.FindComboItem(cboOutputRadioEvent, CInt(vrow("OutputRadioEvent")))
                    'Ouput Identities
                    ListItems.FindComboItem(cboOutput1Identity, CInt(vrow("Output1Identity")))
                    ListItems.FindComboItem(cboOutput2Identity, CInt(vrow("Output2Identity")))
                    ListItems.FindComboItem(cboOutput3Identity, CInt(vrow("Output3Identity")))
                    ListItems.FindComboItem(cboOutputRadioIdentity, CInt(vrow("OutputRadioIdentity")))
                    'Output Functions
                    ListItems.FindComboItem(cboOutput1Function, CInt(vrow("Output1Function")))
                    ListItems.FindComboItem(cboOutput2Function, CInt(vrow("Output2Function")))
                    ListItems.FindComboItem(cboOutput3Function, CInt(vrow("Output3Function")))
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            End If
            ' The flag is cleared even when loading failed, so a later SaveFormData writes nothing
            ' until a combo is validated again.
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' A combo with no ListItemNumeric selected keeps its column's stored value.
    ''' </summary>
    Private Sub UpdateDatabase()
        ' Every column is rebuilt from ComboValue in one statement, so a save rewrites all fifteen
        ' columns even if only one combo was edited.
        Dim strSQL As String

        'Prepare the SQL statement
        strSQL = "UPDATE tblMedicalAlarmV4 " & _
                 "SET Input1 = " & ComboValue(cboInput1, "Input1") & _
                 ", Input2 = " & ComboValue(cboInput2, "Input2") & _
                 ", Input3 = " & ComboValue(cboInput3, "Input3") & _
                 ", Input4 = " & ComboValue(cboInput4, "Input4") & _
                 ", Output1Event = " & ComboValue(cboOutput1Event, "Output1Event") & _
                 ", Output2Event = " & ComboValue(cboOutput2Event, "Output2Event") & _
                 ", Output3Event = " & ComboValue(cboOutput3Event, "Output3Event") & _
                 ", OutputRadioEvent = " & ComboValue(cboOutputRadioEvent, "OutputRadioEvent") & _
                 ", Output1Identity = " & ComboValue(cboOutput1Identity, "Output1Identity") & _
                 ", Output2Identity = " & ComboValue(cboOutput2Identity, "Output2Identity") & _
                 ", Output3Identity = " & ComboValue(cboOutput3Identity, "Output3Identity") & _
                 ", OutputRadioIdentity = " & ComboValue(cboOutputRadioIdentity, "OutputRadioIdentity") & _
                 ", Output1Function = " & ComboValue(cboOutput1Function, "Output1Function") & _
                 ", Output2Function = " & ComboValue(cboOutput2Function, "Output2Function") & _
                 ", Output3Function = " & ComboValue(cboOutput3Function, "Output3Function") & _
                 " WHERE CustomerID = " & cCustomer.CustomerID.ToString

        'Execute the SQL against the database
        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            ' The failure is only reported. blnDataChanged stays set, so the same edits are
            ' written again on the next save.
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            Exit Sub
        End If
        ' Reached only after the update succeeds, so a failed write leaves the edits pending.
        blnDataChanged = False

    End Sub

    ''' <summary>
    ''' Labels are only ever turned red here; nothing in this method restores their default colour.
    ''' </summary>
    Private Sub CheckChanges()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Function to hightlight option changes
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim blnProductOptionsChanged() As Boolean

        ' Retrieve option changes status
        blnProductOptionsChanged = CheckData.OptionsChanged

        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Input1) Then _
            lblInput1.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Input2) Then _
            lblInput2.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Input3) Then _
            lblInput3.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Input4) Then _
            lblInput4.ForeColor = Color.Red
        ' Each output label is shared by that output's event, identity and function flags, so any
        ' one of them turns it red. Each input label maps to exactly one flag.
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output1Event) Then _
            lblOutput1.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output2Event) Then _
            lblOutput2.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output3Event) Then _
            lblOutput3.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.OutputRadioEvent) Then _
            lblOutputRadio.ForeColor = Color.Red

        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output1Identity) Then _
            lblOutput1.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output2Identity) Then _
            lblOutput2.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output3Identity) Then _
            lblOutput3.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.OutputRadioIdentity) Then _
            lblOutputRadio.ForeColor = Color.Red

        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output1Function) Then _
            lblOutput1.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output2Function) Then _
            lblOutput2.ForeColor = Color.Red
        If blnProductOptionsChanged(clsMedicalAlarmV4.ProductOption.Output3Function) Then _
            lblOutput3.ForeColor = Color.Red

    End Sub

    Public Sub SaveFormData()
        ' Validate raises Validated for the control being edited, so a combo that still has focus
        ' sets blnDataChanged before the test below.
        Me.Validate()
        ' Validated fires even when the value did not change, so simply leaving a combo is enough
        ' to trigger a full write.
        If blnDataChanged Then UpdateDatabase()
    End Sub

    '*************************************************************************************************
    '*** EVENT PROCEDURES ****************************************************************************
    '*************************************************************************************************

    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInput3.Validated, cboInput2.Validated, cboInput1.Validated, cboOutputRadioIdentity.Validated, cboOutputRadioEvent.Validated, cboOutput3Identity.Validated, cboOutput3Function.Validated, cboOutput3Event.Validated, cboOutput2Identity.Validated, cboOutput2Function.Validated, cboOutput2Event.Validated, cboOutput1Identity.Validated, cboOutput1Function.Validated, cboOutput1Event.Validated, cboInput4.Validated
        'Set form data changed flag....
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only for user choices, so the FindComboItem calls below
    ''' do not re-enter this handler.
    ''' </summary>
    Private Sub cboOutput1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOutput1Identity.SelectionChangeCommitted, cboOutput1Function.SelectionChangeCommitted, cboOutput1Event.SelectionChangeCommitted

        '' Validate on no function selection
        Dim cboSender As ComboBox

        cboSender = CType(sender, ComboBox)
        ' Whichever of the three Output1 combos received the value 255, all three are set to 255.
        ' For example, if the user picks 255 in the function combo, the event and identity combos
        ' follow.
        If DirectCast(cboSender.SelectedItem, ListItemNumeric).Value = 255 Then
            ListItems.FindComboItem(cboOutput1Event, 255)
            ListItems.FindComboItem(cboOutput1Identity, 255)
            ListItems.FindComboItem(cboOutput1Function, 255)
        End If
    End Sub

    Private Sub cboOutput2_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOutput2Identity.SelectionChangeCommitted, cboOutput2Function.SelectionChangeCommitted, cboOutput2Event.SelectionChangeCommitted
        ' Validate on no function selection
        Dim cboSender As ComboBox

        cboSender = CType(sender, ComboBox)
        ' Applies the same 255 rule to the three Output2 combos.
        If DirectCast(cboSender.SelectedItem, ListItemNumeric).Value = 255 Then
            ListItems.FindComboItem(cboOutput2Event, 255)
            ListItems.FindComboItem(cboOutput2Identity, 255)
            ListItems.FindComboItem(cboOutput2Function, 255)
        End If
    End Sub

    Private Sub cboOutput3_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOutput3Identity.SelectionChangeCommitted, cboOutput3Function.SelectionChangeCommitted, cboOutput3Event.SelectionChangeCommitted
        ' Validate on no function selection
        Dim cboSender As ComboBox

        cboSender = CType(sender, ComboBox)
        ' Applies the same 255 rule to the three Output3 combos.
        If DirectCast(cboSender.SelectedItem, ListItemNumeric).Value = 255 Then
            ListItems.FindComboItem(cboOutput3Event, 255)
            ListItems.FindComboItem(cboOutput3Identity, 255)
            ListItems.FindComboItem(cboOutput3Function, 255)
        End If
    End Sub

    Private Sub cboOutputRadio_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOutputRadioIdentity.SelectionChangeCommitted, cboOutputRadioEvent.SelectionChangeCommitted
        ' Validate on no function selection
        Dim cboSender As ComboBox

        cboSender = CType(sender, ComboBox)
        ' The radio output has only event and identity combos, so only those two are forced to
        ' 255.
        If DirectCast(cboSender.SelectedItem, ListItemNumeric).Value = 255 Then
            ListItems.FindComboItem(cboOutputRadioEvent, 255)
            ListItems.FindComboItem(cboOutputRadioIdentity, 255)
        End If
    End Sub

    Private Sub grpInputOutput_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpInputOutput.Enter

    End Sub
End Class
