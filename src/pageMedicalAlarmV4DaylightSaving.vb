' Edits one customer's daylight-saving start and end rules, each stored as an ordinal, a day and a
' month in a single table row keyed by CustomerID. On load, the option lists are bound first, then
' the row is read (and created if missing), then labels of changed options turn red. The day
' combo's list depends on the ordinal: ordinal 0 lists the days of the chosen month, and any other
' ordinal lists the product's day options. Edits mark the page dirty through Validated events, and
' SaveFormData writes every value back in one UPDATE only when the page is dirty.
Imports Microsoft.VisualBasic.Interaction
Public Class pageMedicalAlarmV4DaylightSaving
    ''' <summary>
    ''' Dirty flag, set by any validated combo and cleared after a load or before a save attempt.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Keeps RefreshFormData from running before Load has happened.
    ''' </summary>
    Dim blnFormLoaded As Boolean

    Private Sub pageMedicalAlarmV4IO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        blnFormLoaded = True
        ' Lists must be bound before RefreshFormData assigns SelectedValue, or the assignments
        ' would find no matching keys.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub FillComboBoxes()
        setComboDataSource(cboDLSBeginOrdinal, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.DaylightSavingBeginOrdinal, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboDLSEndOrdinal, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.DaylightSavingBeginOrdinal, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboDLSBeginMonth, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.DaylightSavingBeginMonth, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboDLSEndMonth, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.DaylightSavingBeginMonth, cCustomer.ProductModel, cCustomer.Version))
    End Sub

    ''' <summary>
    ''' Binds a list of Key/Value pairs so the combo shows the text while SelectedValue reads and
    ''' writes the integer Key.
    ''' </summary>
    Public Sub setComboDataSource(cboComboBox As ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        If Not blnFormLoaded Then Return
        Dim oData As New DataTable
        Dim strSQL As String
        Dim strID As String
        strID = cCustomer.CustomerID.ToString
        ' Creates an empty row for a new customer, so the SELECT below always has a row to read.
        If Not clsDatabase.RecordExists("tblMedicalAlarmV4DaylightSaving", strID) Then
            clsDatabase.ExecuteSQLStatement("INSERT INTO tblMedicalAlarmV4DaylightSaving (CustomerID) VALUES (" & strID & ")")
        End If
        strSQL = "SELECT * from tblMedicalAlarmV4DaylightSaving WHERE CustomerID = " & strID
        If clsDatabase.FillDataTable(oData, strSQL) Then
            Try
                With oData.Rows(0)
                    ' Ordinal and month are set before the day, because the day list is built from
                    ' them.
                    cboDLSBeginOrdinal.SelectedValue = CType(.Item("DaylightSavingBeginOrdinal"), Integer)
                    cboDLSEndOrdinal.SelectedValue = CType(.Item("DaylightSavingEndOrdinal"), Integer)
                    cboDLSBeginMonth.SelectedValue = CType(.Item("DaylightSavingBeginMonth"), Integer)
                    cboDLSEndMonth.SelectedValue = CType(.Item("DaylightSavingEndMonth"), Integer)
                    ' The handlers are called directly to rebuild both day lists for the loaded
                    ' ordinals, passing Nothing for the unused event args.
                    cboDLSBeginOrdinal_SelectionChangeCommitted(cboDLSBeginOrdinal, Nothing)
                    cboDLSEndOrdinal_SelectionChangeCommitted(cboDLSEndOrdinal, Nothing)
                    ' Captures the day each handler just picked (1 for ordinal 0, otherwise the
                    ' kept or default day) as a fallback.
                    Dim beginFallback As Object = cboDLSBeginDay.SelectedValue
                    Dim endFallback As Object = cboDLSEndDay.SelectedValue
                    cboDLSBeginDay.SelectedValue = CType(.Item("DaylightSavingBeginDay"), Integer)
                    ' A stored day that is not a key in the rebuilt list leaves SelectedValue as
                    ' Nothing. For example, with ordinal 0 and a stored day missing from that
                    ' month's list, the fallback of 1 is selected instead.
                    If cboDLSBeginDay.SelectedValue Is Nothing AndAlso beginFallback IsNot Nothing Then
                        cboDLSBeginDay.SelectedValue = beginFallback
                    End If
                    cboDLSEndDay.SelectedValue = CType(.Item("DaylightSavingEndDay"), Integer)
                    If cboDLSEndDay.SelectedValue Is Nothing AndAlso endFallback IsNot Nothing Then
                        cboDLSEndDay.SelectedValue = endFallback
                    End If
                End With
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Values assigned while loading count as unchanged.
        blnDataChanged = False
    End Sub

    Private Sub UpdateDatabase()
        Dim strSQL As String
        strSQL = "UPDATE tblMedicalAlarmV4DaylightSaving SET DaylightSavingBeginOrdinal = " & cboDLSBeginOrdinal.SelectedValue.ToString & ", " &
                                                        "DaylightSavingEndOrdinal = " & cboDLSEndOrdinal.SelectedValue.ToString & ", " &
                                                        "DaylightSavingBeginDay = " & cboDLSBeginDay.SelectedValue.ToString & ", " &
                                                        "DaylightSavingEndDay = " & cboDLSEndDay.SelectedValue.ToString & ", " &
                                                        "DaylightSavingBeginMonth = " & cboDLSBeginMonth.SelectedValue.ToString & ", " &
                                                        "DaylightSavingEndMonth = " & cboDLSEndMonth.SelectedValue.ToString &
                " WHERE CustomerID = " & cCustomer.CustomerID.ToString
        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            ' Restores the dirty flag that SaveFormData cleared, so the next save tries again.
            blnDataChanged = True
            MsgBox("Update Failed.", vbCritical, "Update")
        End If
    End Sub

    Private Sub CheckChanges()
        Dim OptionChanged As Boolean()
        ' Each index below colours exactly one label; this method only turns labels red and never
        ' resets them.
        OptionChanged = CheckData.OptionsChanged
        If OptionChanged(10) Then lblDLSBeginOrdinal.ForeColor = Color.Red
        If OptionChanged(13) Then lblDLSEndOrdinal.ForeColor = Color.Red
        If OptionChanged(11) Then lblDLSBeginDay.ForeColor = Color.Red
        If OptionChanged(14) Then lblDLSEndDay.ForeColor = Color.Red
        If OptionChanged(12) Then lblDLSBeginMonth.ForeColor = Color.Red
        If OptionChanged(15) Then lblDLSEndMonth.ForeColor = Color.Red
    End Sub

    Public Sub SaveFormData()
        ' Validates the focused control, which raises its Validated event, so an edit still in
        ' focus marks the page dirty before the check.
        Validate()
        If blnDataChanged Then
            ' Cleared before the update; UpdateDatabase sets it again if the write fails.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) _
            Handles cboDLSBeginOrdinal.Validated, cboDLSBeginDay.Validated, cboDLSBeginMonth.Validated,
                    cboDLSEndOrdinal.Validated, cboDLSEndDay.Validated, cboDLSEndMonth.Validated
        ' Any of the six combos losing focus after validation counts as a change, even if its
        ' value stayed the same.
        blnDataChanged = True
    End Sub

    Private Sub cboDLSBeginMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDLSBeginMonth.SelectionChangeCommitted
        Dim intDay As Integer
        Dim intMonth As Integer
        ' Only ordinal 0 ties the day list to the month; other ordinals keep their fixed list, so
        ' a month change needs no rebuild.
        If CInt(cboDLSBeginOrdinal.SelectedValue) = 0 Then
            ' One date combo; varies with month
            intDay = CInt(cboDLSBeginDay.SelectedValue)
            intMonth = CInt(CType(sender, ComboBox).SelectedValue)
            setComboDataSource(cboDLSBeginDay, clsMedicalAlarmV4.getDaysOfMonth(intMonth))
            ' Keeps the previous day if the new month's list has it. For example, day 31 selected
            ' and a month whose list lacks 31 gives Nothing, so day 1 is chosen.
            cboDLSBeginDay.SelectedValue = intDay
            If cboDLSBeginDay.SelectedValue Is Nothing Then cboDLSBeginDay.SelectedValue = 1
        End If
    End Sub

    Private Sub cboDLSEndMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDLSEndMonth.SelectionChangeCommitted
        Dim intDay As Integer
        Dim intMonth As Integer
        ' Same as the begin-month handler, for the end date.
        If CInt(cboDLSEndOrdinal.SelectedValue) = 0 Then
            ' One date combo; varies with month
            intDay = CInt(cboDLSEndDay.SelectedValue)
            intMonth = CInt(CType(sender, ComboBox).SelectedValue)
            setComboDataSource(cboDLSEndDay, clsMedicalAlarmV4.getDaysOfMonth(intMonth))
            cboDLSEndDay.SelectedValue = intDay
            If cboDLSEndDay.SelectedValue Is Nothing Then cboDLSEndDay.SelectedValue = 1
        End If
    End Sub

    Private Sub cboDLSBeginOrdinal_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDLSBeginOrdinal.SelectionChangeCommitted
        Dim intDay As Integer
        Dim intOrdinal As Integer
        ' Read before the list is rebound, because rebinding changes the selection.
        intDay = CInt(cboDLSBeginDay.SelectedValue)
        intOrdinal = CInt(CType(sender, ComboBox).SelectedValue)
        ' With ordinal 6 and the non-zero ordinals' day list already present, the day list and its
        ' selection are left as they are.
        If intOrdinal = 6 AndAlso cboDLSBeginDay.DataSource IsNot Nothing AndAlso
            cboDLSBeginDay.Items.Count = clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.DaylightSavingBeginDay, cCustomer.ProductModel, cCustomer.Version).Count Then Exit Sub ' don't move
        If intOrdinal = 0 Then
            ' Switching to ordinal 0 always starts at day 1 of the chosen month.
            intDay = 1
            setComboDataSource(cboDLSBeginDay, clsMedicalAlarmV4.getDaysOfMonth(CInt(cboDLSBeginMonth.SelectedValue)))
        Else
            setComboDataSource(cboDLSBeginDay, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.DaylightSavingBeginDay, cCustomer.ProductModel, cCustomer.Version))
        End If
        ' For a non-zero ordinal, the previous day is kept when it is a key in the option list.
        ' For example, day 15 from ordinal 0 becomes 0 if 15 is not in that list.
        cboDLSBeginDay.SelectedValue = intDay
        If cboDLSBeginDay.SelectedValue Is Nothing Then
            If intOrdinal = 0 Then
                cboDLSBeginDay.SelectedValue = 1
            Else
                cboDLSBeginDay.SelectedValue = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the begin-ordinal handler, for the end date, without the early exit for
    ''' ordinal 6.
    ''' </summary>
    Private Sub cboDLSEndOrdinal_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDLSEndOrdinal.SelectionChangeCommitted
        Dim intDay As Integer
        Dim intOrdinal As Integer
        intDay = CInt(cboDLSEndDay.SelectedValue)
        intOrdinal = CInt(CType(sender, ComboBox).SelectedValue)
        If intOrdinal = 0 Then
            intDay = 1
            setComboDataSource(cboDLSEndDay, clsMedicalAlarmV4.getDaysOfMonth(CInt(cboDLSEndMonth.SelectedValue)))
        Else
            setComboDataSource(cboDLSEndDay, clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.DaylightSavingBeginDay, cCustomer.ProductModel, cCustomer.Version))
        End If
        ' Falls back to 1 for calendar days or 0 for option days when the previous day is not in
        ' the new list.
        cboDLSEndDay.SelectedValue = intDay
        If cboDLSEndDay.SelectedValue Is Nothing Then
            If intOrdinal = 0 Then
                cboDLSEndDay.SelectedValue = 1
            Else
                cboDLSEndDay.SelectedValue = 0
            End If
        End If
    End Sub

End Class
