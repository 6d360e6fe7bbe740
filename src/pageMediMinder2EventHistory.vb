''' <summary>
''' Reads a customer's event history from two database tables, turns each row into a dated entry
''' with readable text, sorts the combined list and draws it as rows of labels inside pnlDetails.
''' RefreshFormData runs on Load and can be called again. It reads record numbers 1 to
''' intNumberOfEvents from tblMediMinder2XMLEventHistory, but only when that table exists, and then
''' from tblMediMinder2EventHistory. In the second table, byte codes are turned into text by
''' EventString, EventHistoryIdentityString and EventEventAreaString. DisplayEventHistory disposes
''' of the labels from the previous run before building new ones, so repeated refreshes replace rows
''' instead of stacking them.
''' </summary>
Public Class pageMediMinder2EventHistory

#Region " Declare Page controls here"
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Scratch field reused for every label built in DisplayEventHistory, so after a run it only
    ''' refers to the last label added.
    ''' </summary>
    Private lblLabel As Label
    ''' <summary>
    ''' These four arrays hold one label per displayed row, indexed from 1; slot 0 and any slots
    ''' past the list count stay Nothing.
    ''' </summary>
    Private lblEventNumber() As System.Windows.Forms.Label
    Private lblEventTime() As System.Windows.Forms.Label
    Private lblEventText() As System.Windows.Forms.Label
    Private lblEventZENRITRO() As System.Windows.Forms.Label
    ''' <summary>
    ''' Set to 192 in RefreshFormData, where it is the highest record number queried in each table;
    ''' it is also the minimum upper bound of the label arrays.
    ''' </summary>
    Private intNumberOfEvents As Integer
    Public Event RequestUpDownLoad(sender As Object, Operation As clsCustomer.ZenritroCommsFunctions)
