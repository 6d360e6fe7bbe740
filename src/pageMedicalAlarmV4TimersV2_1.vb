''' <summary>
''' Timers page from version 21 (cellular from 19). It is the Timers page, on the same table, plus
''' the away mode and the weeks of each system call. The weeks share the call's Day column as
''' weeks * 8 + day, so the unit reads them from the day byte. 255 in either part disables the call.
''' </summary>
Public Class pageMedicalAlarmV4TimersV2_1

    ''' <summary>
    ''' Day, Hour, Minute and Weeks box of each system call, call 1 first.
    ''' </summary>
    Private ReadOnly Property SystemCallBoxes() As ComboBox()()
        Get
            Return New ComboBox()() { _
                New ComboBox() {cboTimersSystemCall1Day, cboTimersSystemCall1Hour, cboTimersSystemCall1Minute, cboTimersSystemCall1Weeks}, _
                New ComboBox() {cboTimersSystemCall2Day, cboTimersSystemCall2Hour, cboTimersSystemCall2Minute, cboTimersSystemCall2Weeks}, _
                New ComboBox() {cboTimersSystemCall3Day, cboTimersSystemCall3Hour, cboTimersSystemCall3Minute, cboTimersSystemCall3Weeks}, _
                New ComboBox() {cboTimersSystemCall4Day, cboTimersSystemCall4Hour, cboTimersSystemCall4Minute, cboTimersSystemCall4Weeks}}
        End Get
    End Property

    Protected Overrides Sub FillComboBoxes()
        Dim optionsWeeksList() As Object
        MyBase.FillComboBoxes()

        optionsWeeksList = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel)
        ' The added boxes go beside the base page's boxes, which are already scaled to the font.
        For Each CallBoxes As ComboBox() In SystemCallBoxes
            CallBoxes(3).Items.AddRange(optionsWeeksList)
            CallBoxes(3).Location = New Point(CallBoxes(2).Right + 8, CallBoxes(2).Top)
        Next
        lblTimersSystemCallWeeks.Location = New Point(cboTimersSystemCall1Weeks.Left, Label1.Top)
        cboTimersSystemAwayMode.Location = New Point(cboTimersSystemCall1Weeks.Left, txtTimersSystemRepeat.Top)
        lblTimersSystemAwayMode.Location = New Point(cboTimersSystemAwayMode.Left - lblTimersSystemAwayMode.Width - 4, lblTimersSystemRepeat.Top)

        cboTimersSystemAwayMode.DisplayMember = "Value"
        cboTimersSystemAwayMode.ValueMember = "Key"
        cboTimersSystemAwayMode.DataSource = clsMedicalAlarmV4.getOptionsList(clsMedicalAlarmV4.ProductOption.TimersSystemAwayMode, cCustomer.ProductModel, cCustomer.Version)
    End Sub

    ''' <summary>
    ''' The base page loads every column. The system call days it cannot find in its day list (they
    ''' carry weeks) are set again here, split into day and weeks, with the away mode.
    ''' </summary>
    Public Overrides Sub RefreshFormData()
        MyBase.RefreshFormData()
        If blnFormLoaded Then
            Dim strCustomerID As String = cCustomer.CustomerID.ToString
            Dim intDayWeeks, i As Integer

            If RecordExists(PageTable, strCustomerID) Then
                For i = 0 To 3
                    intDayWeeks = CInt(ReadDatabaseField(PageTable, "TimersSystemCall" & (i + 1).ToString & "Day", strCustomerID))
                    If intDayWeeks = 255 Then
                        FindComboItem(SystemCallBoxes(i)(0), 255)
                        FindComboItem(SystemCallBoxes(i)(3), 255)
                    Else
                        FindComboItem(SystemCallBoxes(i)(0), intDayWeeks And 7)
                        FindComboItem(SystemCallBoxes(i)(3), intDayWeeks \ 8)
                    End If
                Next
                cboTimersSystemAwayMode.SelectedValue = CInt(ReadDatabaseField(PageTable, "TimersSystemAwayMode", strCustomerID))
            End If
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Runs after the base page has written its columns, and writes the system call days again
    ''' with their weeks, and the away mode.
    ''' </summary>
    Protected Overrides Sub UpdateDatabase()
        Dim strSQL As String
        Dim Values As New List(Of Object)
        Dim intDay, intWeeks, i As Integer

        MyBase.UpdateDatabase()

        strSQL = "UPDATE " & PageTable & " SET "
        For i = 0 To 3
            intDay = CType(SystemCallBoxes(i)(0).SelectedItem, ListItemNumeric).Value
            intWeeks = CType(SystemCallBoxes(i)(3).SelectedItem, ListItemNumeric).Value
            If intDay = 255 OrElse intWeeks = 255 Then intDay = 255 Else intDay += intWeeks * 8
            strSQL &= "TimersSystemCall" & (i + 1).ToString & "Day = ?, "
            Values.Add(intDay)
        Next
        strSQL &= "TimersSystemAwayMode = ? WHERE CustomerID = ?"
        Values.Add(CInt(cboTimersSystemAwayMode.SelectedValue))
        Values.Add(cCustomer.CustomerID)

        If Not ExecuteSQLUpdateStatement(strSQL, Values.ToArray()) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Update")
        End If
    End Sub

    Protected Overrides Sub CheckChanges()
        MyBase.CheckChanges()
        If CheckData.OptionsChanged(clsMedicalAlarmV4.ProductOption.TimersSystemAwayMode) _
            Then lblTimersSystemAwayMode.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Disabled (255) in any box of a system call, weeks included, disables the whole call, as the
    ''' base page does for day, hour and minute.
    ''' </summary>
    Private Sub cboTimersSystemCall_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersSystemCall1Weeks.SelectionChangeCommitted, cboTimersSystemCall1Day.SelectionChangeCommitted, _
                cboTimersSystemCall2Weeks.SelectionChangeCommitted, cboTimersSystemCall2Day.SelectionChangeCommitted, _
                cboTimersSystemCall3Weeks.SelectionChangeCommitted, cboTimersSystemCall3Day.SelectionChangeCommitted, _
                cboTimersSystemCall4Weeks.SelectionChangeCommitted, cboTimersSystemCall4Day.SelectionChangeCommitted, _
                cboTimersSystemCall1Hour.SelectionChangeCommitted, cboTimersSystemCall1Minute.SelectionChangeCommitted, _
                cboTimersSystemCall2Hour.SelectionChangeCommitted, cboTimersSystemCall2Minute.SelectionChangeCommitted, _
                cboTimersSystemCall3Hour.SelectionChangeCommitted, cboTimersSystemCall3Minute.SelectionChangeCommitted, _
                cboTimersSystemCall4Hour.SelectionChangeCommitted, cboTimersSystemCall4Minute.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value <> 255 Then Exit Sub
        For Each CallBoxes As ComboBox() In SystemCallBoxes
            If Array.IndexOf(CallBoxes, sender) >= 0 Then
                For Each Box As ComboBox In CallBoxes
                    FindComboItem(Box, 255)
                Next
            End If
        Next
    End Sub

    Private Sub AddedControlValidated(sender As Object, e As System.EventArgs) _
        Handles cboTimersSystemCall1Weeks.Validated, cboTimersSystemCall2Weeks.Validated, _
                cboTimersSystemCall3Weeks.Validated, cboTimersSystemCall4Weeks.Validated, _
                cboTimersSystemAwayMode.Validated
        blnDataChanged = True
    End Sub
End Class
