' Builds and shows a customer's event history page from the database. RefreshFormData runs on load
' and reads up to 192 numbered history slots for the current customer. It drops slots whose date
' or time is out of range, and builds text for each remaining entry through EventString,
' EventHistoryIdentityString and EventEventAreaString. It then sorts the entries and passes them
' to DisplayEventHistory, which swaps the old rows of labels in pnlDetails for new ones. A button
' raises RequestUpDownLoad so the host can fetch fresh events from the product.
Imports System.Data.OleDb
Public Class pageMediMinderEventHistory
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Scratch reference reused for each label as it is built before being stored in one of the
    ''' arrays below.
    ''' </summary>
    Dim lblLabel As Label
    ''' <summary>
    ''' Index 0 is never filled; row i uses index i, so the arrays hold intNumberOfEvents + 1 slots.
    ''' </summary>
    Dim lblEventNumber() As Label
    Dim lblEventTime() As Label
    Dim lblEventText() As Label
    ''' <summary>
    ''' Set by RefreshFormData before DisplayEventHistory sizes the label arrays from it.
    ''' </summary>
    Dim intNumberOfEvents As Integer

    ''' <summary>
    ''' Expects at most intNumberOfEvents entries, which RefreshFormData guarantees since it reads
    ''' one row per slot; row i is placed at Y = (i - 1) * 24 + 8, so row 1 sits at 8 and row 3 at
    ''' 56.
    ''' </summary>
    Private Sub DisplayEventHistory(EventHistoryList As List(Of EventHistoryItem))
        ' The previous rows must be removed and disposed before the arrays are redimensioned, or
        ' the old labels would stay on the panel with nothing referencing them.
        RemoveLabels(lblEventNumber)
        RemoveLabels(lblEventTime)
        RemoveLabels(lblEventText)
        ReDim lblEventNumber(intNumberOfEvents)
        ReDim lblEventTime(intNumberOfEvents)
        ReDim lblEventText(intNumberOfEvents)
        ' Layout is suspended so the panel lays out once after all labels are added, not after
        ' each Add.
        pnlDetails.SuspendLayout()
        For i As Integer = 1 To EventHistoryList.Count Step 1
            Dim intYPos As Integer
            intYPos = (i - 1) * 24 + 8
            lblLabel = New Label
            With lblLabel
                .BackColor = Color.White
                .Location = New Point(10, intYPos)
                .Name = "lblEventNumber" & i.ToString
                .Size = New Size(24, 16)
                .TabIndex = 0
                .Text = i.ToString
                .TextAlign = ContentAlignment.MiddleCenter
            End With
            lblEventNumber(i) = lblLabel
            pnlDetails.Controls.Add(lblLabel)

            lblLabel = New Label
            With lblLabel
                .BackColor = Color.White
                ' The time and text columns take their X position and width from the header
                ' labels, so moving a header in the designer moves its column.
                .Location = New Point(lblPanelTime.Location.X, intYPos)
                .Name = "lblEventTime" & i.ToString
                .Size = New Size(lblPanelTime.Width, 16)
                .TabIndex = 0
                ' "F" is the full date and long time pattern of the current culture.
                .Text = EventHistoryList(i - 1).EventTime.ToString("F")
                .TextAlign = ContentAlignment.MiddleLeft
            End With
            lblEventTime(i) = lblLabel
            pnlDetails.Controls.Add(lblLabel)

            lblLabel = New Label
            With lblLabel
                .BackColor = Color.White
                .Location = New Point(lblEvent.Location.X, intYPos)
                .Name = "lblEventText" & i.ToString
                .Size = New Size(lblEvent.Width, 16)
                .TabIndex = 0
                .Text = EventHistoryList(i - 1).EventText
                .TextAlign = ContentAlignment.MiddleLeft
            End With
            lblEventText(i) = lblLabel
            pnlDetails.Controls.Add(lblLabel)
        Next
        pnlDetails.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Accepts Nothing because the arrays are unset before the first display, and skips empty slots
    ''' such as index 0.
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


    Private Sub pageMediMinderHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshFormData()
    End Sub

    Public Sub RefreshFormData()

        Dim dbLntHistory As OleDbCommand = Nothing

        Dim dbLRdrZenritro As OleDbDataReader = Nothing

        Dim strConnect As String
        Dim intID As Integer
        Dim bytEvent As Byte
        Dim bytIdentity As Byte
        Dim bytArea As Byte
        Dim strEvent As String
        Dim intYear As Integer
        Dim intMonth As Integer
        Dim intDay As Integer
        Dim intDaylightSavings As Integer
        Dim intHour As Integer
        Dim intMinutes As Integer
        Dim intSeconds As Integer
        Dim dtimEventTime As Date
        Dim EventHistoryList As New List(Of EventHistoryItem)

        ' 24 * 8 = 192 history slots per customer, numbered from 1.
        intNumberOfEvents = 24 * 8
        strConnect = clsDatabase.ConnectStringBuild()
        Try
            dbLntHistory = New OleDbCommand()
            dbLntHistory.Connection = New OleDbConnection(strConnect)

            ' One connection serves all 192 queries; only the command text and parameters change
            ' per slot.
            dbLntHistory.Connection.Open()
            For intID = 1 To intNumberOfEvents Step 1
                dbLntHistory.CommandText = "SELECT * from tblMediMinderEventHistory WHERE CustomerID = ? AND EventHistoryNumber = ?"
                dbLntHistory.Parameters.Clear()
                ' OleDb binds the ? markers by position, so these two parameters must be added in
                ' this order whatever their names.
                dbLntHistory.Parameters.AddWithValue("@CustomerID", Globals.cCustomer.CustomerID)
                dbLntHistory.Parameters.AddWithValue("@EventHistoryNumber", intID)
                'get event history entry from database
                dbLRdrZenritro = dbLntHistory.ExecuteReader()
                ' A slot with no row is skipped, as is one that fails any check below.
                If dbLRdrZenritro.Read() Then
                    intYear = CInt(dbLRdrZenritro("EventHistoryYear"))
                    intMonth = CInt(dbLRdrZenritro("EventHistoryMonth"))
                    intDay = CInt(dbLRdrZenritro("EventHistoryDay"))
                    intDaylightSavings = CInt(dbLRdrZenritro("EventHistoryDaylightSavings"))
                    intHour = CInt(dbLRdrZenritro("EventHistoryHour"))
                    intMinutes = CInt(dbLRdrZenritro("EventHistoryMinutes"))
                    intSeconds = CInt(dbLRdrZenritro("EventHistorySeconds"))
                    If intMonth >= 1 And intMonth <= 12 Then
                        ' Years are stored as an offset from 2000, so a stored 24 becomes 2024;
                        ' the day is checked against that month's length, which also handles leap
                        ' years.
                        If intDay >= 1 And intDay <= Date.DaysInMonth(intYear + 2000, intMonth) Then
                            If intMinutes >= 0 And intMinutes < 60 Then
                                If intHour >= 0 And intHour < 24 Then
                                    If intSeconds >= 0 And intSeconds < 60 Then
                                        ' Skips a timestamp of 2000-01-01 00:00 as an empty slot;
                                        ' seconds are not part of this test.
                                        If (intYear <> 0 Or intMonth <> 1 Or intDay <> 1 Or intMinutes <> 0 Or intHour <> 0) Then
                                            dtimEventTime = New DateTime(intYear + 2000, intMonth, intDay, intHour, intMinutes, intSeconds)
                                            bytEvent = CByte(dbLRdrZenritro("EventHistoryType"))
                                            bytIdentity = CByte(dbLRdrZenritro("EventHistoryIdentity"))
                                            bytArea = CByte(dbLRdrZenritro("EventHistoryArea"))
                                            ' For example, event 2 with identity 3 and area 133
                                            ' gives "Alarm - Radio Pendant 3 Help".
                                            strEvent = (EventString(bytEvent) & EventHistoryIdentityString(bytEvent, bytIdentity, bytArea))
                                            EventHistoryList.Add(New EventHistoryItem(dtimEventTime, strEvent))
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                dbLRdrZenritro.Close()
            Next
            dbLntHistory.Connection.Close()
        Catch ex As OleDbException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "SQL Error")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        Finally
            ' Makes sure the reader and connection are closed when an exception leaves the loop
            ' early.
            If dbLRdrZenritro IsNot Nothing Then dbLRdrZenritro.Close()
            If dbLntHistory IsNot Nothing AndAlso dbLntHistory.Connection IsNot Nothing Then dbLntHistory.Connection.Close()
        End Try

        ' When nothing valid is found, DisplayEventHistory is not called, so any rows already on
        ' the panel stay as they were.
        If EventHistoryList.Count > 0 Then
            ' Sorts by EventHistoryItem's own comparison, then reverses that order.
            EventHistoryList.Sort()
            EventHistoryList.Reverse()
            DisplayEventHistory(EventHistoryList)
        End If
    End Sub

    ''' <summary>
    ''' Maps an event type code to its name; any code not listed yields an empty string, so the
    ''' entry then shows only its identity text.
    ''' </summary>
    Public Function EventString(ByVal intEvent As Integer) As String

        Dim strEvent As String


        ' to determine what event is being reported
        Select Case (intEvent)
            Case 0
                strEvent = "Activate"
            Case 1
                strEvent = "Normal"
            Case 2
                strEvent = "Alarm"
            Case 3
                strEvent = "Restore"
            Case 6
                strEvent = "Auto Exclude"
            Case 7
                strEvent = "Auto Include"
            Case 8
                strEvent = "Tamper Activate"
            Case 9
                strEvent = "Tamper Restore"
            Case 16
                strEvent = "Power Failure"
            Case 17
                strEvent = "Power Normal"
            Case 18
                strEvent = "Battery Failure"
            Case 19
                strEvent = "Battery Normal"
            Case 20
                strEvent = "Report Failure"
            Case 21
                strEvent = "Report Normal"
            Case 22
                strEvent = "Supervision / Inactivity Failure"
            Case 23
                strEvent = "Supervision / Inactivity Normal"
            Case 26
                strEvent = "External Communications Fault"
            Case 27
                strEvent = "External Communications Normal"
            Case 32
                strEvent = "Entry Time / Pre-Alarm"
            Case 33
                strEvent = "Entry time / Pre-Alarm Clear"
            Case 34
                strEvent = "Exit Time"
            Case 35
                strEvent = "Exit Time Clear"
            Case 36
                strEvent = "Armed Away"
            Case 37
                strEvent = "Armed Home"
            Case 47
                strEvent = "Disarmed"
            Case 240
                strEvent = "Overdue Active"
            Case 241
                strEvent = "Overdue Clear"
            Case 242
                strEvent = "Test Call Auto"
            Case 243
                strEvent = "Test Call Manual"
            Case 244
                strEvent = "Doorbell"
            Case 245
                strEvent = "System Call"
            Case Else
                strEvent = ""
        End Select

        Return strEvent

    End Function

    ''' <summary>
    ''' Builds the suffix appended after the event name, using the area code as well.
    ''' </summary>
    Public Function EventHistoryIdentityString(ByVal intEvent As Integer, ByVal intIdentity As Integer, ByVal intArea As Integer) As String

        Dim strText As String

        ' to determine what event is being reported
        Select Case (intEvent)
            ' For the communications fault and normal events, the identity names the link, e.g.
            ' event 26 with identity 17 gives " - Cell (GSM)".
            Case 26, 27
                Select Case (intIdentity)
                    Case 0
                        strText = " - Unknown"
                    Case 1
                        strText = " - RS232"
                    Case 16
                        strText = " - Phone Line"
                    Case 17
                        strText = " - Cell (GSM)"
                    Case 18
                        strText = " - Cell (2G)"
                    Case 19
                        strText = " - Cell (3G)"
                    Case Else
                        strText = String.Empty
                End Select
            Case Else
                Select Case intIdentity
                    Case 0
                        strText = " - Main Unit" & EventEventAreaString(intArea)
                    ' Identities 1 to 8 are radio devices; area 145 marks a detector and gets no
                    ' area suffix, e.g. identity 2 with area 145 gives " - Radio Detector 2".
                    Case 1 To 8
                        If intArea = 145 Then
                            strText = " - Radio Detector " & intIdentity.ToString
                        Else
                            strText = " - Radio Pendant " & intIdentity.ToString & EventEventAreaString(intArea)
                        End If

                    Case Else

                        ' Other identities give only the area text, which may be empty.
                        strText = EventEventAreaString(intArea)
                End Select

        End Select

        Return strText
    End Function

    ''' <summary>
    ''' Each result starts with a space so it can be appended straight after a device name; unlisted
    ''' areas give an empty string.
    ''' </summary>
    Public Function EventEventAreaString(ByVal intArea As Integer) As String
        Dim strText As String
        Select Case intArea
            Case 0
                strText = " Unknown"
            Case 133
                strText = " Help"
            Case 134
                strText = " Call"
            Case 145
                strText = " Radio Detector"
            Case Else
                strText = ""
        End Select
        Return strText
    End Function
    ''' <summary>
    ''' Raised instead of talking to the product directly, leaving the transfer to whatever handles
    ''' the event.
    ''' </summary>
    Public Event RequestUpDownLoad(sender As Object, Operation As clsCustomer.ZenritroCommsFunctions)

    Private Sub btnReceiveProductTime_Click(sender As Object, e As EventArgs) Handles btnReceiveProductTime.Click
        ' Asks the handler to receive events from the product; this page does not refresh itself
        ' afterwards unless RefreshFormData is called again.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct)
    End Sub

End Class
