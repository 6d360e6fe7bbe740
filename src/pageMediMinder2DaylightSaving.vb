''' <summary>
''' Edits a customer's daylight-saving begin and end rules, each an ordinal, a month and a day,
''' stored in one tblMediMinder2 row keyed by CustomerID. On load the combo boxes get option lists
''' for the customer's product model and version. The row is then read into them, and labels of
''' options flagged in CheckData.OptionsChanged turn red. The day list depends on the ordinal: the
''' fixed-date ordinal (First) shows the days of the chosen month, and other ordinals show a product
''' option list, so the ordinal and month handlers rebuild it and try to keep the current day. Any
''' validated combo sets blnDataChanged, and SaveFormData writes all six values back only when that
''' flag is set.
''' </summary>
Public Class pageMediMinder2DaylightSaving
    Private Const PageTable As String = "tblMediMinder2"
    ''' <summary>
    ''' Dirty flag. It is set by any combo's Validated event or by a failed update, and cleared
    ''' after a refresh and before each save attempt.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Gates RefreshFormData so that it does nothing until Load has run.
    ''' </summary>
    Private blnFormLoaded As Boolean

    Private Sub pageMediMinder2DaylightSaving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnFormLoaded = True
        ' The lists must be bound before RefreshFormData, because setting SelectedValue only takes
        ' effect for a key present in the bound list.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Sub FillComboBoxes()
        ' Each list comes from the product options for the customer's model and version. Keys are
        ' the stored integer codes and values are the display text.
        setComboDataSource(cboDLSBeginOrdinal, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.DaylightSavingBeginOrdinal, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboDLSEndOrdinal, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.DaylightSavingBeginOrdinal, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboDLSBeginMonth, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.DaylightSavingBeginMonth, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboDLSEndMonth, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.DaylightSavingBeginMonth, cCustomer.ProductModel, cCustomer.Version))
    End Sub

    Sub setComboDataSource(ByVal cboComboBox As System.Windows.Forms.ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        ' The members are set before DataSource, so the binding uses Key as SelectedValue and
        ' Value as the shown text from the start.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Sub RefreshFormData()
        Dim oTable As New DataTable
        Dim strSQL As String
        ' Load sets blnFormLoaded first, so this guard only blocks calls made before the page has
        ' loaded.
        If Not blnFormLoaded Then Exit Sub

        strSQL = "SELECT " & _
        "DaylightSavingBeginOrdinal, " & _
        "DaylightSavingEndOrdinal, " & _
        "DaylightSavingBeginMonth, " & _
        "DaylightSavingEndMonth, " & _
        "DaylightSavingBeginDay, " & _
        "DaylightSavingEndDay " & _
        "from tblMediMinder2 " & _
        "WHERE CustomerID = " & _
        cCustomer.CustomerID.ToString
        If Not clsDatabase.FillDataTable(oTable, strSQL) Then
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                ' A customer without a row makes Rows(0) throw. The Catch below reports it, and
                ' the combos keep their current state.
                With oTable.Rows(0)
                    cboDLSBeginOrdinal.SelectedValue = CInt(.Item("DaylightSavingBeginOrdinal"))
                    cboDLSEndOrdinal.SelectedValue = CInt(.Item("DaylightSavingEndOrdinal"))
                    cboDLSBeginMonth.SelectedValue = CInt(.Item("DaylightSavingBeginMonth"))
                    cboDLSEndMonth.SelectedValue = CInt(.Item("DaylightSavingEndMonth"))
                    ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so
                    ' the ordinal handlers are called directly to build day lists that match the
                    ' loaded values. They run after the months are set because the First ordinal
                    ' reads the month to build its list.
                    cboDLSBeginOrdinal_SelectionChangeCommitted(cboDLSBeginOrdinal, Nothing)
                    cboDLSEndOrdinal_SelectionChangeCommitted(cboDLSEndOrdinal, Nothing)
                    ' The day each handler picked is kept as a fallback, so a stored day missing
                    ' from the rebuilt list does not leave the box empty. For example, a stored 31
                    ' with no key 31 in the list reverts to the handler's choice.
                    Dim beginFallback As Object = cboDLSBeginDay.SelectedValue
                    Dim endFallback As Object = cboDLSEndDay.SelectedValue
                    cboDLSBeginDay.SelectedValue = CInt(.Item("DaylightSavingBeginDay"))
                    If cboDLSBeginDay.SelectedValue Is Nothing AndAlso beginFallback IsNot Nothing Then
                        cboDLSBeginDay.SelectedValue = beginFallback
                    End If
                    cboDLSEndDay.SelectedValue = CInt(.Item("DaylightSavingEndDay"))
                    If cboDLSEndDay.SelectedValue Is Nothing AndAlso endFallback IsNot Nothing Then
                        cboDLSEndDay.SelectedValue = endFallback
                    End If
                End With

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        End If
        ' This runs even after an error, so freshly loaded values never count as unsaved.
        blnDataChanged = False
    End Sub

    Private Sub UpdateDatabase()
        Dim strSQL As String
        ' Each SelectedValue is the integer key of its list, so the values go into the statement
        ' unquoted.
        strSQL = "UPDATE tblMediMinder2 SET " & _
        "DaylightSavingBeginOrdinal = " & cboDLSBeginOrdinal.SelectedValue.ToString & ", " & _
        "DaylightSavingEndOrdinal = " & cboDLSEndOrdinal.SelectedValue.ToString & ", " & _
        "DaylightSavingBeginDay = " & cboDLSBeginDay.SelectedValue.ToString & ", " & _
        "DaylightSavingEndDay = " & cboDLSEndDay.SelectedValue.ToString & ", " & _
        "DaylightSavingBeginMonth = " & cboDLSBeginMonth.SelectedValue.ToString & ", " & _
        "DaylightSavingEndMonth = " & cboDLSEndMonth.SelectedValue.ToString & " " & _
        "WHERE CustomerID = " & cCustomer.CustomerID.ToString

        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            ' Marks the data dirty again so that the next SaveFormData retries the write.
            blnDataChanged = True
        End If
    End Sub

    Private Sub CheckChanges()
        ' The array is indexed by ProductOption. Labels are only ever turned red here and never
        ' reset.
        Dim changedOptions() As Boolean = CheckData.OptionsChanged

        If changedOptions(clsMediMinder2.ProductOption.DaylightSavingBeginOrdinal) Then
            lblDLSBeginOrdinal.ForeColor = Color.Red
        End If
        If changedOptions(clsMediMinder2.ProductOption.DaylightSavingEndOrdinal) Then
            lblDLSEndOrdinal.ForeColor = Color.Red
        End If
        If changedOptions(clsMediMinder2.ProductOption.DaylightSavingBeginDay) Then
            lblDLSBeginDay.ForeColor = Color.Red
        End If
        If changedOptions(clsMediMinder2.ProductOption.DaylightSavingEndDay) Then
            lblDLSEndDay.ForeColor = Color.Red
        End If
        If changedOptions(clsMediMinder2.ProductOption.DaylightSavingBeginMonth) Then
            lblDLSBeginMonth.ForeColor = Color.Red
        End If
        If changedOptions(clsMediMinder2.ProductOption.DaylightSavingEndMonth) Then
            lblDLSEndMonth.ForeColor = Color.Red
        End If
    End Sub

    Public Sub SaveFormData()
        ' Validate raises Validated on the focused combo, which can set blnDataChanged before the
        ' check below.
        Me.Validate()
        If blnDataChanged Then
            ' The flag is cleared before the write, so only a failure inside UpdateDatabase sets
            ' it again.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub


    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDLSBeginOrdinal.Validated, _
    cboDLSBeginDay.Validated, _
    cboDLSBeginMonth.Validated, _
    cboDLSEndOrdinal.Validated, _
    cboDLSEndDay.Validated, _
    cboDLSEndMonth.Validated
        ' Any validation counts as a change, even when the value is unchanged, so a later save
        ' rewrites all six columns.
        blnDataChanged = True
    End Sub

    Private Sub cboDLSBeginMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDLSBeginMonth.SelectionChangeCommitted
        ' The day list follows the month only when the ordinal is the fixed date. Other ordinals use a fixed
        ' list, so a month change needs no rebuild.
        If CInt(cboDLSBeginOrdinal.SelectedValue) = clsMediMinder.DaylightSavingTimes.First Then
            ' The current day is read before the list is swapped and then reapplied. If the new
            ' month's list lacks that key, day 1 is chosen.
            Dim intDOW As Integer = CInt(cboDLSBeginDay.SelectedValue)
            Dim intMonth As Integer = CInt(CType(sender, ComboBox).SelectedValue)
            setComboDataSource(cboDLSBeginDay, clsMediMinder.getDaysOfMonth(intMonth))
            cboDLSBeginDay.SelectedValue = intDOW
            If cboDLSBeginDay.SelectedValue Is Nothing Then
                cboDLSBeginDay.SelectedValue = 1
            End If
        End If
    End Sub

    Private Sub cboDLSEndMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDLSEndMonth.SelectionChangeCommitted
        ' Mirrors the begin month handler for the end fields.
        If CInt(cboDLSEndOrdinal.SelectedValue) = clsMediMinder.DaylightSavingTimes.First Then
            Dim intDOW As Integer = CInt(cboDLSEndDay.SelectedValue)
            Dim intMonth As Integer = CInt(CType(sender, ComboBox).SelectedValue)
            setComboDataSource(cboDLSEndDay, clsMediMinder.getDaysOfMonth(intMonth))
            cboDLSEndDay.SelectedValue = intDOW

            If cboDLSEndDay.SelectedValue Is Nothing Then
                cboDLSEndDay.SelectedValue = 1
            End If
        End If
    End Sub


    Private Sub cboDLSBeginOrdinal_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDLSBeginOrdinal.SelectionChangeCommitted
        ' This is read before any rebuild. On first load the day box is unbound, so CInt of
        ' Nothing gives 0.
        Dim intDOW As Integer = CInt(cboDLSBeginDay.SelectedValue)
        Dim intNewValue As Integer = CInt(CType(sender, ComboBox).SelectedValue)

        ' The day list is left alone when the ordinal is CustomDay and already has a list. On first
        ' load DataSource is Nothing, so a list is always built.
        If intNewValue <> clsMediMinder.DaylightSavingTimes.CustomDay OrElse cboDLSBeginDay.DataSource Is Nothing Then
            If intNewValue = clsMediMinder.DaylightSavingTimes.First Then
                ' Choosing the fixed date always starts at day 1, whatever day was selected
                ' before.
                intDOW = 1
                Dim intMonth As Integer = CInt(cboDLSBeginMonth.SelectedValue)
                setComboDataSource(cboDLSBeginDay, clsMediMinder.getDaysOfMonth(intMonth))
            Else
                setComboDataSource(cboDLSBeginDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginDay, cCustomer.ProductModel, cCustomer.Version))
            End If
            cboDLSBeginDay.SelectedValue = intDOW
            ' A key missing from the new list leaves SelectedValue as Nothing. The fallback is
            ' then 1 for the fixed date and 0 otherwise.
            If cboDLSBeginDay.SelectedValue Is Nothing Then
                If intNewValue = clsMediMinder.DaylightSavingTimes.First Then
                    cboDLSBeginDay.SelectedValue = 1
                Else
                    cboDLSBeginDay.SelectedValue = 0
                End If
            End If
        End If
    End Sub

    Private Sub cboDLSEndOrdinal_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDLSEndOrdinal.SelectionChangeCommitted
        Dim intDOW As Integer = CInt(cboDLSEndDay.SelectedValue)
        Dim intNewValue As Integer = CInt(CType(sender, ComboBox).SelectedValue)

        ' Unlike the begin handler there is no CustomDay exception, so the end day list is rebuilt
        ' on every commit.
        If intNewValue = clsMediMinder.DaylightSavingTimes.First Then
            intDOW = 1
            Dim intMonth As Integer = CInt(cboDLSEndMonth.SelectedValue)
            setComboDataSource(cboDLSEndDay, clsMediMinder.getDaysOfMonth(intMonth))
        Else
            ' Example: switching from First with day 15 to another ordinal keeps 15 if this option
            ' list has key 15, and otherwise selects 0.
            setComboDataSource(cboDLSEndDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginDay, cCustomer.ProductModel, cCustomer.Version))
        End If
        cboDLSEndDay.SelectedValue = intDOW
        If cboDLSEndDay.SelectedValue Is Nothing Then
            If intNewValue = clsMediMinder.DaylightSavingTimes.First Then
                cboDLSEndDay.SelectedValue = 1
            Else
                cboDLSEndDay.SelectedValue = 0
            End If
        End If
    End Sub
End Class
