Imports System.ComponentModel

''' <summary>
''' Page for Editing MediMinder Daylight Saving options
''' </summary>
''' <remarks></remarks>
Public Class pageMediMinderDaylightSaving
    Private Const PageTable As String = "tblMediMinder"
    Private blnDataChanged As Boolean
    Private blnFormLoaded As Boolean


    Private Sub pageMediMinderDaylightSaving_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The flag must be set before RefreshFormData runs, because that method does nothing until
        ' the page has loaded.
        blnFormLoaded = True

        ' The lists are bound before the stored values are read, so that SelectedValue can match
        ' the stored keys.
        FillComboBoxes()
        RefreshFormData()

        CheckChanges()

    End Sub

    ''' <summary>
    ''' Fill Combo boxes which are independent of data
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FillComboBoxes()
        '
        ' Daylight saving start ordinal
        '

        setComboDataSource(cboDLSBeginOrdinal, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginOrdinal, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboDLSEndOrdinal, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginOrdinal, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        '
        ' Daylight saving start month
        '
        setComboDataSource(cboDLSBeginMonth, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginMonth, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboDLSEndMonth, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginMonth, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))


    End Sub
    ''' <summary>
    ''' Set the data source for a combo box
    ''' </summary>
    ''' <param name="cboComboBox"></param>
    ''' <param name="oList"></param>
    ''' <remarks></remarks>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        ' The display and value members are set before DataSource, so the list binds to Key and
        ' Value from the start.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList

    End Sub
    ''' <summary>
    ''' Fills the data for the form from the database
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshFormData()

        ' Calls made before Load are ignored; the Load handler does the first read itself.
        If blnFormLoaded = False Then Exit Sub

        '
        ' Get Data
        '
        Dim strSQL As String
        Dim dt As New DataTable
        strSQL = "SELECT * from tblMediMinder WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
        If clsDatabase.FillDataTable(dt, strSQL) = True Then
            Try
                Dim dr As DataRow
                ' If the customer has no row, this throws and the catch below shows the message.
                dr = dt.Rows(0)

                '
                ' Read the data into the various controls
                '

                cboDLSBeginOrdinal.SelectedValue = CInt(dr("DaylightSavingBeginOrdinal"))
                cboDLSEndOrdinal.SelectedValue = CInt(dr("DaylightSavingEndOrdinal"))
                cboDLSBeginMonth.SelectedValue = CInt(dr("DaylightSavingBeginMonth"))
                cboDLSEndMonth.SelectedValue = CInt(dr("DaylightSavingEndMonth"))

                ' Fill in individual component values selected
                cboDLSBeginOrdinal_SelectionChangeCommitted(cboDLSBeginOrdinal, Nothing)
                cboDLSEndOrdinal_SelectionChangeCommitted(cboDLSEndOrdinal, Nothing)

                ' This overrides the fallback day that the ordinal handlers picked, unless the stored
                ' day is not in the bound list.
                Dim beginFallback As Object = cboDLSBeginDay.SelectedValue
                Dim endFallback As Object = cboDLSEndDay.SelectedValue
                cboDLSBeginDay.SelectedValue = CInt(dr("DaylightSavingBeginDay"))
                If cboDLSBeginDay.SelectedValue Is Nothing AndAlso beginFallback IsNot Nothing Then
                    cboDLSBeginDay.SelectedValue = beginFallback
                End If
                cboDLSEndDay.SelectedValue = CInt(dr("DaylightSavingEndDay"))
                If cboDLSEndDay.SelectedValue Is Nothing AndAlso endFallback IsNot Nothing Then
                    cboDLSEndDay.SelectedValue = endFallback
                End If

                dr = Nothing

            Catch ex As Exception
                '
                ' Catch all general errors here
                '
                MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '
            ' DB Read error
            '
        End If

        ' Loading is not an edit, so the flag is cleared even when the read failed.
        blnDataChanged = False

    End Sub
    ''' <summary>
    ''' Updates the Database for the current record being edited
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateDatabase()
        Dim strSQL As String
        ' All six columns are written on every save. Each combo must have a selection here, or
        ' ToString on a null SelectedValue throws.
        strSQL = "UPDATE tblMediMinder SET " & _
            "DaylightSavingBeginOrdinal = " & cboDLSBeginOrdinal.SelectedValue.ToString & ", " &
            "DaylightSavingEndOrdinal = " & cboDLSEndOrdinal.SelectedValue.ToString & ", " &
            "DaylightSavingBeginDay = " & cboDLSBeginDay.SelectedValue.ToString & ", " &
            "DaylightSavingEndDay = " & cboDLSEndDay.SelectedValue.ToString & ", " &
            "DaylightSavingBeginMonth = " & cboDLSBeginMonth.SelectedValue.ToString & ", " &
            "DaylightSavingEndMonth = " & cboDLSEndMonth.SelectedValue.ToString &
                 " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        If clsDatabase.ExecuteSQLUpdateStatement(strSQL) = False Then
            ' Update Failed
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            blnDataChanged = True

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Checks for changes and sets the labels to red
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckChanges()
        Dim coloRed As Color = Color.Red

        Dim blnChanged() As Boolean
        ' The array is indexed by ProductOption. Labels are only ever turned red here and never set
        ' back.
        blnChanged = CheckData.OptionsChanged

        If blnChanged(clsMediMinder.ProductOption.DaylightSavingBeginOrdinal) Then
            lblDLSBeginOrdinal.ForeColor = coloRed
        End If

        If blnChanged(clsMediMinder.ProductOption.DaylightSavingEndOrdinal) Then
            lblDLSEndOrdinal.ForeColor = coloRed
        End If

        If blnChanged(clsMediMinder.ProductOption.DaylightSavingBeginDay) Then
            lblDLSBeginDay.ForeColor = coloRed
        End If

        If blnChanged(clsMediMinder.ProductOption.DaylightSavingEndDay) Then
            lblDLSEndDay.ForeColor = coloRed
        End If

        If blnChanged(clsMediMinder.ProductOption.DaylightSavingBeginMonth) Then
            lblDLSBeginMonth.ForeColor = coloRed
        End If

        If blnChanged(clsMediMinder.ProductOption.DaylightSavingEndMonth) Then
            lblDLSEndMonth.ForeColor = coloRed
        End If
    End Sub
    ''' <summary>
    ''' Saves all current changes to the database
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveFormData()
        ' Validate raises Validated on the focused combo, so a pending edit counts before the flag
        ' is tested.
        Me.Validate()

        If blnDataChanged = True Then
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub
    ''' <summary>
    ''' Control has been validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles cboDLSBeginDay.Validated,
        cboDLSBeginMonth.Validated,
        cboDLSBeginOrdinal.Validated,
        cboDLSEndDay.Validated,
        cboDLSEndOrdinal.Validated,
        cboDLSEndMonth.Validated

        ' Validated fires on leaving the control whether or not the value changed. Any visit
        ' therefore leads to a full save.
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' Change Daylight saving begin month
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboDLSBeginMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDLSBeginMonth.SelectionChangeCommitted

        ' The day list depends on the month only when the ordinal is 0. Other ordinals use a
        ' month-independent list.
        If CInt(cboDLSBeginOrdinal.SelectedValue) = 0 Then
            Dim currentBeginDay As Integer = CInt(Me.cboDLSBeginDay.SelectedValue)
            Dim currentBeginMonth As Integer = CInt(CType(sender, ComboBox).SelectedValue)


            setComboDataSource(cboDLSBeginDay, clsMediMinder.getDaysOfMonth(currentBeginMonth))
            ' If the old day is not in the new month's list, for example a day past the month's
            ' end, SelectedValue becomes Nothing and falls back below.
            cboDLSBeginDay.SelectedValue = currentBeginDay

            ' default value is 1st of the month if reading invalid day - say from database.
            If cboDLSBeginDay.SelectedValue Is Nothing Then
                cboDLSBeginDay.SelectedValue = 1
            End If

        End If
    End Sub
    ''' <summary>
    ''' Change Daylight saving end month
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboDLSEndMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDLSEndMonth.SelectionChangeCommitted

        ' Same rule as the begin month: the day list is rebuilt only for ordinal 0.
        If CInt(cboDLSEndOrdinal.SelectedValue) = 0 Then
            Dim currentBeginDay As Integer = CInt(Me.cboDLSEndDay.SelectedValue)
            Dim currentBeginMonth As Integer = CInt(CType(sender, ComboBox).SelectedValue)


            setComboDataSource(cboDLSEndDay, clsMediMinder.getDaysOfMonth(currentBeginMonth))
            cboDLSEndDay.SelectedValue = currentBeginDay

            ' default value is 1st of the month if reading invalid day - say from database.
            If cboDLSEndDay.SelectedValue Is Nothing Then
                cboDLSEndDay.SelectedValue = 1
            End If

        End If
    End Sub
    ''' <summary>
    ''' Change Daylight saving begin ordinal
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboDLSBeginOrdinal_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDLSBeginOrdinal.SelectionChangeCommitted
        ' The day is read before the list is rebuilt, because rebinding resets the selection.
        Dim currentBeginDay As Integer = CInt(Me.cboDLSBeginDay.SelectedValue)
        Dim localSender As ComboBox = CType(sender, ComboBox)
        Dim newOrdinal As Integer = CInt(localSender.SelectedValue)

        ' If setting to ordinal 6 then days combo will not have changed
        If newOrdinal = 6 AndAlso cboDLSBeginDay.DataSource IsNot Nothing Then
            Exit Sub
        End If

        ' Switching to ordinal 0 always restarts at day 1, since a weekday value has no meaning as
        ' a day of the month.
        If newOrdinal = 0 Then
            currentBeginDay = 1

            setComboDataSource(cboDLSBeginDay, clsMediMinder.getDaysOfMonth(CInt(Me.cboDLSBeginMonth.SelectedValue)))

        Else

            setComboDataSource(cboDLSBeginDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginDay, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        End If

        ' A day not present in the new list leaves SelectedValue as Nothing. The fallback below
        ' depends on which list was bound.
        cboDLSBeginDay.SelectedValue = currentBeginDay

        ' default value if reading invalid day with non-zero ordinal - say from database.
        If cboDLSBeginDay.SelectedValue Is Nothing Then
            If newOrdinal = 0 Then
                cboDLSBeginDay.SelectedValue = 1
            Else
                cboDLSBeginDay.SelectedValue = 0
            End If

        End If

    End Sub
    ''' <summary>
    ''' Change End Day Ordinal
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboDLSEndOrdinal_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDLSEndOrdinal.SelectionChangeCommitted
        ' The day is read before the list is rebuilt, because rebinding resets the selection.
        Dim currentEndDay As Integer = CInt(Me.cboDLSEndDay.SelectedValue)
        Dim localSender As ComboBox = CType(sender, ComboBox)
        Dim newOrdinal As Integer = CInt(localSender.SelectedValue)

        ' Unlike the begin handler, the end handler always rebuilds the list, whatever the new
        ' ordinal.
        If newOrdinal = 0 Then
            currentEndDay = 1

            setComboDataSource(cboDLSEndDay, clsMediMinder.getDaysOfMonth(CInt(Me.cboDLSEndMonth.SelectedValue)))

        Else

            setComboDataSource(cboDLSEndDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginDay, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        End If

        ' A value missing from the new list leaves SelectedValue as Nothing and is handled below.
        cboDLSEndDay.SelectedValue = currentEndDay

        ' default value if reading invalid day with a non-zero Ordinal- say from database.
        If cboDLSEndDay.SelectedValue Is Nothing Then
            If newOrdinal = 0 Then
                cboDLSEndDay.SelectedValue = 1
            Else
                cboDLSEndDay.SelectedValue = 0
            End If


        End If
    End Sub

End Class