#End Region

    Private Sub DisplayEventHistory(ByVal EventHistoryList As List(Of clsEventHistoryXML))
        RemoveLabels(lblEventNumber)
        RemoveLabels(lblEventTime)
        RemoveLabels(lblEventText)
        RemoveLabels(lblEventZENRITRO)
        ' Both tables can each add up to 192 entries, so the list can be longer than
        ' intNumberOfEvents; taking the larger value keeps index intEvent in range, e.g. 250
        ' entries give arrays 0 to 250.
        ReDim lblEventNumber(Math.Max(intNumberOfEvents, EventHistoryList.Count))
        ReDim lblEventTime(Math.Max(intNumberOfEvents, EventHistoryList.Count))
        ReDim lblEventText(Math.Max(intNumberOfEvents, EventHistoryList.Count))
        ReDim lblEventZENRITRO(Math.Max(intNumberOfEvents, EventHistoryList.Count))

        ' Layout is suspended while up to four labels per row are added, and it is resumed once
        ' after the loop.
        pnlDetails.SuspendLayout()

        Dim Y As Integer

        For intEvent As Integer = 1 To EventHistoryList.Count
            ' Rows are 24 pixels apart, starting 8 pixels down, so the third entry sits at Y = 2 *
            ' 24 + 8 = 56.
            Y = (intEvent - 1) * 24 + 8

            lblLabel = New Label()
            lblLabel.BackColor = Color.White
            lblLabel.Location = New System.Drawing.Point(10, Y)
            lblLabel.Name = "lblEventNumber" & intEvent.ToString
            lblLabel.Size = New System.Drawing.Size(24, 16)
            lblLabel.TabIndex = 0
            ' The number shown is the row's position in the sorted list, not the
            ' EventHistoryNumber it was read from.
            lblLabel.Text = intEvent.ToString
            lblLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            lblEventNumber(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)

            lblLabel = New Label()
            lblLabel.BackColor = Color.White
            ' Each column takes its X position and width from the matching header label, so moving
            ' a header in the designer moves its column.
            lblLabel.Location = New System.Drawing.Point(Me.lblDisplayDateTime.Location.X, Y)
            lblLabel.Name = "lblEventTime" & intEvent.ToString
            lblLabel.Size = New System.Drawing.Size(Me.lblDisplayDateTime.Width, 16)
            lblLabel.TabIndex = 0
            ' Produces text such as "Tue, 5 Mar 24 14:07:09".
            lblLabel.Text = EventHistoryList(intEvent - 1).EventTime.ToString("ddd, d MMM yy HH:mm:ss")
            lblLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            lblEventTime(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)

            lblLabel = New Label()
            lblLabel.BackColor = Color.White
            lblLabel.Location = New System.Drawing.Point(Me.lblDisplayEventVerboso.Location.X, Y)
            lblLabel.Name = "lblEventText" & intEvent.ToString
            lblLabel.Size = New System.Drawing.Size(Me.lblDisplayEventVerboso.Width, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = EventHistoryList(intEvent - 1).EventText
            lblLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            lblEventText(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)

            lblLabel = New Label()
            lblLabel.BackColor = Color.White
            lblLabel.Location = New System.Drawing.Point(Me.lblDisplayEventZENRITRO.Location.X, Y)
            lblLabel.Name = "lblEventZENRITRO" & intEvent.ToString
            ' This column is 60 pixels wider than its header label so that longer command text
            ' fits.
            lblLabel.Size = New System.Drawing.Size(Me.lblDisplayEventZENRITRO.Width + 60, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = EventHistoryList(intEvent - 1).EventZENRITRO
            lblLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            lblEventZENRITRO(intEvent) = lblLabel
            pnlDetails.Controls.Add(lblLabel)
        Next
        pnlDetails.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Does nothing on the first display, when the arrays are still Nothing, and skips the empty
    ''' slots inside each array.
    ''' </summary>
    Private Sub RemoveLabels(ByVal Labels() As System.Windows.Forms.Label)
        If Labels Is Nothing Then Return
        For Each lbl As System.Windows.Forms.Label In Labels
            If lbl IsNot Nothing Then
                pnlDetails.Controls.Remove(lbl)
                ' Each removed label is disposed so its window handle is released, not just
                ' detached from the panel.
                lbl.Dispose()
            End If
        Next
    End Sub

    Private Sub pageMediMinder2History_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshFormData()
    End Sub

    Public Sub RefreshFormData()
        Dim dbCmd As System.Data.OleDb.OleDbCommand = Nothing
        Dim dbRdr As System.Data.OleDb.OleDbDataReader = Nothing
        Dim strData As String
        Dim intRecord As Integer

        Dim bytEventHistoryType, bytEventHistoryIdentity, bytEventEventArea As Byte
        Dim strEvent As String
        Dim dtEvent As Date
        Dim Year, Month, Day, DaylightSavings, Hour, minutes, seconds As Integer
        Dim DateAndTimeSplit As String()
        Dim DateSplit As String()
        Dim TimeSplit As String()

        Dim EventHistoryList As New List(Of clsEventHistoryXML)

        ' Fixes how many record numbers are queried in each table; one query runs per number, so
        ' each table costs 192 round trips.
        intNumberOfEvents = 192

        strData = clsDatabase.ConnectStringBuild
        Try
            dbCmd = New System.Data.OleDb.OleDbCommand
            dbCmd.Connection = New System.Data.OleDb.OleDbConnection(strData)
            dbCmd.Connection.Open()
            ' In the OleDb "Tables" restrictions, index 2 is the table name; the other entries are
            ' left Nothing so they don't filter.
            Dim SchemaRestrictions(3) As String
            SchemaRestrictions(2) = "tblMediMinder2XMLEventHistory"
            Dim schema As DataTable = dbCmd.Connection.GetSchema("Tables", SchemaRestrictions)

            Dim TableExists As Boolean
            If schema.Rows.Count() = 0 Then
                TableExists = False
            Else
                TableExists = True
            End If
            schema.Dispose()

            If TableExists Then
                For intRecord = 1 To intNumberOfEvents
                    dbCmd.CommandText = "SELECT * from tblMediMinder2XMLEventHistory WHERE CustomerID = ? AND EventHistoryNumber = ?"
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.AddWithValue("CustomerID", Globals.cCustomer.CustomerID)
                    dbCmd.Parameters.AddWithValue("EventHistoryNumber", intRecord)
                    dbRdr = dbCmd.ExecuteReader
                    If dbRdr.Read Then

                        ' The stored text is split once at the first space into a date part and a
                        ' time part, and each part is split into at most three fields.
                        DateAndTimeSplit = Split(dbRdr("EventHistoryDateTime").ToString, " ", 2)
                        DateSplit = Split(DateAndTimeSplit(0), "-", 3)
                        TimeSplit = Split(DateAndTimeSplit(1), ":", 3)

                        ' Stored text is read as "day-month-year hour:minute:second" with a
                        ' two-digit year, so "05-03-24 14:07:09" becomes 5 March 2024 14:07:09.
                        ' Day is checked against the length of its month, so a day such as
                        ' 30 February is skipped here instead of making New Date throw.
                        If Integer.TryParse(DateSplit(2), Year) AndAlso
                           Integer.TryParse(DateSplit(1), Month) AndAlso Month >= 1 AndAlso Month <= 12 AndAlso
                           Integer.TryParse(DateSplit(0), Day) AndAlso Day >= 1 AndAlso Day <= Date.DaysInMonth(Year + 2000, Month) AndAlso
                           Integer.TryParse(TimeSplit(0), Hour) AndAlso Hour >= 0 AndAlso Hour < 24 AndAlso
                           Integer.TryParse(TimeSplit(1), minutes) AndAlso minutes >= 0 AndAlso minutes < 60 AndAlso
                           Integer.TryParse(TimeSplit(2), seconds) AndAlso seconds >= 0 AndAlso seconds < 60 Then
                            ' The two-digit year is offset by 2000.
                            dtEvent = New Date(Year + 2000, Month, Day, Hour, minutes, seconds)

                            strEvent = dbRdr("EventHistoryVerboso").ToString
                            Dim strZenritroCommand = dbRdr("EventHistoryZENRITRO").ToString
                            ' Entries from this table keep their stored command text as the third
                            ' column value.
                            EventHistoryList.Add(New clsEventHistoryXML(dtEvent, strEvent, strZenritroCommand))
                        End If
                    End If
                    dbRdr.Close()
                Next
            End If

            ' The coded table is read whether or not the first table exists, and both sets of
            ' entries go into the same list.
            For intRecord = 1 To intNumberOfEvents
                dbCmd.CommandText = "SELECT * from tblMediMinder2EventHistory WHERE CustomerID = ? AND EventHistoryNumber = ?"
                dbCmd.Parameters.Clear()
                dbCmd.Parameters.AddWithValue("CustomerID", Globals.cCustomer.CustomerID)
                dbCmd.Parameters.AddWithValue("EventHistoryNumber", intRecord)
                dbRdr = dbCmd.ExecuteReader
                If dbRdr.Read Then

                    'yes we ignore daylight savings
                    Year = dbRdr("EventHistoryYear")
                    ' Each date part is stored in its own column; the daylight-savings value is
                    ' read but does not affect the date built below.
                    Month = dbRdr("EventHistoryMonth")
                    Day = dbRdr("EventHistoryDay")
                    DaylightSavings = dbRdr("EventHistoryDaylightSavings")
                    Hour = dbRdr("EventHistoryHour")
                    minutes = dbRdr("EventHistoryMinutes")
                    seconds = dbRdr("EventHistorySeconds")

                    ' Month, day, hour, minute and second are range-checked so New Date cannot
                    ' throw, e.g. day 31 with month 4 fails because April has 30 days.
                    If Month >= 1 AndAlso Month <= 12 AndAlso
                         Day >= 1 AndAlso Day <= Date.DaysInMonth(Year + 2000, Month) AndAlso
                         minutes >= 0 AndAlso minutes < 60 AndAlso
                         Hour >= 0 AndAlso Hour < 24 AndAlso
                         seconds >= 0 AndAlso seconds < 60 Then
                        ' ignore 2000-01-01 00:00:00
                        If (Year <> 0) OrElse (Month <> 1) OrElse (Day <> 1) OrElse
                                (minutes <> 0) OrElse (Hour <> 0) Then

                            ' The test above doesn't look at seconds, so a record at year offset
                            ' 0, 1 January, 00:00 is skipped whatever its seconds value.
                            dtEvent = New Date(Year + 2000, Month, Day, Hour, minutes, seconds)
                            bytEventHistoryType = dbRdr("EventHistoryType")
                            bytEventHistoryIdentity = dbRdr("EventHistoryIdentity")
                            bytEventEventArea = dbRdr("EventHistoryArea")
                            ' Example: type 2, identity 3, area 133 gives "Alarm" & " - Radio
                            ' Pendant 3 Help", i.e. "Alarm - Radio Pendant 3 Help".
                            strEvent = EventString(bytEventHistoryType) & EventHistoryIdentityString(bytEventHistoryType, bytEventHistoryIdentity, bytEventEventArea)
                            ' Entries from this table have no command text, so their third column
                            ' is blank.
                            EventHistoryList.Add(New clsEventHistoryXML(dtEvent, strEvent, String.Empty))
                        End If
                    End If
                End If
                dbRdr.Close()
            Next
            dbCmd.Connection.Close()
        Catch ExceptionErr As System.Data.OleDb.OleDbException
            ' After an error is reported, execution continues to the display step, so any entries
            ' gathered before the failure are still shown.
            MsgBox(ExceptionErr.Message, MsgBoxStyle.Critical, "SQL Error")
        Catch ExceptionErr As Exception
            MsgBox(ExceptionErr.Message, MsgBoxStyle.Critical, "General Error")
        Finally
            ' These closes also run after a successful pass, where the reader and connection are
            ' already closed.
            If dbRdr IsNot Nothing Then dbRdr.Close()
            If dbCmd IsNot Nothing AndAlso dbCmd.Connection IsNot Nothing Then dbCmd.Connection.Close()
        End Try

        ' When no entries are found, DisplayEventHistory is not called, so rows from an earlier
        ' refresh stay on screen.
        If EventHistoryList.Count > 0 Then
            ' The order comes from clsEventHistoryXML's own comparison, so the two tables' entries
            ' are merged into one sequence.
            EventHistoryList.Sort()
            DisplayEventHistory(EventHistoryList)
        End If

    End Sub

    ''' <summary>
    ''' Unlisted codes give an empty string, so the combined text can then begin with the identity
    ''' part, e.g. " - Main Unit".
    ''' </summary>
    Public Function EventString(ByVal intEvent As Integer) As String

        Select Case intEvent
            Case 0 : Return "Activate"
            Case 1 : Return "Normal"
            Case 2 : Return "Alarm"
            Case 3 : Return "Restore"
            Case 6 : Return "Auto Exclude"
            Case 7 : Return "Auto Include"
            Case 8 : Return "Tamper Activate"
            Case 9 : Return "Tamper Restore"
            Case 16 : Return "Power Failure"
            Case 17 : Return "Power Normal"
            Case 18 : Return "Battery Failure"
            Case 19 : Return "Battery Normal"
            Case 20 : Return "Report Failure"
            Case 21 : Return "Report Normal"
            Case 22 : Return "Supervision / Inactivity Failure"
            Case 23 : Return "Supervision / Inactivity Normal"
            Case 26 : Return "External Communications Fault"
            Case 27 : Return "External Communications Normal"
            Case 32 : Return "Entry Time / Pre-Alarm"
            Case 33 : Return "Entry time / Pre-Alarm Clear"
            Case 34 : Return "Exit Time"
            Case 35 : Return "Exit Time Clear"
            Case 36 : Return "Armed Away"
            Case 37 : Return "Armed Home"
            Case 47 : Return "Disarmed"
            Case 240 : Return "Overdue Active"
            Case 241 : Return "Overdue Clear"
            Case 242 : Return "Test Call Auto"
            Case 243 : Return "Test Call Manual"
            Case 244 : Return "Doorbell"
            Case 245 : Return "System Call"

            Case Else : Return ""
        End Select
    End Function

    ' returns identity for pendant types
    Public Function EventHistoryIdentityString(ByVal intEvent As Integer, ByVal intIdentity As Integer, ByVal intArea As Integer) As String

        ' Communications fault and normal events (26, 27) return here with the channel name and
        ' ignore the area; an unlisted identity returns an empty string.
        Select Case intEvent
            Case 26, 27
                Select Case intIdentity
                    Case 0 : Return " - Unknown"
                    Case 1 : Return " - RS232"
                    Case 16 : Return " - Phone Line"
                    Case 17 : Return " - Cell (GSM)"
                    Case 18 : Return " - Cell (2G)"
                    Case 19 : Return " - Cell (3G)"
                    Case Else : Return String.Empty
                End Select
        End Select
        ' For every other event type, identity 0 is the main unit and identities 1 to 8 are radio
        ' devices.
        Select Case intIdentity
            Case 0 : Return " - Main Unit" & EventEventAreaString(intArea)
            Case 1 To 8
                ' Area 145 leaves off the area suffix; EventEventAreaString would otherwise add "
                ' Radio Detector" a second time.
                If intArea = 145 Then
                    Return " - Radio Detector " & intIdentity.ToString
                Else
                    Return " - Radio Pendant " & intIdentity.ToString & EventEventAreaString(intArea)
                End If

            ' Identities outside 0 to 8 show only the area text, which can be empty.
            Case Else : Return EventEventAreaString(intArea)
        End Select

    End Function

    ''' <summary>
    ''' Each result starts with a space so it can be appended directly after the identity text.
    ''' </summary>
    Public Function EventEventAreaString(ByVal intArea As Integer) As String
        Select Case intArea
            Case 0 : Return " Unknown"
            Case 133 : Return " Help"
            Case 134 : Return " Call"
            Case 145 : Return " Radio Detector"
            Case Else : Return ""
        End Select
    End Function

    Private Sub btnReceiveProductTime_Click(sender As System.Object, e As System.EventArgs) Handles btnReceiveProductTime.Click
        ' The button only raises RequestUpDownLoad; this page does no communication itself and
        ' leaves the transfer to whatever handles the event.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct)
    End Sub
End Class
