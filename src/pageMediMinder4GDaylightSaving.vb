''' <summary>
''' Edits the daylight-saving begin and end settings held in a customer's tblMediMinder4G row, using
''' six combo boxes: an ordinal, a month and a day for each end. On load, the option lists are
''' bound, the stored values are read and selected, and the labels of options that CheckData reports
''' as changed turn red. Committing an ordinal or month rebuilds the matching day list and reselects
''' the previous day where it still exists. Leaving any combo marks the page dirty, and SaveFormData
''' then writes all six values back in one UPDATE keyed by CustomerID.
''' </summary>
Public Class pageMediMinder4GDaylightSaving
    Const PageTable As String = "tblMediMinder4G"
    ''' <summary>
    ''' Set by ControlValidated and cleared after a refresh or just before a save; SaveFormData
    ''' writes to the database only while it is True.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Keeps RefreshFormData from doing anything until the Load handler has run.
    ''' </summary>
    Dim blnFormLoaded As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    '\\**********************************************************>>>>
    '\\  ZensaVio UpDownLoad
    '\\  Page: pageMediMinder4GDaylightSaving
    '\\**********************************************************>>>>
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' The order matters: the lists must be bound before RefreshFormData selects stored values by
    ''' key, or the selections would find nothing to match.
    ''' </summary>
    Private Sub pageMediMinder4GDaylightSaving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnFormLoaded = True
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub
    Public Sub FillComboBoxes()
        setComboDataSource(cboDLSBeginOrdinal, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.DaylightSavingBeginOrdinal, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboDLSEndOrdinal, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.DaylightSavingBeginOrdinal, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboDLSBeginMonth, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.DaylightSavingBeginMonth, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboDLSEndMonth, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.DaylightSavingBeginMonth, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource so the binding uses them as soon as
    ''' it is made: the pair's Value is shown and its Key becomes SelectedValue.
    ''' </summary>
    Public Sub setComboDataSource(cboComboBox As ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        'If Page Loaded and Data Selected then get Data
        If blnFormLoaded Then
            Dim strSQL As String
            Dim tblPageData As New DataTable
            Dim oDataRow As DataRow

            strSQL = "SELECT DaylightSavingBeginOrdinal, " & _
            "DaylightSavingEndOrdinal, " & _
            "DaylightSavingBeginMonth, " & _
            "DaylightSavingEndMonth, " & _
            "DaylightSavingBeginDay, " & _
            "DaylightSavingEndDay" & _
            " from tblMediMinder4G" & _
            " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

            If clsDatabase.FillDataTable(tblPageData, strSQL) Then
                Try
                    ' An empty result makes Rows(0) throw, and that error lands in the Catch below
                    ' as a message box.
                    oDataRow = tblPageData.Rows(0)

                    ' These selections match the Key of the bound pairs. A DBNull column makes
                    ' CInt throw, which is caught below.
                    cboDLSBeginOrdinal.SelectedValue = CInt(oDataRow("DaylightSavingBeginOrdinal"))
                    cboDLSEndOrdinal.SelectedValue = CInt(oDataRow("DaylightSavingEndOrdinal"))
                    cboDLSBeginMonth.SelectedValue = CInt(oDataRow("DaylightSavingBeginMonth"))
                    cboDLSEndMonth.SelectedValue = CInt(oDataRow("DaylightSavingEndMonth"))

                    ' The ordinal handlers are called directly, with Nothing for the event args,
                    ' to build the day lists for the stored ordinals. The months are selected
                    ' first because the handlers read the month when rebuilding by days of month.
                    cboDLSBeginOrdinal_SelectionChangeCommitted(cboDLSBeginOrdinal, Nothing)
                    cboDLSEndOrdinal_SelectionChangeCommitted(cboDLSEndOrdinal, Nothing)
                    ' These hold the day the handlers just chose, so a stored day that is missing
                    ' from the rebuilt list falls back to that choice instead of an empty
                    ' selection.
                    Dim beginFallback As Object = cboDLSBeginDay.SelectedValue
                    Dim endFallback As Object = cboDLSEndDay.SelectedValue
                    cboDLSBeginDay.SelectedValue = CInt(oDataRow("DaylightSavingBeginDay"))
                    If cboDLSBeginDay.SelectedValue Is Nothing AndAlso beginFallback IsNot Nothing Then
                        cboDLSBeginDay.SelectedValue = beginFallback
                    End If
                    cboDLSEndDay.SelectedValue = CInt(oDataRow("DaylightSavingEndDay"))
                    If cboDLSEndDay.SelectedValue Is Nothing AndAlso endFallback IsNot Nothing Then
                        cboDLSEndDay.SelectedValue = endFallback
                    End If

                    oDataRow = Nothing

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Cleared after loading so that values set by the program do not count as user edits.
            blnDataChanged = False
        End If
    End Sub
    Private Sub UpdateDatabase()

        Dim strSQL As String

        ' Each value is the integer Key of the selected pair, written as a bare number literal
        ' into the statement.
        strSQL = "UPDATE tblMediMinder4G SET DaylightSavingBeginOrdinal = " & cboDLSBeginOrdinal.SelectedValue.ToString & ", " & _
                 "DaylightSavingEndOrdinal = " & cboDLSEndOrdinal.SelectedValue.ToString & ", " & _
                 "DaylightSavingBeginDay = " & cboDLSBeginDay.SelectedValue.ToString & ", " & _
                 "DaylightSavingEndDay = " & cboDLSEndDay.SelectedValue.ToString & ", " & _
                 "DaylightSavingBeginMonth = " & cboDLSBeginMonth.SelectedValue.ToString & ", " & _
                 "DaylightSavingEndMonth = " & cboDLSEndMonth.SelectedValue.ToString & " " & _
                 "WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        ' When the update fails, the dirty flag is restored so that a later SaveFormData tries
        ' again.
        If clsDatabase.ExecuteSQLUpdateStatement(strSQL) = False Then
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            blnDataChanged = True
        End If
    End Sub

    Private Sub CheckChanges()
        Dim oPageChanges As Boolean()

        ' The array is indexed by ProductOption values. This method only turns labels red and
        ' never sets them back.
        oPageChanges = CheckData.OptionsChanged

        If oPageChanges(clsMediMinder4G.ProductOption.DaylightSavingBeginOrdinal) Then
            lblDLSBeginOrdinal.ForeColor = Color.Red
        End If
        If oPageChanges(clsMediMinder4G.ProductOption.DaylightSavingEndOrdinal) Then
            lblDLSEndOrdinal.ForeColor = Color.Red
        End If
        If oPageChanges(clsMediMinder4G.ProductOption.DaylightSavingBeginDay) Then
            lblDLSBeginDay.ForeColor = Color.Red
        End If
        If oPageChanges(clsMediMinder4G.ProductOption.DaylightSavingEndDay) Then
            lblDLSEndDay.ForeColor = Color.Red
        End If
        If oPageChanges(clsMediMinder4G.ProductOption.DaylightSavingBeginMonth) Then
            lblDLSBeginMonth.ForeColor = Color.Red
        End If
        If oPageChanges(clsMediMinder4G.ProductOption.DaylightSavingEndMonth) Then
            lblDLSEndMonth.ForeColor = Color.Red
        End If
    End Sub

    Public Sub SaveFormData()
        ' Validate raises validation for the control that has focus, so its Validated handler can
        ' set the dirty flag before the flag is tested.
        Validate()

        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If

        ' Cleared before the update and set again if it fails, so a failed save is retried on the next call.
    End Sub

    ''' <summary>
    ''' Validated fires whenever focus leaves one of these combos, even if the value did not change,
    ''' so a visit alone is enough to cause a full write on save.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDLSBeginOrdinal.Validated, _
                                                                                               cboDLSBeginDay.Validated, _
                                                                                               cboDLSBeginMonth.Validated, _
                                                                                               cboDLSEndOrdinal.Validated, _
                                                                                               cboDLSEndDay.Validated, _
                                                                                               cboDLSEndMonth.Validated
        'Mark that data has changed and needs updating
        blnDataChanged = True
    End Sub

    Private Sub cboDLSBeginMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboDLSBeginMonth.SelectionChangeCommitted
        Dim iTempDay As Integer
        Dim iBeginMonth As Integer
        ' The day list is rebuilt from the month only when the ordinal's selected value is 0. For
        ' other ordinals the list does not depend on the month.
        If CInt(cboDLSBeginOrdinal.SelectedValue) = 0 Then
            iTempDay = CInt(cboDLSBeginDay.SelectedValue)
            iBeginMonth = CInt(CType(sender, ComboBox).SelectedValue())
            setComboDataSource(cboDLSBeginDay, clsMediMinder.getDaysOfMonth(iBeginMonth))
            ' The previous day is reselected by key. For example, if day 31 was selected and the
            ' new month's list has no key 31, the selection comes back empty and is set to 1.
            cboDLSBeginDay.SelectedValue = iTempDay
            If cboDLSBeginDay.SelectedValue Is Nothing Then
                cboDLSBeginDay.SelectedValue = 1
            End If
        End If
    End Sub

    Private Sub cboDLSEndMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboDLSEndMonth.SelectionChangeCommitted
        Dim iTempDay As Integer
        Dim iBeginMonth As Integer
        If CInt(cboDLSEndOrdinal.SelectedValue) = 0 Then
            iTempDay = CInt(cboDLSEndDay.SelectedValue)
            iBeginMonth = CInt(CType(sender, ComboBox).SelectedValue())
            setComboDataSource(cboDLSEndDay, clsMediMinder.getDaysOfMonth(iBeginMonth))
            cboDLSEndDay.SelectedValue = iTempDay
            If cboDLSEndDay.SelectedValue Is Nothing Then
                cboDLSEndDay.SelectedValue = 1
            End If
        End If
    End Sub

    Private Sub cboDLSBeginOrdinal_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboDLSBeginOrdinal.SelectionChangeCommitted
        Dim iTempDay As Integer
        Dim iDLSOrdinal As Integer
        ' The current day is captured before the list is replaced, because rebinding resets the
        ' selection.
        iTempDay = CInt(cboDLSBeginDay.SelectedValue)
        iDLSOrdinal = CInt(CType(sender, ComboBox).SelectedValue())
        ' When a custom day is chosen and a day list is already bound, the list and selection stay
        ' as they are. A list is still built when none exists yet, as on the first call from
        ' RefreshFormData.
        If iDLSOrdinal <> clsMediMinder.DaylightSavingTimes.CustomDay OrElse cboDLSBeginDay.DataSource Is Nothing Then
            ' Choosing First forces the day to 1 and lists the days of the selected begin month.
            ' Any other ordinal lists the day options from the product option table.
            If iDLSOrdinal = clsMediMinder.DaylightSavingTimes.First Then
                iTempDay = 1
                setComboDataSource(cboDLSBeginDay, clsMediMinder.getDaysOfMonth(CInt(cboDLSBeginMonth.SelectedValue)))
            Else
                setComboDataSource(cboDLSBeginDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginDay, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
            End If
            cboDLSBeginDay.SelectedValue = iTempDay
            ' If the previous day is not in the new list, the selection falls back to 1 for First
            ' and to key 0 otherwise.
            If cboDLSBeginDay.SelectedValue Is Nothing Then
                If iDLSOrdinal = clsMediMinder.DaylightSavingTimes.First Then
                    cboDLSBeginDay.SelectedValue = 1
                Else
                    cboDLSBeginDay.SelectedValue = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the begin handler, this one always rebuilds the end day list, whatever the ordinal.
    ''' Apart from that it follows the same First and fallback rules.
    ''' </summary>
    Private Sub cboDLSEndOrdinal_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboDLSEndOrdinal.SelectionChangeCommitted
        Dim iTempDay As Integer
        Dim iDLSOrdinal As Integer
        iTempDay = CInt(cboDLSEndDay.SelectedValue)
        iDLSOrdinal = CInt(CType(sender, ComboBox).SelectedValue())
        If iDLSOrdinal = clsMediMinder.DaylightSavingTimes.First Then
            iTempDay = 1
            setComboDataSource(cboDLSEndDay, clsMediMinder.getDaysOfMonth(CInt(cboDLSEndMonth.SelectedValue)))
        Else
            setComboDataSource(cboDLSEndDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.DaylightSavingBeginDay, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        End If
        cboDLSEndDay.SelectedValue = iTempDay
        If cboDLSEndDay.SelectedValue Is Nothing Then
            If iDLSOrdinal = clsMediMinder.DaylightSavingTimes.First Then
                cboDLSEndDay.SelectedValue = 1
            Else
                cboDLSEndDay.SelectedValue = 0
            End If
        End If
    End Sub
#End Region
End Class
