' Loads a customer's medical alarm event history from the tblMedicalAlarmV4EventHistory table and
' shows it as rows of labels built at run time on pnlDetails. RefreshFormData runs on Load and
' queries event numbers 1 to 256 one at a time. It turns each row's stored year offset, date,
' time, type, identity and area fields into an EventHistoryItem, sorts the items newest first and
' passes them to DisplayEventHistory. That method disposes the previous refresh's labels through
' RemoveLabels and creates a number, time and text label per item, so the label arrays and
' intNumberOfEvents are state shared between the two. EventString, EventHistoryIdentityString and
' EventEventAreaString build each row's text from the codes, and the button click only raises
' RequestUpDownLoad for the host to act on.
Imports System.Data.OleDb
Public Class pageMedicalAlarmV4EventHistory


    ''' <summary>
    ''' Raised by the button handler with the comms operation wanted; the page does no transfer
    ''' itself and relies on whoever subscribes.
    ''' </summary>
    Public Event RequestUpDownLoad(ByVal sender As Object, ByVal Operation As clsCustomer.ZenritroCommsFunctions)


    Dim blnFormLoaded As Boolean

    ''' <summary>
    ''' Scratch reference reused for every label being built; each new Label is stored in one of the
    ''' arrays and added to the panel before the variable is reassigned.
    ''' </summary>
    Dim lblLabel As Label
    ''' <summary>
    ''' Indexed by event number starting at 1 in DisplayEventHistory, so slot 0 stays Nothing there;
    ''' RemoveLabels relies on Nothing slots being skipped.
    ''' </summary>
    Dim lblEventNumber() As Label
    Dim lblEventTime() As Label
    Dim lblEventText() As Label

    ''' <summary>
    ''' Highest event number queried and the upper bound the label arrays are sized to;
    ''' RefreshFormData sets it to 256 before querying, and it is 0 before that first call.
    ''' </summary>
    Dim intNumberOfEvents As Integer
    ''' <summary>
    ''' Pre-builds empty time and text labels for rows 0 to intNumberOfEvents, with a number label
    ''' only from row 1; each array gets intNumberOfEvents + 1 slots.
    ''' </summary>
    Private Sub CreatePageControlsxx()

        ReDim lblEventNumber(intNumberOfEvents)
        ReDim lblEventTime(intNumberOfEvents)
        ReDim lblEventText(intNumberOfEvents)


        ' This proc then *dynamically* creates controls on the panel
        Dim intFirstEvent As Integer
        Dim intEvent As Integer
        Dim intRow As Integer
        pnlDetails.SuspendLayout()


        ' intFirstEvent is never assigned, so it is 0 and the loop starts at row 0; the Else
        ' branch then places row 0 at y = 8 and event 1 at y = 32, each row 24 pixels below the
        ' previous one.
        For intEvent = intFirstEvent To intNumberOfEvents

            If intFirstEvent = 1 Then
                intRow = ((intEvent - 1) * 24) + 8
            Else
                intRow = (intEvent * 24) + 8
            End If

            If intEvent > 0 Then ' Don't want these labels for Row 0

                lblLabel = New Label
                lblLabel.BackColor = Color.White
                lblLabel.Location = New Point(50, intRow)
                lblLabel.Name = "lblEventNumber" & intEvent.ToString
                lblLabel.Size = New System.Drawing.Size(24, 16)
                lblLabel.TabIndex = 0
                lblLabel.Text = intEvent.ToString
                lblLabel.TextAlign = ContentAlignment.MiddleCenter
                lblEventNumber(intEvent) = lblLabel
                pnlDetails.Controls.Add(lblLabel)

            End If

            lblLabel = New Label
            lblLabel.BackColor = Color.White
            lblLabel.Location = New System.Drawing.Point(82, intRow)
            lblLabel.Name = "lblEventTime" & intEvent.ToString
            lblLabel.Size = New System.Drawing.Size(216, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = ""
            lblLabel.TextAlign = ContentAlignment.MiddleLeft
            lblEventTime(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)

            lblLabel = New Label
            lblLabel.BackColor = Color.White
            lblLabel.Location = New System.Drawing.Point(314, intRow)
            lblLabel.Name = "lblEventText" & intEvent.ToString
            lblLabel.Size = New System.Drawing.Size(350, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = ""
            lblLabel.TextAlign = ContentAlignment.MiddleLeft
            lblEventText(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)


        Next intEvent

        pnlDetails.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Replaces whatever rows are on the panel with one row per list item, in list order, so the
    ''' caller must pass the list already sorted newest first.
    ''' </summary>
    Private Sub DisplayEventHistory(ByVal EventHistoryList As List(Of EventHistoryItem))


        ' Old labels are taken off the panel and disposed before the arrays are reallocated; ReDim
        ' without Preserve would otherwise drop the only references while the labels stayed
        ' visible.
        RemoveLabels(lblEventNumber)
        RemoveLabels(lblEventTime)
        RemoveLabels(lblEventText)
        ' Arrays get intNumberOfEvents + 1 slots; the list never holds more items than that
        ' because RefreshFormData adds at most one per event number, so index intEvent stays in
        ' range.
        ReDim lblEventNumber(intNumberOfEvents)
        ReDim lblEventTime(intNumberOfEvents)
        ReDim lblEventText(intNumberOfEvents)

        ' Display


        pnlDetails.SuspendLayout()


        For intEvent = 1 To EventHistoryList.Count

            Dim intRow As Integer
            ' Item 1 goes at y = 8, item 2 at y = 32, item 10 at y = 224: a 16-pixel label plus an
            ' 8-pixel gap per row.
            intRow = ((intEvent - 1) * 24) + 8


            lblLabel = New Label
            lblLabel.BackColor = Color.White
            lblLabel.Location = New Point(10, intRow)
            lblLabel.Name = "lblEventNumber" & intEvent.ToString
            lblLabel.Size = New System.Drawing.Size(24, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = intEvent.ToString
            lblLabel.TextAlign = ContentAlignment.MiddleCenter
            lblEventNumber(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)


            lblLabel = New Label
            lblLabel.BackColor = Color.White
            ' Time and text columns copy x position and width from the lblPanelTime and lblEvent
            ' header labels, so moving or resizing those in the designer moves the columns with
            ' them.
            lblLabel.Location = New System.Drawing.Point(lblPanelTime.Location.X, intRow)
            lblLabel.Name = "lblEventTime" & intEvent.ToString
            lblLabel.Size = New System.Drawing.Size(lblPanelTime.Width, 16)
            lblLabel.TabIndex = 0
            ' The list is zero-based while rows are numbered from 1, hence intEvent - 1; the "F"
            ' pattern gives the full long date and long time of the current culture.
            lblLabel.Text = EventHistoryList(intEvent - 1).EventTime.ToString("F")
            lblLabel.TextAlign = ContentAlignment.MiddleLeft
            lblEventTime(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)

            lblLabel = New Label
            lblLabel.BackColor = Color.White
            lblLabel.Location = New System.Drawing.Point(lblEvent.Location.X, intRow)
            lblLabel.Name = "lblEventText" & intEvent.ToString
            lblLabel.Size = New System.Drawing.Size(lblEvent.Width, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = EventHistoryList(intEvent - 1).EventText
            lblLabel.TextAlign = ContentAlignment.MiddleLeft
            lblEventText(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)

        Next intEvent

        pnlDetails.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Accepts Nothing for the first refresh, when the arrays have never been allocated, and skips
    ''' empty slots such as index 0.
    ''' </summary>
    Private Sub RemoveLabels(lblArray() As Label)
        If lblArray Is Nothing Then Return
        For Each lblOld As Label In lblArray
            If lblOld IsNot Nothing Then
                pnlDetails.Controls.Remove(lblOld)
                lblOld.Dispose()
            End If
        Next
    End Sub

    Private Sub pageMedicalAlarmV4History_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' History is read from the database once when the page loads; later reloads need an
        ' explicit call to RefreshFormData.
        RefreshFormData()

    End Sub

    ''' <summary>
    ''' Writes straight into the existing lblEventTime and lblEventText labels by event number
    ''' instead of rebuilding them, so those arrays must already hold labels up to
    ''' intNumberOfEvents; a missing label raises an exception that the general handler reports.
    ''' </summary>
    Public Sub RefreshFormDataxx()

        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim strConnect As String
        Dim lngCount As Integer

        Dim bytEvent, bytIdentity, bytArea As Byte
        Dim strEvent As String
        Dim intYear, intMonth, intDay, intHour, intMinute, intSecond As Integer
        Dim datEvent As Date
        Dim EventHistoryList As New List(Of EventHistoryItem)

        strConnect = clsDatabase.ConnectStringBuild

        Try


            cmd = New OleDbCommand
            cmd.Connection = New OleDbConnection(strConnect)
            cmd.Connection.Open()


            For lngCount = 1 To intNumberOfEvents

                ' OleDb matches ? placeholders by position, not by parameter name, so the
                ' CustomerID value must be added before the event number.
                cmd.CommandText = "SELECT * from tblMedicalAlarmV4EventHistory WHERE CustomerID = ? AND EventHistoryNumber = ?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@CustomerID", cCustomer.CustomerID)
                cmd.Parameters.AddWithValue("@EventHistoryNumber", lngCount)

                ' Only the first matching row is read; the reader is closed at the end of each
                ' pass before the next ExecuteReader on the same connection.
                reader = cmd.ExecuteReader


                If reader.Read Then

                    intYear = reader("EventHistoryYear")
                    intMonth = reader("EventHistoryMonth")
                    intDay = reader("EventHistoryDay")
                    ' We don't use daylight savings
                    Dim bln As Integer = reader("EventHistoryDaylightSavings")

                    intHour = reader("EventHistoryHour")
                    intMinute = reader("EventHistoryMinutes")
                    intSecond = reader("EventHistorySeconds")


                    If intMonth < 1 OrElse intMonth > 12 _
                    OrElse intDay < 1 OrElse intDay > 31 _
                    OrElse intMinute < 0 OrElse intMinute >= 60 _
                    OrElse intHour < 0 OrElse intHour >= 24 _
                    OrElse intSecond < 0 OrElse intSecond >= 60 _
                        Then

                        ' No event yet
                        lblEventTime(lngCount).Text = ""
                        lblEventText(lngCount).Text = ""

                    Else
                        ' The stored year is an offset from 2000, so intYear 23 gives 2023.
                        datEvent = New Date(2000 + intYear, intMonth, intDay, intHour, intMinute, intSecond)

                        bytEvent = reader("EventHistoryType")
                        bytIdentity = reader("EventHistoryIdentity")
                        bytArea = reader("EventHistoryArea")

                        strEvent = EventString(bytEvent) & EventHistoryIdentityString(bytEvent, bytIdentity, bytArea)

                        Dim items As EventHistoryItem = New EventHistoryItem(datEvent, strEvent)

                        EventHistoryList.Add(items)


                        lblEventTime(lngCount).Text = datEvent.ToString("F")
                        lblEventText(lngCount).Text = strEvent

                    End If

                End If
                reader.Close()

            Next lngCount

            cmd.Connection.Close()

        Catch ex As OleDbException

            MsgBox(ex.Message, MsgBoxStyle.Critical, "SQL Error")

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

        End Try

    End Sub


    ''' <summary>
    ''' Reads up to 256 numbered event slots for the current customer over one open connection,
    ''' keeps only rows with a valid, non-default date and time, then shows them newest first.
    ''' </summary>
    Public Sub RefreshFormData()

        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim strConnect As String
        Dim lngCount As Integer

        Dim bytEvent, bytIdentity, bytArea As Byte
        Dim strEvent As String
        Dim intYear, intMonth, intDay, intHour, intMinute, intSecond As Integer
        Dim datEvent As Date
        Dim EventHistoryList As New List(Of EventHistoryItem)

        ' Fixed slot count; it also sets the label array size that DisplayEventHistory allocates.
        intNumberOfEvents = 256
        ' Set to Nothing so the Finally block can test them even if building the command or
        ' opening the connection fails.
        cmd = Nothing
        reader = Nothing

        strConnect = clsDatabase.ConnectStringBuild

        Try


            cmd = New OleDbCommand
            cmd.Connection = New OleDbConnection(strConnect)
            cmd.Connection.Open()


            ' Each number is a separate query; a missing row or a rejected date only skips that
            ' number and the loop goes on to the next, so gaps don't end the scan.
            For lngCount = 1 To intNumberOfEvents

                cmd.CommandText = "SELECT * from tblMedicalAlarmV4EventHistory WHERE CustomerID = ? AND EventHistoryNumber = ?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@CustomerID", cCustomer.CustomerID)
                cmd.Parameters.AddWithValue("@EventHistoryNumber", lngCount)

                reader = cmd.ExecuteReader


                If reader.Read Then

                    intYear = reader("EventHistoryYear")
                    intMonth = reader("EventHistoryMonth")
                    intDay = reader("EventHistoryDay")
                    ' We don't use daylight savings
                    Dim bln As Integer = reader("EventHistoryDaylightSavings")

                    intHour = reader("EventHistoryHour")
                    intMinute = reader("EventHistoryMinutes")
                    intSecond = reader("EventHistorySeconds")


                    ' OrElse short-circuits, so Date.DaysInMonth is reached only once the month is
                    ' known to be 1 to 12; it then rejects, for example, day 29 of month 2 with
                    ' intYear 23, since February 2023 has 28 days.
                    If intMonth < 1 OrElse intMonth > 12 _
                    OrElse intDay < 1 OrElse intDay > 31 _
                    OrElse intDay > Date.DaysInMonth(2000 + intYear, intMonth) _
                    OrElse intMinute < 0 OrElse intMinute >= 60 _
                    OrElse intHour < 0 OrElse intHour >= 24 _
                    OrElse intSecond < 0 OrElse intSecond >= 60 _
                        Then
                        ' This is an invalid DATE or TIME
                        ' => Should be end of events

                    ElseIf intYear = 0 _
                        AndAlso intMonth = 1 _
                        AndAlso intDay = 1 _
                        AndAlso intMinute = 0 _
                        AndAlso intHour = 0 _
                        Then
                        ' This is the 'default' date 
                        ' => Should be 'no event'
                        ' Do NOT add it to the array
                    Else
                        ' Reached only when the date is valid and not the default 2000-01-01
                        ' 00:00; seconds are not part of the default check, so that date with any
                        ' seconds value is still skipped.
                        datEvent = New Date(2000 + intYear, intMonth, intDay, intHour, intMinute, intSecond)

                        ' The fields are converted to Byte on assignment; the type code picks the
                        ' event name, and type, identity and area together pick the suffix.
                        bytEvent = reader("EventHistoryType")
                        bytIdentity = reader("EventHistoryIdentity")
                        bytArea = reader("EventHistoryArea")

                        ' For example type 2, identity 3 and area &H85 give "Alarm - Radio Pendant
                        ' 3 Help".
                        strEvent = EventString(bytEvent) & EventHistoryIdentityString(bytEvent, bytIdentity, bytArea)

                        Dim items As EventHistoryItem = New EventHistoryItem(datEvent, strEvent)

                        EventHistoryList.Add(items)

                    End If
                End If
                ' Closed on every pass so the next ExecuteReader on the same connection can open a
                ' new reader.
                reader.Close()

            Next lngCount

            cmd.Connection.Close()

        Catch ex As OleDbException

            MsgBox(ex.Message, MsgBoxStyle.Critical, "SQL Error")

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

        Finally

            ' Runs after success too; closing an already closed reader or connection again is
            ' allowed, and this releases them when an exception skips the closes above.
            If reader IsNot Nothing Then reader.Close()
            If cmd IsNot Nothing AndAlso cmd.Connection IsNot Nothing Then cmd.Connection.Close()

        End Try


        ' Runs even after a reported error, so rows read before the failure are still shown; with
        ' no rows, DisplayEventHistory isn't called and the panel keeps the previous rows.
        If EventHistoryList.Count > 0 Then
            ' The list is built starting with the most recent event first
            ' BUT, stops at the FIRST EMPTY EVENT
            ' We therefore need to sort and reverse the list so that the 
            ' newest event(s) is displayed first.

            EventHistoryList.Sort()
            ' CompareTo orders by ascending EventTime, so Reverse puts the newest first; List.Sort
            ' is not stable, so items with identical times may appear in either order.
            EventHistoryList.Reverse()

            DisplayEventHistory(EventHistoryList)

        End If
    End Sub


    ''' <summary>
    ''' Unlisted codes, such as &amp;H4, &amp;H5 and &amp;H18, return an empty string, which leaves
    ''' the row text starting with the identity suffix.
    ''' </summary>
    Public Function EventString(ByVal intEvent As Integer) As String

        ' Type      Description
        Select Case intEvent
            Case &H0
                Return "Activate"
            Case &H1
                Return "Normal"
            Case &H2
                Return "Alarm"
            Case &H3
                Return "Restore"
            Case &H6
                Return "Auto Exclude"
            Case &H7
                Return "Auto Include"
            Case &H8
                Return "Tamper Activate"
            Case &H9
                Return "Tamper Restore"
            Case &H10
                Return "Power Failure"
            Case &H11
                Return "Power Normal"
            Case &H12
                Return "Battery Failure"
            Case &H13
                Return "Battery Normal"
            Case &H14
                Return "Report Failure"
            Case &H15
                Return "Report Normal"
            Case &H16
                Return "Supervision / Inactivity Failure"
            Case &H17
                Return "Supervision / Inactivity Normal"
            Case &H1A
                Return "External Communications Fault"
            Case &H1B
                Return "External Communications Normal"
            Case &H20
                Return "Entry Time / Pre-Alarm"
            Case &H21
                Return "Entry time / Pre-Alarm Clear"
            Case &H22
                Return "Exit Time"
            Case &H23
                Return "Exit Time Clear"
            Case &H24
                Return "Armed Away"
            Case &H25
                Return "Armed Home"
            Case &H2F
                Return "Disarmed"
            Case &HF0
                Return "Overdue Active"
            Case &HF1
                Return "Overdue Clear"
            Case &HF2
                Return "Test Call Auto"
            Case &HF3
                Return "Test Call Manual"
            Case &HF4
                Return "Doorbell"
            Case &HF5
                Return "System Call"
            Case Else
                Return ""

        End Select

    End Function
    ''' <summary>
    ''' Returns the text appended after the event name; each non-empty result starts with a space.
    ''' </summary>
    Public Function EventHistoryIdentityString(ByVal intEvent As Integer, ByVal intIdentity As Integer, ByVal intArea As Integer) As String

        Select Case intEvent
            ' For these two types the identity names the communications path and the area is
            ' ignored; unlisted identities give no suffix.
            Case &H1A, &H1B   ' External Communications Fault (0x1a) / Normal (0x1b)
                Select Case intIdentity
                    Case 0 : Return " - Unknown"
                    Case 1 : Return " - RS232"
                    Case &H10 : Return " - Phone Line"
                    Case &H11 : Return " - Cell (GSM)"
                    Case &H12 : Return " - Cell (2G)"
                    Case &H13 : Return " - Cell (3G)"
                    Case Else
                        Return String.Empty
                End Select
            Case Else
                Select Case intIdentity
                    Case 0
                        Return " - Main Unit" & EventEventAreaString(intArea)
                    ' For example identity 5 with area &H91 gives " - Radio Detector 5" without
                    ' the area name, which would repeat the words, while area &H86 gives " - Radio
                    ' Pendant 5 Call".
                    Case 1 To 8 ' Hand held pendant
                        If intArea = &H91 Then
                            Return " - Radio Detector " & intIdentity.ToString
                        Else
                            Return " - Radio Pendant " & intIdentity.ToString & EventEventAreaString(intArea)
                        End If

                    ' Identities 9 and above get only the area text, such as " Help", with no
                    ' dash.
                    Case Else
                        Return EventEventAreaString(intArea)
                End Select
        End Select

    End Function

    ''' <summary>
    ''' Each known area returns its name with a leading space so it can follow a device name
    ''' directly; unknown codes return an empty string.
    ''' </summary>
    Public Function EventEventAreaString(ByVal intArea As Integer) As String

        Select Case intArea
            Case &H0
                Return " Unknown"
            Case &H85
                Return " Help"
            Case &H86
                Return " Call"
            Case &H91
                Return " Radio Detector"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Raises RequestUpDownLoad with ReceiveEventsFromProduct; this handler does not refresh the
    ''' list itself.
    ''' </summary>
    Private Sub btnReceiveProductTime_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReceiveProductTime.Click

        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct)

    End Sub

End Class

''' <summary>
''' Pairs an event's time with its display text so the history can be sorted by time.
''' </summary>
Class EventHistoryItem
    Implements IComparable(Of EventHistoryItem)

    Public EventTime As Date
    Public EventText As String

    Public Sub New(ByVal EventTime As Date, ByVal EventText As String)
        Me.EventTime = EventTime
        Me.EventText = EventText

    End Sub

    ''' <summary>
    ''' Compares only EventTime; items with equal times compare as 0 whatever their text.
    ''' </summary>
    Public Function CompareTo(ByVal other As EventHistoryItem) As Integer Implements IComparable(Of EventHistoryItem).CompareTo
        ' Sort by DATE

        If Me.EventTime > other.EventTime Then
            Return 1
        ElseIf Me.EventTime < other.EventTime Then
            Return -1
        Else
            Return 0
        End If
    End Function
End Class
