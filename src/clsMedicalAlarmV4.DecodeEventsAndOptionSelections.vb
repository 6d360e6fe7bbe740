' Decodes event data read from a medical alarm panel into database rows, and supplies the fixed
' choice lists used when programming the panel's options. The two event decoders each delete the
' customer's existing rows in their table before inserting one row per record, so a call replaces
' the stored events rather than adding to them. The history decoder walks one flat byte buffer in
' 16-byte steps and unpacks bit fields packed into single bytes. The status decoder instead takes
' a list of small per-event byte arrays. A shared function maps a programming option and product
' model to an array of label/value list items, or to Nothing when it has no list for that pair,
' and a helper assembles a 32-bit value from four bytes stored lowest byte first.
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Number of event history records decoded, 256. With a 16-byte stride the last record starts
    ''' at offset 4080 and reads through offset 4089, so the buffer must hold at least 4090 bytes.
    ''' </summary>
    Private Const EVENT_HISTORY_RECORDS_V21 As Integer = &H100

    ''' <summary>
    ''' Rebuilds the customer's event history from bytPanelData. Record n starts at byte (n-1)*16,
    ''' and only offsets 0 to 9 of each record are read. A buffer shorter than 4090 bytes raises
    ''' IndexOutOfRangeException while the statement list is being built, which is after the delete
    ''' below has already run and before any insert is sent.
    ''' </summary>
    Private Sub DecodeEventHistoryDataV21(ByVal CustomerProductDetails As clsCustomer, ByVal bytPanelData() As Byte)
        Dim strCustomer As String, intIndex As Integer, intRecord As Integer
        Dim arlSQLStatements As New List(Of String)

        ' The customer ID appears as text in the delete and in every insert, so it is converted to
        ' a string once here.
        strCustomer = CustomerProductDetails.CustomerID.ToString()

        ' Existing rows are removed first, so decoding the same customer twice leaves exactly 256
        ' rows rather than duplicates.
        Call clsDatabase.ExecuteSQLStatement("DELETE from tblMedicalAlarmV4EventHistory WHERE CustomerID = " & strCustomer)

        ' intIndex is the byte offset of the current record. It starts at zero and is advanced by
        ' 16 at the end of each pass.
        intIndex = 0
        ' intRecord runs from 1 to 256 and is stored as EventHistoryNumber, so record numbering is
        ' 1-based while byte offsets are 0-based.
        For intRecord = 1 To EVENT_HISTORY_RECORDS_V21
            ' Bytes 0 and 1 are stored unchanged as year and month. Byte 2 keeps only its low five
            ' bits as the day. Byte 3 packs two fields: its top three bits become daylight savings
            ' and its low five bits the hour, so 77 (binary 01001101) gives 2 and 13. Bytes 4 to 8
            ' map directly to minutes, seconds, type, identity and area. Byte 9 holds five flags
            ' in bits 4 down to 0 for displayed, mobile, phone 2, phone 1 and RS232, so 19 (binary
            ' 10011) gives 1, 0, 0, 1, 1.
            arlSQLStatements.Add("INSERT INTO tblMedicalAlarmV4EventHistory (CustomerID, EventHistoryNumber, EventHistoryYear, " & _
                 "EventHistoryMonth, EventHistoryDay, EventHistoryDaylightSavings, EventHistoryHour, EventHistoryMinutes, EventHistorySeconds, " & _
                 "EventHistoryType, EventHistoryIdentity, EventHistoryArea, EventHistoryEventDisplayed, EventHistoryReportMobile, " & _
                 "EventHistoryReportPhone2, EventHistoryReportPhone1, EventHistoryReportRS232) VALUES " & _
                 "(" & strCustomer & ", " & intRecord.ToString & ", " & _
                 bytPanelData(intIndex + 0).ToString & ", " & _
                 bytPanelData(intIndex + 1).ToString & ", " & _
                 (bytPanelData(intIndex + 2) And 31).ToString & ", " & _
                 (bytPanelData(intIndex + 3) \ 32).ToString & ", " & _
                 (bytPanelData(intIndex + 3) And 31).ToString & ", " & _
                 bytPanelData(intIndex + 4).ToString & ", " & _
                 bytPanelData(intIndex + 5).ToString & ", " & _
                 bytPanelData(intIndex + 6).ToString & ", " & _
                 bytPanelData(intIndex + 7).ToString & ", " & _
                 bytPanelData(intIndex + 8).ToString & ", " & _
                 ((bytPanelData(intIndex + 9) \ 16) And 1).ToString & ", " & _
                 ((bytPanelData(intIndex + 9) \ 8) And 1).ToString & ", " & _
                 ((bytPanelData(intIndex + 9) \ 4) And 1).ToString & ", " & _
                 ((bytPanelData(intIndex + 9) \ 2) And 1).ToString & ", " & _
                 ((bytPanelData(intIndex + 9) \ 1) And 1).ToString & ")")

            ' The stride is a fixed 16 bytes even though only ten bytes of each record are used.
            intIndex += 16
        Next

        ' All 256 inserts are sent in one call after the loop has finished, so an exception while
        ' building any statement means none of them reach the database.
        Call clsDatabase.ExecuteSQLStatements(arlSQLStatements)
    End Sub

    ''' <summary>
    ''' Combines four consecutive bytes into an Integer, with the byte at MSBAddress as the least
    ''' significant and the byte at MSBAddress+3 as the most significant. For example, bytes 01 02
    ''' 03 04 give &amp;H04030201, which is 67305985. The array must extend to at least
    ''' MSBAddress+3. The arithmetic is done in Integer, so a top byte of &amp;H80 or more produces
    ''' a product beyond Integer's range, and VB's default overflow checking rejects that with an
    ''' OverflowException rather than wrapping to a negative number.
    ''' </summary>
    Public Function getLitteIndianValue32(ByVal DataArray() As Byte, ByVal MSBAddress As Integer) As Integer
        getLitteIndianValue32 = DataArray(MSBAddress + 3) * &H1000000 + DataArray(MSBAddress + 2) * &H10000 + DataArray(MSBAddress + 1) * &H100 + DataArray(MSBAddress + 0)
    End Function

    Private Sub DecodeProgramDataV2(ByVal intCustomerID As Integer, ByVal intProductType As Integer, ByVal intVersion As Integer)

    End Sub

    ''' <summary>
    ''' Rebuilds the customer's rows in the events status table, with one row per byte array in
    ''' EventsList, in list order. Each array supplies type, identity and area from its first three
    ''' bytes, and any further bytes are ignored. An array shorter than three bytes raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private Sub DecodeEventsDataV1(ByVal CustomerProductDetails As clsCustomer, ByVal EventsList As List(Of Byte()))
        Dim strCustomer As String, TotalRecordsRead As Integer, EventDetails As Byte()
        Dim arlSQLStatements As List(Of String)

        strCustomer = CustomerProductDetails.CustomerID.ToString()

        ' The delete runs before the count check, so an empty list still clears every stored
        ' status row for the customer.
        Call clsDatabase.ExecuteSQLStatement("DELETE from tblMedicalAlarmV4EventsStatus WHERE CustomerID = " & strCustomer)

        ' An empty list skips creating the statement list and sends no insert batch.
        If (EventsList.Count > 0) Then
            arlSQLStatements = New List(Of String)
            For Each EventDetails In EventsList
                ' The counter starts at zero and is incremented before use, so the first array
                ' becomes EventNumber 1.
                TotalRecordsRead += 1
                arlSQLStatements.Add("INSERT INTO tblMedicalAlarmV4EventsStatus (CustomerID, EventNumber, EventType, EventIdentity, EventArea) VALUES (" &
                     strCustomer & ", " & _
                     TotalRecordsRead.ToString & ", " & _
                     EventDetails(0).ToString & ", " & _
                     EventDetails(1).ToString & ", " & _
                     EventDetails(2).ToString & ")")
            Next
            ' The inserts go to the database together in one call, only after every array has been
            ' read.
            clsDatabase.ExecuteSQLStatements(arlSQLStatements)
        End If
    End Sub

    ''' <summary>
    ''' Returns the selectable values for one programming option. Each element is a ListItemNumeric
    ''' that pairs a display label with a numeric code, and the code often differs from the item's
    ''' position (Security is code 9 at position 0, for example). A new array is built on every
    ''' call. The result is Nothing for any option without a Case below, and for the output event
    ''' options when the model passes none of the three model tests.
    ''' </summary>
    Public Shared Function getOptionSelections(ByVal ProgrammingOption As ProductOption, ByVal ProductModel As LorroTix.ProductModels) As Object()
        Dim arlSelections As Object()

        Select Case ProgrammingOption
            Case ProductOption.PreferencesUnitButtons
                ' Security models get six button events with codes 9 to 14. All other models get
                ' only Help (5) and Call (6).
                If (IsSecurity(ProductModel)) Then
                    ' In VB the number given to New Object is the upper index, so Object(5) has
                    ' six slots, 0 to 5. Any slot left unassigned would stay Nothing.
                    arlSelections = New Object(5) {}
                    arlSelections(0) = New ListItemNumeric("Security", 9)
                    arlSelections(1) = New ListItemNumeric("Medical", 10)
                    arlSelections(2) = New ListItemNumeric("Duress", 11)
                    arlSelections(3) = New ListItemNumeric("Delay Panic", 12)
                    arlSelections(4) = New ListItemNumeric("Panic", 13)
                    arlSelections(5) = New ListItemNumeric("Answer", 14)
                Else
                    arlSelections = New Object(1) {}
                    arlSelections(0) = New ListItemNumeric("Help", 5)
                    arlSelections(1) = New ListItemNumeric("Call", 6)
                End If
            Case ProductOption.PreferencesUnitButtonsChannel
                ' Channels are labelled 1 to 8 but coded 0 to 7, so each code is one less than its
                ' label.
                arlSelections = New Object(7) {}
                arlSelections(0) = New ListItemNumeric("1", 0)
                arlSelections(1) = New ListItemNumeric("2", 1)
                arlSelections(2) = New ListItemNumeric("3", 2)
                arlSelections(3) = New ListItemNumeric("4", 3)
                arlSelections(4) = New ListItemNumeric("5", 4)
                arlSelections(5) = New ListItemNumeric("6", 5)
                arlSelections(6) = New ListItemNumeric("7", 6)
                arlSelections(7) = New ListItemNumeric("8", 7)
            Case ProductOption.PreferencesExitTime
                ' Each code equals the exit time in seconds, from 10 to 60 in steps of 10.
                arlSelections = New Object(5) {}
                arlSelections(0) = New ListItemNumeric("10 Seconds", 10)
                arlSelections(1) = New ListItemNumeric("20 Seconds", 20)
                arlSelections(2) = New ListItemNumeric("30 Seconds", 30)
                arlSelections(3) = New ListItemNumeric("40 Seconds", 40)
                arlSelections(4) = New ListItemNumeric("50 Seconds", 50)
                arlSelections(5) = New ListItemNumeric("60 Seconds", 60)
            Case ProductOption.PreferencesPreAlarmTime
                ' The array size is the same for every model; only the label for code 0 changes.
                ' Security models see "No Entry Time", and all others see "No PreAlarm". Codes 10
                ' to 60 are seconds.
                arlSelections = New Object(6) {}
                If (IsSecurity(ProductModel)) Then
                    arlSelections(0) = New ListItemNumeric("No Entry Time", 0)
                Else
                    arlSelections(0) = New ListItemNumeric("No PreAlarm", 0)
                End If
                arlSelections(1) = New ListItemNumeric("10 Seconds", 10)
                arlSelections(2) = New ListItemNumeric("20 Seconds", 20)
                arlSelections(3) = New ListItemNumeric("30 Seconds", 30)
                arlSelections(4) = New ListItemNumeric("40 Seconds", 40)
                arlSelections(5) = New ListItemNumeric("50 Seconds", 50)
                arlSelections(6) = New ListItemNumeric("60 Seconds", 60)
            Case ProductOption.PreferencesPhonePriority
                ' Code 0 alternates between the programmed numbers, and code 1 gives priority to
                ' the base station phones.
                arlSelections = New Object(1) {}
                arlSelections(0) = New ListItemNumeric("0 - Alternates between the programmed phone numbers", 0)
                arlSelections(1) = New ListItemNumeric("1 - Priority to base station phones", 1)
            Case ProductOption.PreferencesAnswerCall
                ' Each code is the answer time in minutes: 3, 6 or 9.
                arlSelections = New Object(2) {}
                arlSelections(0) = New ListItemNumeric("3 Minutes", 3)
                arlSelections(1) = New ListItemNumeric("6 Minutes", 6)
                arlSelections(2) = New ListItemNumeric("9 Minutes", 9)
            Case ProductOption.PreferencesPhoneRings
                ' Each code equals the ring count, 2 to 9. Counts of 0 and 1 are not offered.
                arlSelections = New Object(7) {}
                arlSelections(0) = New ListItemNumeric("2 = 2 Rings", 2)
                arlSelections(1) = New ListItemNumeric("3 = 3 Rings", 3)
                arlSelections(2) = New ListItemNumeric("4 = 4 Rings", 4)
                arlSelections(3) = New ListItemNumeric("5 = 5 Rings", 5)
                arlSelections(4) = New ListItemNumeric("6 = 6 Rings", 6)
                arlSelections(5) = New ListItemNumeric("7 = 7 Rings", 7)
                arlSelections(6) = New ListItemNumeric("8 = 8 Rings", 8)
                arlSelections(7) = New ListItemNumeric("9 = 9 Rings", 9)
            Case ProductOption.PreferencesCountryDial
                ' Country codes run from 1 to 5, so 0 is not a valid selection here.
                arlSelections = New Object(4) {}
                arlSelections(0) = New ListItemNumeric("Country 1 - Australia", 1)
                arlSelections(1) = New ListItemNumeric("Country 2 - New Zealand", 2)
                arlSelections(2) = New ListItemNumeric("Country 3 - Singapore, USA & Canada", 3)
                arlSelections(3) = New ListItemNumeric("Country 4 - UK & Europe", 4)
                arlSelections(4) = New ListItemNumeric("Country 5", 5)
            Case ProductOption.PreferencesRemoteAccess
                ' Codes 0 to 3 each set a different mix of Up/Download and DTMF control, as given
                ' in the labels.
                arlSelections = New Object(3) {}
                arlSelections(0) = New ListItemNumeric("0 - Enabled Up/Download in program only and disabled DTMF control", 0)
                arlSelections(1) = New ListItemNumeric("1 - Enabled Up/Download and DTMF control at all times", 1)
                arlSelections(2) = New ListItemNumeric("2 - Enable DTMF control, disable Up/Download", 2)
                arlSelections(3) = New ListItemNumeric("3 - Enable Up/Download, disable DTMF control", 3)
            Case ProductOption.PreferencesRS232BaudRate
                ' Each code is the position in the list, not the baud rate itself. For example,
                ' 19200 is stored as 2 and Disabled as 0.
                arlSelections = New Object(5) {}
                arlSelections(0) = New ListItemNumeric("Disabled", 0)
                arlSelections(1) = New ListItemNumeric("9600", 1)
                arlSelections(2) = New ListItemNumeric("19200", 2)
                arlSelections(3) = New ListItemNumeric("38400", 3)
                arlSelections(4) = New ListItemNumeric("57600", 4)
                arlSelections(5) = New ListItemNumeric("115200", 5)
            Case ProductOption.PreferencesLockout
                ' Lockout, PABX tones and listen PIN use identical Disable 0 / Enable 1 lists, but
                ' each Case builds its own array.
                arlSelections = New Object(1) {}
                arlSelections(0) = New ListItemNumeric("Disable", 0)
                arlSelections(1) = New ListItemNumeric("Enable", 1)
            Case ProductOption.PreferencesPABXTones
                arlSelections = New Object(1) {}
                arlSelections(0) = New ListItemNumeric("Disable", 0)
                arlSelections(1) = New ListItemNumeric("Enable", 1)
            Case ProductOption.SystemListenPin
                arlSelections = New Object(1) {}
                arlSelections(0) = New ListItemNumeric("Disable", 0)
                arlSelections(1) = New ListItemNumeric("Enable", 1)
            Case ProductOption.SystemLightDim
                ' Light levels are coded 0 for off, 1 for dimmed and 2 for bright.
                arlSelections = New Object(2) {}
                arlSelections(0) = New ListItemNumeric("0 = Off", 0)
                arlSelections(1) = New ListItemNumeric("1 = Dimmed", 1)
                arlSelections(2) = New ListItemNumeric("2 = Bright", 2)
            Case ProductOption.SystemMicrophoneSensitivity
                ' Sensitivity is an eight-step scale coded 0 to 7, with 7 as the most sensitive.
                arlSelections = New Object(7) {}
                arlSelections(0) = New ListItemNumeric("0 - Least sensitive", 0)
                arlSelections(1) = New ListItemNumeric("1", 1)
                arlSelections(2) = New ListItemNumeric("2", 2)
                arlSelections(3) = New ListItemNumeric("3", 3)
                arlSelections(4) = New ListItemNumeric("4", 4)
                arlSelections(5) = New ListItemNumeric("5", 5)
                arlSelections(6) = New ListItemNumeric("6", 6)
                arlSelections(7) = New ListItemNumeric("7 - Most sensitive", 7)
            Case ProductOption.SystemSpeakerVolume
                ' Volume is an eight-step scale coded 0 to 7, with 7 as the loudest.
                arlSelections = New Object(7) {}
                arlSelections(0) = New ListItemNumeric("0 - Soft", 0)
                arlSelections(1) = New ListItemNumeric("1", 1)
                arlSelections(2) = New ListItemNumeric("2", 2)
                arlSelections(3) = New ListItemNumeric("3", 3)
                arlSelections(4) = New ListItemNumeric("4", 4)
                arlSelections(5) = New ListItemNumeric("5", 5)
                arlSelections(6) = New ListItemNumeric("6", 6)
                arlSelections(7) = New ListItemNumeric("7 - Loudest", 7)
            ' The overall line-in and line-out levels share one three-choice list, coded Normal 0,
            ' High 1 and Custom 2.
            Case ProductOption.SystemLineOutLevel, ProductOption.SystemLineInLevel
                arlSelections = New Object(2) {}
                arlSelections(0) = New ListItemNumeric("Normal", 0)
                arlSelections(1) = New ListItemNumeric("High", 1)
                arlSelections(2) = New ListItemNumeric("Custom", 2)
            Case ProductOption.SystemLineInLevelDTMF, ProductOption.SystemLineInLevelTone
                ' DTMF and tone line-in levels get nine items. Codes 0 to 7 match the modem and
                ' line-out list below, and code 8 adds Auto Adjust, which only these two options
                ' offer.
                arlSelections = New Object(8) {}
                arlSelections(0) = New ListItemNumeric("0 = -10.5 dB", 0)
                arlSelections(1) = New ListItemNumeric("1 = -9 dB", 1)
                arlSelections(2) = New ListItemNumeric("2 = -7.5 dB", 2)
                arlSelections(3) = New ListItemNumeric("3 = -6 dB", 3)
                arlSelections(4) = New ListItemNumeric("4 = -4.5 dB", 4)
                arlSelections(5) = New ListItemNumeric("5 = -3 dB", 5)
                arlSelections(6) = New ListItemNumeric("6 = -1.6 dB", 6)
                arlSelections(7) = New ListItemNumeric("7 = 0 dB", 7)
                arlSelections(8) = New ListItemNumeric("8 = Auto Adjust", 8)
            Case ProductOption.SystemLineInLevelModem, ProductOption.SystemLineOutLevelDTMF, _
                 ProductOption.SystemLineOutLevelTone, ProductOption.SystemLineOutLevelModem
                ' The same eight dB steps, coded 0 to 7, with no Auto Adjust entry.
                arlSelections = New Object(7) {}
                arlSelections(0) = New ListItemNumeric("0 = -10.5 dB", 0)
                arlSelections(1) = New ListItemNumeric("1 = -9 dB", 1)
                arlSelections(2) = New ListItemNumeric("2 = -7.5 dB", 2)
                arlSelections(3) = New ListItemNumeric("3 = -6 dB", 3)
                arlSelections(4) = New ListItemNumeric("4 = -4.5 dB", 4)
                arlSelections(5) = New ListItemNumeric("5 = -3 dB", 5)
                arlSelections(6) = New ListItemNumeric("6 = -1.6 dB", 6)
                arlSelections(7) = New ListItemNumeric("7 = 0 dB", 7)
            Case ProductOption.Input1, ProductOption.Input2, ProductOption.Input3, ProductOption.Input4
                ' All four inputs share one list. Security models get Security, Medical and Duress
                ' (9 to 11), while other models get Help (5) and Call (6) instead. Both lists add
                ' Answer 14, Doorbells 16 to 18, and Disable 0, which is placed last even though
                ' it has the lowest code.
                If (IsSecurity(ProductModel)) Then
                    arlSelections = New Object(7) {}
                    arlSelections(0) = New ListItemNumeric("Security", 9)
                    arlSelections(1) = New ListItemNumeric("Medical", 10)
                    arlSelections(2) = New ListItemNumeric("Duress", 11)
                    arlSelections(3) = New ListItemNumeric("Answer", 14)
                    arlSelections(4) = New ListItemNumeric("Doorbell 1", 16)
                    arlSelections(5) = New ListItemNumeric("Doorbell 2", 17)
                    arlSelections(6) = New ListItemNumeric("Doorbell 3", 18)
                    arlSelections(7) = New ListItemNumeric("Disable", 0)
                Else
                    arlSelections = New Object(6) {}
                    arlSelections(0) = New ListItemNumeric("Help", 5)
                    arlSelections(1) = New ListItemNumeric("Call", 6)
                    arlSelections(2) = New ListItemNumeric("Answer", 14)
                    arlSelections(3) = New ListItemNumeric("Doorbell 1", 16)
                    arlSelections(4) = New ListItemNumeric("Doorbell 2", 17)
                    arlSelections(5) = New ListItemNumeric("Doorbell 3", 18)
                    arlSelections(6) = New ListItemNumeric("Disable", 0)
                End If
            Case ProductOption.Output1Event, ProductOption.Output2Event, _
                 ProductOption.Output3Event, ProductOption.OutputRadioEvent
                ' The model tests are checked in order, so a model that passes IsAdemco gets the
                ' Ademco list even if IsSecurity would also accept it. Every list here uses 255
                ' for Disabled.
                If (IsAdemco(ProductModel)) Then
                    arlSelections = New Object(3) {}
                    arlSelections(0) = New ListItemNumeric("Activate", 0)
                    arlSelections(1) = New ListItemNumeric("Help / Alarm", 2)
                    arlSelections(2) = New ListItemNumeric("Call", 4)
                    arlSelections(3) = New ListItemNumeric("Disabled", 255)
                ElseIf (IsSecurity(ProductModel)) Then
                    ' The security list adds Entry Delay 18, Exit Delay 20 and Arm 22 to Activate
                    ' and Help / Alarm.
                    arlSelections = New Object(5) {}
                    arlSelections(0) = New ListItemNumeric("Activate", 0)
                    arlSelections(1) = New ListItemNumeric("Help / Alarm", 2)
                    arlSelections(2) = New ListItemNumeric("Entry Delay", 18)
                    arlSelections(3) = New ListItemNumeric("Exit Delay", 20)
                    arlSelections(4) = New ListItemNumeric("Arm", 22)
                    arlSelections(5) = New ListItemNumeric("Disabled", 255)
                ElseIf (IsBritishDTMF(ProductModel)) Then
                    ' The British DTMF list offers only Activate, Help / Alarm and Disabled.
                    arlSelections = New Object(2) {}
                    arlSelections(0) = New ListItemNumeric("Activate", 0)
                    arlSelections(1) = New ListItemNumeric("Help / Alarm", 2)
                    arlSelections(2) = New ListItemNumeric("Disabled", 255)
                Else
                    ' For any other model the output event options have no list, so callers must
                    ' handle Nothing.
                    arlSelections = Nothing
                End If
            Case ProductOption.Output1Identity, ProductOption.Output2Identity, _
                 ProductOption.Output3Identity, ProductOption.OutputRadioIdentity
                ' 23 items: Main 0, Pendants 1 to 8, Detectors 9 to 16, Inputs 17 to 20 and Any
                ' 21. Each of these codes equals its position, and Disabled is 255.
                arlSelections = New Object(22) {}
                arlSelections(0) = New ListItemNumeric("Main", 0)
                arlSelections(1) = New ListItemNumeric("Pendant 1", 1)
                arlSelections(2) = New ListItemNumeric("Pendant 2", 2)
                arlSelections(3) = New ListItemNumeric("Pendant 3", 3)
                arlSelections(4) = New ListItemNumeric("Pendant 4", 4)
                arlSelections(5) = New ListItemNumeric("Pendant 5", 5)
                arlSelections(6) = New ListItemNumeric("Pendant 6", 6)
                arlSelections(7) = New ListItemNumeric("Pendant 7", 7)
                arlSelections(8) = New ListItemNumeric("Pendant 8", 8)
                arlSelections(9) = New ListItemNumeric("Detector 1", 9)
                arlSelections(10) = New ListItemNumeric("Detector 2", 10)
                arlSelections(11) = New ListItemNumeric("Detector 3", 11)
                arlSelections(12) = New ListItemNumeric("Detector 4", 12)
                arlSelections(13) = New ListItemNumeric("Detector 5", 13)
                arlSelections(14) = New ListItemNumeric("Detector 6", 14)
                arlSelections(15) = New ListItemNumeric("Detector 7", 15)
                arlSelections(16) = New ListItemNumeric("Detector 8", 16)
                arlSelections(17) = New ListItemNumeric("Input 1", 17)
                arlSelections(18) = New ListItemNumeric("Input 2", 18)
                arlSelections(19) = New ListItemNumeric("Input 3", 19)
                arlSelections(20) = New ListItemNumeric("Input 4", 20)
                arlSelections(21) = New ListItemNumeric("Any", 21)
                arlSelections(22) = New ListItemNumeric("Disabled", 255)
            Case ProductOption.Output1Function, ProductOption.Output2Function, _
                 ProductOption.Output3Function, ProductOption.OutputRadioFunction
                ' Toggle is 0, and codes 1 to 9 give the on-time in minutes, so "4 Minutes On" is
                ' 4. Disabled is 255.
                arlSelections = New Object(10) {}
                arlSelections(0) = New ListItemNumeric("Toggle", 0)
                arlSelections(1) = New ListItemNumeric("1 Minute On", 1)
                arlSelections(2) = New ListItemNumeric("2 Minutes On", 2)
                arlSelections(3) = New ListItemNumeric("3 Minutes On", 3)
                arlSelections(4) = New ListItemNumeric("4 Minutes On", 4)
                arlSelections(5) = New ListItemNumeric("5 Minutes On", 5)
                arlSelections(6) = New ListItemNumeric("6 Minutes On", 6)
                arlSelections(7) = New ListItemNumeric("7 Minutes On", 7)
                arlSelections(8) = New ListItemNumeric("8 Minutes On", 8)
                arlSelections(9) = New ListItemNumeric("9 Minutes On", 9)
                arlSelections(10) = New ListItemNumeric("Disabled", 255)
            Case ProductOption.RadioKey1Option
                If (IsSecurity(ProductModel)) Then
                    ' Both branches have eleven items. Security models use codes 9 to 15 for
                    ' Security through Dementia, skipping codes 5 to 8.
                    arlSelections = New Object(10) {}
                    arlSelections(0) = New ListItemNumeric("Unprogrammed", 0)
                    arlSelections(1) = New ListItemNumeric("Security", 9)
                    arlSelections(2) = New ListItemNumeric("Medical", 10)
                    arlSelections(3) = New ListItemNumeric("Duress", 11)
                    arlSelections(4) = New ListItemNumeric("Delay Panic", 12)
                    arlSelections(5) = New ListItemNumeric("Panic", 13)
                    arlSelections(6) = New ListItemNumeric("Answer", 14)
                    arlSelections(7) = New ListItemNumeric("Dementia", 15)
                    arlSelections(8) = New ListItemNumeric("Doorbell 1", 16)
                    arlSelections(9) = New ListItemNumeric("Doorbell 2", 17)
                    arlSelections(10) = New ListItemNumeric("Doorbell 3", 18)
                Else
                    ' Non-security models offer Help 5, Call 6 and the combined Help / Call 7 and
                    ' Call / Help 8. Here Security is coded 10, whereas the security-model list
                    ' above codes it 9.
                    arlSelections = New Object(10) {}
                    arlSelections(0) = New ListItemNumeric("Unprogrammed", 0)
                    arlSelections(1) = New ListItemNumeric("Help", 5)
                    arlSelections(2) = New ListItemNumeric("Call", 6)
                    arlSelections(3) = New ListItemNumeric("Help / Call", 7)
                    arlSelections(4) = New ListItemNumeric("Call / Help", 8)
                    arlSelections(5) = New ListItemNumeric("Security", 10)
                    arlSelections(6) = New ListItemNumeric("Answer", 14)
                    arlSelections(7) = New ListItemNumeric("Dementia", 15)
                    arlSelections(8) = New ListItemNumeric("Doorbell 1", 16)
                    arlSelections(9) = New ListItemNumeric("Doorbell 2", 17)
                    arlSelections(10) = New ListItemNumeric("Doorbell 3", 18)
                End If
            Case ProductOption.RadioDetector1Option
                If (IsSecurity(ProductModel)) Then
                    ' Security models get nine detector types, adding Home 3 and Silent 4 to the
                    ' types both branches share.
                    arlSelections = New Object(8) {}
                    arlSelections(0) = New ListItemNumeric("Unprogrammed", 0)
                    arlSelections(1) = New ListItemNumeric("Fire", 1)
                    arlSelections(2) = New ListItemNumeric("Alarm", 2)
                    arlSelections(3) = New ListItemNumeric("Home", 3)
                    arlSelections(4) = New ListItemNumeric("Silent", 4)
                    arlSelections(5) = New ListItemNumeric("Inactivity", 15)
                    arlSelections(6) = New ListItemNumeric("Doorbell 1", 16)
                    arlSelections(7) = New ListItemNumeric("Doorbell 2", 17)
                    arlSelections(8) = New ListItemNumeric("Doorbell 3", 18)
                Else
                    ' Other models get seven types: Unprogrammed 0, Fire 1, Alarm 2, Inactivity 15
                    ' and Doorbells 16 to 18.
                    arlSelections = New Object(6) {}
                    arlSelections(0) = New ListItemNumeric("Unprogrammed", 0)
                    arlSelections(1) = New ListItemNumeric("Fire", 1)
                    arlSelections(2) = New ListItemNumeric("Alarm", 2)
                    arlSelections(3) = New ListItemNumeric("Inactivity", 15)
                    arlSelections(4) = New ListItemNumeric("Doorbell 1", 16)
                    arlSelections(5) = New ListItemNumeric("Doorbell 2", 17)
                    arlSelections(6) = New ListItemNumeric("Doorbell 3", 18)
                End If
            Case ProductOption.TimersSystemCall1Weeks
                ' 33 items. Each code is the week interval minus one, so "Every 3 weeks" is coded
                ' 2 and "Every 32 weeks" is coded 31. Disabled is 255.
                arlSelections = New Object(32) {}
                arlSelections(0) = New ListItemNumeric("Every week", 0)
                arlSelections(1) = New ListItemNumeric("Every 2 weeks", 1)
                arlSelections(2) = New ListItemNumeric("Every 3 weeks", 2)
                arlSelections(3) = New ListItemNumeric("Every 4 weeks", 3)
                arlSelections(4) = New ListItemNumeric("Every 5 weeks", 4)
                arlSelections(5) = New ListItemNumeric("Every 6 weeks", 5)
                arlSelections(6) = New ListItemNumeric("Every 7 weeks", 6)
                arlSelections(7) = New ListItemNumeric("Every 8 weeks", 7)
                arlSelections(8) = New ListItemNumeric("Every 9 weeks", 8)
                arlSelections(9) = New ListItemNumeric("Every 10 weeks", 9)
                arlSelections(10) = New ListItemNumeric("Every 11 weeks", 10)
                arlSelections(11) = New ListItemNumeric("Every 12 weeks", 11)
                arlSelections(12) = New ListItemNumeric("Every 13 weeks", 12)
                arlSelections(13) = New ListItemNumeric("Every 14 weeks", 13)
                arlSelections(14) = New ListItemNumeric("Every 15 weeks", 14)
                arlSelections(15) = New ListItemNumeric("Every 16 weeks", 15)
                arlSelections(16) = New ListItemNumeric("Every 17 weeks", 16)
                arlSelections(17) = New ListItemNumeric("Every 18 weeks", 17)
                arlSelections(18) = New ListItemNumeric("Every 19 weeks", 18)
                arlSelections(19) = New ListItemNumeric("Every 20 weeks", 19)
                arlSelections(20) = New ListItemNumeric("Every 21 weeks", 20)
                arlSelections(21) = New ListItemNumeric("Every 22 weeks", 21)
                arlSelections(22) = New ListItemNumeric("Every 23 weeks", 22)
                arlSelections(23) = New ListItemNumeric("Every 24 weeks", 23)
                arlSelections(24) = New ListItemNumeric("Every 25 weeks", 24)
                arlSelections(25) = New ListItemNumeric("Every 26 weeks", 25)
                arlSelections(26) = New ListItemNumeric("Every 27 weeks", 26)
                arlSelections(27) = New ListItemNumeric("Every 28 weeks", 27)
                arlSelections(28) = New ListItemNumeric("Every 29 weeks", 28)
                arlSelections(29) = New ListItemNumeric("Every 30 weeks", 29)
                arlSelections(30) = New ListItemNumeric("Every 31 weeks", 30)
                arlSelections(31) = New ListItemNumeric("Every 32 weeks", 31)
                arlSelections(32) = New ListItemNumeric("Disabled", 255)
            Case ProductOption.TimersSystemCall1Day
                ' Days are coded Monday 0 through Sunday 6, Every Day is 7 and Disabled is 255.
                arlSelections = New Object(8) {}
                arlSelections(0) = New ListItemNumeric("Monday", 0)
                arlSelections(1) = New ListItemNumeric("Tuesday", 1)
                arlSelections(2) = New ListItemNumeric("Wednesday", 2)
                arlSelections(3) = New ListItemNumeric("Thursday", 3)
                arlSelections(4) = New ListItemNumeric("Friday", 4)
                arlSelections(5) = New ListItemNumeric("Saturday", 5)
                arlSelections(6) = New ListItemNumeric("Sunday", 6)
                arlSelections(7) = New ListItemNumeric("Every Day", 7)
                arlSelections(8) = New ListItemNumeric("Disabled", 255)
            Case ProductOption.TimersSystemCall1Hour
                ' Each Case block in VB is its own scope, so the Minute case below can declare
                ' another LoopCount without a conflict.
                Dim LoopCount As Integer

                ' 25 slots: one for each hour 0 to 23, plus Disabled at index 24.
                arlSelections = New Object(24) {}
                For LoopCount = 0 To 23
                    ' The "d2" format pads to two digits, so hour 7 is labelled "07" and coded 7.
                    arlSelections(LoopCount) = New ListItemNumeric(LoopCount.ToString("d2"), LoopCount)
                Next
                arlSelections(24) = New ListItemNumeric("Disabled", 255)
            Case ProductOption.TimersSystemCall1Minute
                Dim LoopCount As Integer

                ' 61 slots: one for each minute 0 to 59, plus Disabled at index 60.
                arlSelections = New Object(60) {}
                For LoopCount = 0 To 59
                    arlSelections(LoopCount) = New ListItemNumeric(LoopCount.ToString("d2"), LoopCount)
                Next
                arlSelections(60) = New ListItemNumeric("Disabled", 255)
            ' Options without a list, and any option value not matched above, give Nothing rather
            ' than an empty array.
            Case Else
                arlSelections = Nothing
        End Select
        ' Every branch assigns arlSelections, so this single return always gives either a filled
        ' array or Nothing.
        Return arlSelections
    End Function

End Class
