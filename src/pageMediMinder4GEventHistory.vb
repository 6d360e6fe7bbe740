''' <summary>
''' Shows a customer's event history that has been extracted from the product, as rows of labels
''' built at run time inside pnlDetails. RefreshFormData runs when the page loads and can also be
''' called from outside. It reads up to intNumberOfEvents numbered rows from the database into a
''' list, sorts the list and passes it to DisplayEventHistory. DisplayEventHistory disposes the
''' previous rows of labels, keeps the new ones in four parallel arrays and lines them up under the
''' header labels. The receive button does not read anything itself: it raises RequestUpDownLoad so
''' that whoever handles the event fetches the events from the product.
''' </summary>
Public Class pageMediMinder4GEventHistory

    ' Event Declarations
    Public Event RequestUpDownLoad(sender As Object, Operation As clsCustomer.ZenritroCommsFunctions)

    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Shared scratch reference that DisplayEventHistory reuses for each new label before storing
    ''' it in one of the arrays below.
    ''' </summary>
    Dim lblLabel As Label

    ''' <summary>
    ''' The four arrays run in parallel and use 1-based slots, so slot i in each holds the same
    ''' event's row and slot 0 stays Nothing.
    ''' </summary>
    Dim lblEventNumber() As Label
    Dim lblEventTime() As Label
    Dim lblEventText() As Label
    Dim lblEventZENRITRO() As Label
    ''' <summary>
    ''' Set by RefreshFormData before DisplayEventHistory uses it to size the arrays, so
    ''' RefreshFormData must run first.
    ''' </summary>
    Dim intNumberOfEvents As Integer

    Private Sub DisplayEventHistory(EventHistoryList As List(Of clsEventHistoryXML))
        RemoveLabels(lblEventNumber)
        RemoveLabels(lblEventTime)
        RemoveLabels(lblEventText)
        RemoveLabels(lblEventZENRITRO)
        ' ReDim to intNumberOfEvents gives slots 0 to 192; the list has at most one entry per
        ' sequence number, so index intEventItem always fits.
        ReDim lblEventNumber(intNumberOfEvents)
        ReDim lblEventTime(intNumberOfEvents)
        ReDim lblEventText(intNumberOfEvents)
        ReDim lblEventZENRITRO(intNumberOfEvents)

        Me.pnlDetails.SuspendLayout()

        For intEventItem As Integer = 1 To EventHistoryList.Count
            ' Rows are 24 pixels apart starting at 8, so the third event sits at y = 2*24+8 = 56.
            Dim intY As Integer = ((intEventItem - 1) * 24) + 8

            ' Add Number label
            lblLabel = New Label()
            lblLabel.BackColor = Color.White
            lblLabel.Location = New Point(10, intY)
            lblLabel.Name = "lblEventNumber" & intEventItem.ToString()
            lblLabel.Size = New Size(24, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = intEventItem.ToString()
            lblLabel.TextAlign = ContentAlignment.MiddleCenter
            lblEventNumber(intEventItem) = lblLabel
            Me.pnlDetails.Controls.Add(lblLabel)

            ' Add Date and Time Label
            lblLabel = New Label()
            lblLabel.BackColor = Color.White
            lblLabel.Location = New Point(Me.lblDisplayDateTime.Location.X, intY)
            lblLabel.Name = "lblEventTime" & intEventItem.ToString()
            lblLabel.Size = New Size(Me.lblDisplayDateTime.Width, 16)
            lblLabel.TabIndex = 0
            ' For example, 5 March 2024 14:07:09 is shown as "Tue, 5 Mar 24 14:07:09".
            lblLabel.Text = EventHistoryList(intEventItem - 1).EventTime.ToString("ddd, d MMM yy HH:mm:ss")
            lblLabel.TextAlign = ContentAlignment.MiddleLeft
            lblEventTime(intEventItem) = lblLabel
            Me.pnlDetails.Controls.Add(lblLabel)

            ' Add the Event Script
            lblLabel = New Label()
            lblLabel.BackColor = Color.White
            lblLabel.Location = New Point(Me.lblDisplayEventVerboso.Location.X, intY)
            lblLabel.Name = "lblEventText" & intEventItem.ToString()
            lblLabel.Size = New Size(Me.lblDisplayEventVerboso.Width, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = EventHistoryList(intEventItem - 1).EventText
            lblLabel.TextAlign = ContentAlignment.MiddleLeft
            lblEventText(intEventItem) = lblLabel
            Me.pnlDetails.Controls.Add(lblLabel)

            ' Add the ZENRITRO Command
            lblLabel = New Label()
            lblLabel.BackColor = Color.White
            ' Each column takes its X position and width from the matching header label, so moving
            ' a header in the designer moves its column.
            lblLabel.Location = New Point(Me.lblDisplayEventZENRITRO.Location.X, intY)
            lblLabel.Name = "lblEventZENRITRO" & intEventItem.ToString()
            lblLabel.Size = New Size(Me.lblDisplayEventZENRITRO.Width + 60, 16)
            lblLabel.TabIndex = 0
            lblLabel.Text = EventHistoryList(intEventItem - 1).EventZENRITRO
            lblLabel.TextAlign = ContentAlignment.MiddleLeft
            lblEventZENRITRO(intEventItem) = lblLabel
            Me.pnlDetails.Controls.Add(lblLabel)
        Next intEventItem
        pnlDetails.ResumeLayout()
    End Sub

    Private Sub RemoveLabels(lblArray() As Label)
        ' The arrays are Nothing before the first display, and slot 0 is never filled; both cases
        ' are skipped here.
        If lblArray Is Nothing Then Return
        For Each lblOld As Label In lblArray
            If lblOld IsNot Nothing Then
                pnlDetails.Controls.Remove(lblOld)
                lblOld.Dispose()
            End If
        Next
    End Sub

    Private Sub pageMediMinder4GHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call RefreshFormData()
    End Sub
    Public Sub RefreshFormData()
        ' Get the current Event history entries extracted from the product.

        Dim objdbcmd As OleDb.OleDbCommand = Nothing
        Dim objMemberReader As OleDb.OleDbDataReader = Nothing
        Dim strSQL As String
        Dim strConnect As String
        Dim intReadSequentialNumber As Integer
        Dim strEventText As String
        Dim YY As Integer
        Dim MM As Integer
        Dim DD As Integer
        Dim HH As Integer
        Dim Minutes As Integer
        Dim Seconds As Integer
        Dim dtEventTime As Date
        Dim EventHistoryList As List(Of clsEventHistoryXML)
        Dim strEventZENRITROText As String

        EventHistoryList = New List(Of clsEventHistoryXML)
        ' The number of history slots that are read, numbered from 1; it also sets the array size
        ' used in DisplayEventHistory.
        intNumberOfEvents = 192

        strConnect = clsDatabase.ConnectStringBuild()
        Try
            objdbcmd = New OleDb.OleDbCommand()
            objdbcmd.Connection = New OleDb.OleDbConnection(strConnect)

            ' Ensure the History table exists. It won't if the event history has never been extracted.
            objdbcmd.Connection.Open()
            Dim blnTableExists As Boolean
            Dim Restrictions(3) As String
            ' In an OleDb "Tables" schema restriction, index 2 is the table name, so this filters
            ' to that single table.
            Restrictions(2) = "tblMediMinder4GXMLEventHistory"
            Dim dt As DataTable = objdbcmd.Connection.GetSchema("Tables", Restrictions)

            If dt.Rows.Count = 0 Then
                blnTableExists = False
            Else
                blnTableExists = True
            End If
            dt.Dispose()
            If blnTableExists Then
                ' Each sequence number gets its own query, and only the first matching row is
                ' read.
                For intReadSequentialNumber = 1 To intNumberOfEvents
                    objdbcmd.CommandText = "SELECT * from tblMediMinder4GXMLEventHistory WHERE CustomerID = ? AND EventHistoryNumber = ?"
                    ' OleDb binds ? markers by position, not by name, so CustomerID has to be
                    ' added before EventHistoryNumber.
                    objdbcmd.Parameters.Clear()
                    objdbcmd.Parameters.AddWithValue("@CustomerID", cCustomer.CustomerID)
                    objdbcmd.Parameters.AddWithValue("@EventHistoryNumber", intReadSequentialNumber)
                    objMemberReader = objdbcmd.ExecuteReader()
                    If objMemberReader.Read() Then
                        ' The stored value is expected to look like "05-03-24 14:07:09", which
                        ' gives day 5, month 3, year 24+2000 and then the hour, minute and second
                        ' parts.
                        Dim arrDateAndTime() As String = Split(objMemberReader("EventHistoryDateTime").ToString, " ", 2)
                        Dim arrDate() As String = Split(arrDateAndTime(0), "-", 3)
                        Dim arrTime() As String = Split(arrDateAndTime(1), ":", 3)

                        ' A row is used only if every field parses and lies in range; any other
                        ' row is skipped without a message. Day is bounded to the month's
                        ' length.
                        If Integer.TryParse(arrDate(2), YY) _
                         AndAlso Integer.TryParse(arrDate(1), MM) AndAlso 1 <= MM AndAlso MM <= 12 _
                         AndAlso Integer.TryParse(arrDate(0), DD) AndAlso 1 <= DD AndAlso DD <= Date.DaysInMonth(YY + 2000, MM) _
                         AndAlso Integer.TryParse(arrTime(0), HH) AndAlso 0 <= HH AndAlso HH <= 23 _
                         AndAlso Integer.TryParse(arrTime(1), Minutes) AndAlso 0 <= Minutes AndAlso Minutes <= 59 _
                         AndAlso Integer.TryParse(arrTime(2), Seconds) AndAlso 0 <= Seconds AndAlso Seconds <= 59 Then
                            dtEventTime = New Date(YY + 2000, MM, DD, HH, Minutes, Seconds)

                            strEventText = objMemberReader("EventHistoryVerboso").ToString()
                            strEventZENRITROText = objMemberReader("EventHistoryZENRITRO").ToString()

                            EventHistoryList.Add(New clsEventHistoryXML(dtEventTime, strEventText, strEventZENRITROText))
                        End If
                    End If
                    objMemberReader.Close()
                Next
            End If
            objdbcmd.Connection.Close()
        Catch myerror As OleDb.OleDbException
            ' Database errors and any other errors end the read and show a message box; rows added
            ' before the error are still kept and displayed.
            MsgBox(myerror.Message, vbCritical, "SQL Error")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "General Error")
        Finally
            ' Runs even after an error, so the reader and connection are closed whatever happened.
            If objMemberReader IsNot Nothing Then objMemberReader.Close()
            If objdbcmd IsNot Nothing AndAlso objdbcmd.Connection IsNot Nothing Then objdbcmd.Connection.Close()
        End Try

        ' When the list is empty, DisplayEventHistory is not called, so any labels shown before
        ' stay on screen.
        If EventHistoryList.Count > 0 Then
            EventHistoryList.Sort()
            DisplayEventHistory(EventHistoryList)
        End If
    End Sub
    ' Event Handlers Below
    Private Sub btnReceiveProductTime_Click(sender As Object, e As EventArgs) Handles btnReceiveProductTime.Click
        ' Passes on the button as sender.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct) ' request the event history from the product
    End Sub
End Class
