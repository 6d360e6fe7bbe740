' Edits six input and output option settings for the current customer's row in tblMediMinder2
' through combo boxes. On load, the combos are bound to option lists for the customer's product
' model and version, then filled from the stored row, and the labels of options flagged as changed
' turn red. Leaving any combo marks the page dirty. SaveFormData writes all six values back in one
' UPDATE only when that flag is set, and a failed write leaves the flag set so the next save
' retries.
Option Explicit On
Public Class pageMediMinder2IO
    Private Const PageTable As String = "tblMediMinder2"
    ''' <summary>
    ''' Set by any combo's Validated event, cleared after each load and before each save attempt,
    ''' and set again if the UPDATE fails.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Until Load has run, RefreshFormData does nothing.
    ''' </summary>
    Private blnFormLoaded As Boolean

    Private Sub pageMediMinder2IO_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        blnFormLoaded = True
        ' Binding comes first because RefreshFormData selects items by their Key, which needs the
        ' lists in place.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub FillComboBoxes()
        setComboDataSource(cboInput1, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.Input1,
        Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboInput2, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.Input2,
        Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboOutput1, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.Output1,
        Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboOutput2, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.Output2,
        Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboOutput3, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.Output3,
        Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboOutputRadio, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.OutputRadio,
        Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
    End Sub

    ''' <summary>
    ''' Each pair's Key becomes the combo's SelectedValue and its Value the shown text, so a stored
    ''' integer code selects the item whose Key matches.
    ''' </summary>
    Public Sub setComboDataSource(cboComboBox As ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        If (blnFormLoaded) Then
            Dim oDataTable As New DataTable
            Dim oDataRow As DataRow
            Dim oErr As System.Exception

            Dim sSQLCmd As String = "SELECT * from tblMediMinder2 WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
            Dim bOK As Boolean = clsDatabase.FillDataTable(oDataTable, sSQLCmd)

            If (bOK) Then
                Try
                    With oDataTable
                        ' With no row for this customer, Rows(0) throws and the Catch shows the
                        ' error message.
                        oDataRow = .Rows(0)
                        cboInput1.SelectedValue = CInt(oDataRow("Input1"))
                        cboInput2.SelectedValue = CInt(oDataRow("Input2"))
                        cboOutput1.SelectedValue = CInt(oDataRow("Output1"))
                        cboOutput2.SelectedValue = CInt(oDataRow("Output2"))
                        cboOutput3.SelectedValue = CInt(oDataRow("Output3"))
                        cboOutputRadio.SelectedValue = CInt(oDataRow("OutputRadio"))
                    End With
                Catch oErr
                    MsgBox(oErr.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        ' Setting SelectedValue in code does not raise Validated, so a load, whether it succeeded
        ' or not, leaves the page clean.
        blnDataChanged = False
        End If
    End Sub

    Private Sub UpdateDatabase()
        Dim sUpdate As String
        Dim bOK As Boolean

        ' A combo with no selection sets its column to itself, so the saved value is kept.
        sUpdate = "UPDATE tblMediMinder2 SET" &
            " Input1" & " = " & ComboValue(cboInput1, "Input1") &
            ", Input2" & " = " & ComboValue(cboInput2, "Input2") &
            ", Output1" & " = " & ComboValue(cboOutput1, "Output1") &
            ", Output2" & " = " & ComboValue(cboOutput2, "Output2") &
            ", Output3" & " = " & ComboValue(cboOutput3, "Output3") &
            ", OutputRadio" & " = " & ComboValue(cboOutputRadio, "OutputRadio") &
            " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        bOK = clsDatabase.ExecuteSQLUpdateStatement(sUpdate)
        If bOK = False Then
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            ' Restores the flag that SaveFormData cleared, so the next save tries again.
            blnDataChanged = True
        End If
    End Sub

    Private Sub CheckChanges()
        ' The flags are indexed by ProductOption value. A label turned red here is never set back.
        Dim bChanged() As Boolean = CheckData.OptionsChanged

        If (bChanged(clsMediMinder2.ProductOption.Input1)) Then
            lblInput1.ForeColor = Color.Red
        End If

        If (bChanged(clsMediMinder2.ProductOption.Input2)) Then
            lblInput2.ForeColor = Color.Red
        End If

        If (bChanged(clsMediMinder2.ProductOption.Output1)) Then
            lblOutput1.ForeColor = Color.Red
        End If

        If (bChanged(clsMediMinder2.ProductOption.Output2)) Then
            lblOutput2.ForeColor = Color.Red
        End If

        If (bChanged(clsMediMinder2.ProductOption.Output3)) Then
            lblOutput3.ForeColor = Color.Red
        End If

        If (bChanged(clsMediMinder2.ProductOption.OutputRadio)) Then
            lblOutputRadio.ForeColor = Color.Red
        End If
    End Sub

    Public Sub SaveFormData()
        ' Validate raises Validated on the focused combo, so a change still being edited sets the
        ' flag before it is checked.
        Me.Validate()
        If (blnDataChanged) Then
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles cboInput1.Validated, cboInput2.Validated,
        cboOutput1.Validated, cboOutput2.Validated, cboOutput3.Validated, cboOutputRadio.Validated
        ' Validated fires whenever focus leaves a combo after validation, whether or not its value
        ' changed, so any visit marks the page dirty.
        blnDataChanged = True
    End Sub
End Class
