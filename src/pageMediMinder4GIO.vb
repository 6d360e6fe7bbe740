''' <summary>
''' This page shows six input and output option combos for the current customer, loads their saved
''' values from that customer's row, and writes them back in one UPDATE. Load binds each combo to
''' the option list for the customer's product model and version, selects the stored values, then
''' turns red the labels of options flagged as changed. Leaving a combo sets blnDataChanged, and
''' SaveFormData writes to the database only while that flag is set. blnFormLoaded stops
''' RefreshFormData from doing anything until Load has run.
''' </summary>
Public Class pageMediMinder4GIO
    Const PageTable As String = "tblMediMinder4G"

    Private blnDataChanged As Boolean
    Private blnFormLoaded As Boolean

    Private Sub pageMediMinder4GIO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnFormLoaded = True
        ' Binding must come first, because RefreshFormData selects each stored value by matching
        ' it against the "Key" member of the bound list.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub FillComboBoxes()
        'Fill combos with data
        setComboDataSource(cboInput1, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.Input1, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboInput2, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.Input2, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboOutput1, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.Output1, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboOutput2, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.Output2, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboOutput3, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.Output3, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboOutputRadio, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.OutputRadio, cCustomer.ProductModel, cCustomer.Version))
    End Sub

    Public Sub setComboDataSource(ByVal cboComboBox As System.Windows.Forms.ComboBox, ByVal oList As List(Of System.Collections.Generic.KeyValuePair(Of Integer, String)))

        ' KeyValuePair exposes Key and Value properties, so each item shows its text and yields
        ' its integer. The members are set before DataSource so that the first binding already
        ' uses them.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        ' Calls made before Load are ignored, because the combos have no lists to select from yet.
        If blnFormLoaded Then
            Dim Sql As String
            Dim rOptions As DataRow
            Dim oTable As DataTable
            oTable = New DataTable

            'Select Input table
            Sql = "SELECT * from tblMediMinder4G" &
                    " WHERE CustomerID = " & cCustomer.CustomerID.ToString
            If clsDatabase.FillDataTable(oTable, Sql) Then
                'If thats OK, load the data into the controls
                Try
                    ' Only the first row is used. If the customer has no row, or a column is
                    ' DBNull, the error is caught below and shown as a "General Error" box.
                    rOptions = oTable.Rows(0)
                    cboInput1.SelectedValue = CInt(rOptions.Item("Input1"))
                    cboInput2.SelectedValue = CInt(rOptions.Item("Input2"))
                    cboOutput1.SelectedValue = CInt(rOptions.Item("Output1"))
                    cboOutput2.SelectedValue = CInt(rOptions.Item("Output2"))
                    cboOutput3.SelectedValue = CInt(rOptions.Item("Output3"))
                    cboOutputRadio.SelectedValue = CInt(rOptions.Item("OutputRadio"))
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                'We need to display an error....
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' The flag is cleared whether or not loading worked, so a refresh never leaves an
            ' earlier edit pending for SaveFormData.
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' All six columns are written together. A combo with no selection sets its column to itself.
    ''' </summary>
    Private Sub UpdateDatabase()
        Dim Sql As String = "UPDATE " & PageTable & " SET" &
                        " Input1 = " & ComboValue(cboInput1, "Input1") &
                        ", Input2 = " & ComboValue(cboInput2, "Input2") &
                        ", Output1 = " & ComboValue(cboOutput1, "Output1") &
                        ", Output2 = " & ComboValue(cboOutput2, "Output2") &
                        ", Output3 = " & ComboValue(cboOutput3, "Output3") &
                        ", OutputRadio = " & ComboValue(cboOutputRadio, "OutputRadio") &
                        " WHERE CustomerID = " & cCustomer.CustomerID.ToString
        If Not (clsDatabase.ExecuteSQLUpdateStatement(Sql)) Then
            ' Restoring the flag means the next SaveFormData call tries the whole update again.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    Private Sub CheckChanges()
        Dim blnOptionsChanged() As Boolean = CheckData.OptionsChanged
        ' Flags 27 to 32 map in order to the six labels. A label is only ever set to red here and
        ' is never set back.
        If blnOptionsChanged(27) Then
            lblInput1.ForeColor = Color.Red
        End If
        If blnOptionsChanged(28) Then
            lblInput2.ForeColor = Color.Red
        End If
        If blnOptionsChanged(29) Then
            lblOutput1.ForeColor = Color.Red
        End If
        If blnOptionsChanged(30) Then
            lblOutput2.ForeColor = Color.Red
        End If
        If blnOptionsChanged(31) Then
            lblOutput3.ForeColor = Color.Red
        End If
        If blnOptionsChanged(32) Then
            lblOutputRadio.ForeColor = Color.Red
        End If
    End Sub

    Public Sub SaveFormData()
        'To Save Form Data, we must validate the form
        Me.Validate()
        'Then check if data has changed.
        If blnDataChanged Then
            ' The flag is cleared before the update, and UpdateDatabase sets it again only if the
            ' write fails.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Private Sub ControlValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInput1.Validated, cboInput2.Validated, cboOutput1.Validated, cboOutput2.Validated, cboOutput3.Validated, cboOutputRadio.Validated
        ' Leaving any combo counts as a change even if its value is the same, so the next save
        ' rewrites all six columns.
        blnDataChanged = True
    End Sub
End Class
