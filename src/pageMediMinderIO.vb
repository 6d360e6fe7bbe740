''' <summary>
''' Edits one customer's six input and output option settings, one combo box each, stored in one row
''' of tblMediMinder keyed by CustomerID. On load it picks diagrams by product model, binds each
''' combo to the option list for the customer's model and version, selects the stored values, then
''' marks options flagged by CheckData in red. A change flag, set as combos validate, decides
''' whether SaveFormData writes an UPDATE for the row.
''' </summary>
Public Class pageMediMinderIO
    Private Const PageTable As String = "tblMediMinder"
    ''' <summary>
    ''' True when a combo has validated since the last load or save, or when the last UPDATE failed,
    ''' so the next save retries.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Set at the start of Load; until then RefreshFormData returns without touching the database.
    ''' </summary>
    Private blnFormLoaded As Boolean

    Private Sub pageMediMinderIO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        blnFormLoaded = True
        ' MediGuardianFlash and MediGuardian share the MediGuardian diagrams; every other model
        ' gets the MediMinder ones.
        Select Case cCustomer.ProductModel
            Case LorroTix.ProductModels.MediGuardianFlash, LorroTix.ProductModels.MediGuardian
                picInput.Image = My.Resources.MediGuardianInput
                picOutput.Image = My.Resources.MediGuardianOutput
            Case Else
                picInput.Image = My.Resources.MediMinderInput
                picOutput.Image = My.Resources.MediMinderOutput
        End Select
        ' The lists must be bound before RefreshFormData, because SelectedValue only matches keys
        ' already in the DataSource.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub FillComboBoxes()
        setComboDataSource(cboInput1, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.Input1, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboInput2, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.Input2, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboOutput1, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.Output1, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboOutput2, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.Output2, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboOutput3, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.Output3, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboOutputRadio, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.OutputRadio, cCustomer.ProductModel, cCustomer.Version))
    End Sub

    ''' <summary>
    ''' The combo displays each pair's Value text, and SelectedValue returns or takes its integer
    ''' Key, which is the number stored in the table.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub
    Public Sub RefreshFormData()
        ' Load sets blnFormLoaded first, so this call from Load goes ahead.
        If Not blnFormLoaded Then Exit Sub
        Dim dt As New DataTable
        Dim strSQL As String
        Dim dr As DataRow
        strSQL = "SELECT * from tblMediMinder WHERE CustomerID = " & cCustomer.CustomerID.ToString
        If clsDatabase.FillDataTable(dt, strSQL) Then
            Try
                ' With no row for the customer, Rows(0) throws and the error shows in the message
                ' box, leaving the combos on their bound defaults.
                dr = dt.Rows(0)
                cboInput1.SelectedValue = CInt(dr("Input1"))
                cboInput2.SelectedValue = CInt(dr("Input2"))
                cboOutput1.SelectedValue = CInt(dr("Output1"))
                cboOutput2.SelectedValue = CInt(dr("Output2"))
                cboOutput3.SelectedValue = CInt(dr("Output3"))
                cboOutputRadio.SelectedValue = CInt(dr("OutputRadio"))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Cleared even after a load error, so SaveFormData writes nothing until a combo validates
        ' again.
        blnDataChanged = False
    End Sub

    Private Sub UpdateDatabase()
        Dim strSQL As String

        strSQL = "UPDATE tblMediMinder SET "
        ' A combo with no selection sets its column to itself, so the saved value is kept.
        strSQL = strSQL & "Input1 = " & ComboValue(cboInput1, "Input1")
        strSQL = strSQL & ", Input2 = " & ComboValue(cboInput2, "Input2")
        strSQL = strSQL & ", Output1 = " & ComboValue(cboOutput1, "Output1")
        strSQL = strSQL & ", Output2 = " & ComboValue(cboOutput2, "Output2")
        strSQL = strSQL & ", Output3 = " & ComboValue(cboOutput3, "Output3")
        strSQL = strSQL & ", OutputRadio = " & ComboValue(cboOutputRadio, "OutputRadio")
        strSQL = strSQL & " WHERE CustomerID = " & cCustomer.CustomerID.ToString

        ' On failure the flag is raised again, so the next SaveFormData call retries the same
        ' UPDATE.
        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    Private Sub CheckChanges()
        Dim blnChanged() As Boolean

        ' The result is indexed by ProductOption values. A flagged label turns red, and nothing
        ' here resets its colour.
        blnChanged = CheckData.OptionsChanged

        If blnChanged(clsMediMinder.ProductOption.Input1) Then lblInput1.ForeColor = Color.Red
        If blnChanged(clsMediMinder.ProductOption.Input2) Then lblInput2.ForeColor = Color.Red
        If blnChanged(clsMediMinder.ProductOption.Output1) Then lblOutput1.ForeColor = Color.Red
        If blnChanged(clsMediMinder.ProductOption.Output2) Then lblOutput2.ForeColor = Color.Red
        If blnChanged(clsMediMinder.ProductOption.Output3) Then lblOutput3.ForeColor = Color.Red
        If blnChanged(clsMediMinder.ProductOption.OutputRadio) Then lblOutputRadio.ForeColor = Color.Red

    End Sub

    Public Sub SaveFormData()
        ' Validate raises Validated on the focused combo, so a choice made just before saving sets
        ' blnDataChanged first.
        Me.Validate()
        If blnDataChanged Then
            ' Cleared before the write, and UpdateDatabase sets it back only if the UPDATE fails.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInput1.Validated, cboInput2.Validated, cboOutput1.Validated, cboOutput2.Validated, cboOutput3.Validated, cboOutputRadio.Validated
        ' Validated fires even when the selection is unchanged, so leaving any combo is enough to
        ' make the next save write.
        blnDataChanged = True
    End Sub
End Class
