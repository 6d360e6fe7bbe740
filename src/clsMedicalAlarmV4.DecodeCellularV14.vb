' Decodes one programming image read from a medical alarm unit into update statements for the
' customer's eight settings tables, then runs them together as one batch. For each table the
' customer's current row is selected by CustomerID first. An UPDATE is then assembled from
' fragments that the SLSQLEncoder cuts from fixed byte offsets of the image, each paired with a
' change-tracking item number and the stored row. CheckData's change tracking is reset once before
' any table is read, so items flagged afterwards come from this one decode. Statements are only
' collected while the tables are read; nothing is written until every table has been visited.
Option Strict Off
Option Explicit On

Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Reads offsets up to 810, so ProductData must hold the full image. A table whose SELECT fails
    ''' is skipped and only raises fErrorAccessingData, so the remaining tables are still updated
    ''' and the user sees one failure message. Any exception raised while decoding or building the
    ''' statements ends the method before the batch runs. It is reported in a message box rather
    ''' than rethrown.
    ''' </summary>
    Private Sub DecodeProgramDataCellularV14(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim SQLString As String
        ' One DataTable is reused for every SELECT below, so each table's row is read right after
        ' its own fill and before the next fill.
        Dim TableData As New DataTable
        Dim TableRow As DataRow
        Dim i As Integer
        Dim ChangeString As String
        Dim ItemName As String
        ' Holds one UPDATE for each table whose SELECT succeeded; all of them are handed together
        ' to ExecuteSQLUpdateStatement at the end.
        Dim SQLStringArray As New List(Of String)
        Dim CustomerID As String
        Dim TableName As String
        ' Starts False and is only ever set to True, by a failed SELECT or a failed batch
        ' execution; it decides whether the failure message is shown.
        Dim fErrorAccessingData As Boolean
        Dim SQLBuilder As SLSQLEncoder

        ' One encoder wraps the image and serves every table below. Its calls take the column
        ' name, a byte offset into the image, any length or bit index, then the change-tracking
        ' item number and the stored row, and each returns a SET fragment.
        SQLBuilder = New SLSQLEncoder(ProductData)

        ' Item numbers passed below run from 0 (CellularAPN) up to 258 (TimersSystemInterval).
        CheckData.ResetItemsChanged(260)

        ' Inserted unquoted into every SELECT and into every UPDATE WHERE clause.
        CustomerID = CustomerProductDetails.CustomerID.ToString

        Try
            TableName = "tblMedicalAlarmV4Phone"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            ' The first row returned is taken as the customer's settings; the phone table's UPDATE
            ' is only built when this SELECT reports success.
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "
                With TableRow
                    ' The account number occupies 12 bytes at offsets 60 to 71, ending right where
                    ' the first phone number begins.
                    SQLString &= SQLBuilder.getNewSQLString("ClientAccountNumber", 60, 12, 106, TableRow)

                    ' The six phone numbers are 30-byte blocks laid end to end: number 1 at 72 to
                    ' 101, number 2 from 102, and so on up to number 6 at 222 to 251, with item
                    ' numbers 107 to 112 in the same order.
                    ChangeString = DataConversion.getAsciiPhoneNoString(ProductData, 72, 30)
                    ' Phone numbers are written here by hand instead of through the encoder.
                    ' CheckString is given the decoded text, the stored column value and item 107,
                    ' and SqlQuote escapes its result before it goes inside the literal. The
                    ' fragment ends in a comma and space, which the trim after the block depends
                    ' on.
                    SQLString &= "PhoneNumber1 = '" & SqlQuote(CheckData.CheckString(ChangeString, CStr(.Item("PhoneNumber1")), 107)) & "', "

                    ChangeString = DataConversion.getAsciiPhoneNoString(ProductData, 102, 30)
                    SQLString &= "PhoneNumber2 = '" & SqlQuote(CheckData.CheckString(ChangeString, CStr(.Item("PhoneNumber2")), 108)) & "', "

                    ChangeString = DataConversion.getAsciiPhoneNoString(ProductData, 132, 30)
                    SQLString &= "PhoneNumber3 = '" & SqlQuote(CheckData.CheckString(ChangeString, CStr(.Item("PhoneNumber3")), 109)) & "', "

                    ChangeString = DataConversion.getAsciiPhoneNoString(ProductData, 162, 30)
                    SQLString &= "PhoneNumber4 = '" & SqlQuote(CheckData.CheckString(ChangeString, CStr(.Item("PhoneNumber4")), 110)) & "', "

                    ChangeString = DataConversion.getAsciiPhoneNoString(ProductData, 192, 30)
                    SQLString &= "PhoneNumber5 = '" & SqlQuote(CheckData.CheckString(ChangeString, CStr(.Item("PhoneNumber5")), 111)) & "', "

                    ChangeString = DataConversion.getAsciiPhoneNoString(ProductData, 222, 30)
                    SQLString &= "PhoneNumber6 = '" & SqlQuote(CheckData.CheckString(ChangeString, CStr(.Item("PhoneNumber6")), 112)) & "', "
                End With

                ' Drops the final two characters, the trailing comma and space left by the last
                ' fragment, before adding the WHERE clause; "... PhoneNumber6 = '123', " becomes
                ' "... PhoneNumber6 = '123'". The same trim closes every table below.
                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                ' Only this table is skipped; the method goes on to the server table and still
                ' executes whatever statements were built.
                fErrorAccessingData = True
            End If
            TableName = "tblMedicalAlarmV4Server"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "
                ' Each server uses nine bytes, four IP address bytes (the one named Byte3 at the
                ' lowest offset) then a five-character port. Server 1 spans 252 to 260, server 2
                ' 261 to 269, server 3 270 to 278 and server 4 279 to 287. All four address bytes
                ' of a server share one item number, 188 for server 1, and its port takes the
                ' next, 189.
                SQLString &= SQLBuilder.getNewSQLByte("Server1IPAddressByte3", 252, 188, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server1IPAddressByte2", 253, 188, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server1IPAddressByte1", 254, 188, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server1IPAddressByte0", 255, 188, TableRow)
                SQLString &= SQLBuilder.getNewSQLIntegerAscii("Server1PortNumber", 256, 5, 189, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server2IPAddressByte3", 261, 191, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server2IPAddressByte2", 262, 191, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server2IPAddressByte1", 263, 191, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server2IPAddressByte0", 264, 191, TableRow)
                SQLString &= SQLBuilder.getNewSQLIntegerAscii("Server2PortNumber", 265, 5, 192, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server3IPAddressByte3", 270, 194, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server3IPAddressByte2", 271, 194, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server3IPAddressByte1", 272, 194, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server3IPAddressByte0", 273, 194, TableRow)
                SQLString &= SQLBuilder.getNewSQLIntegerAscii("Server3PortNumber", 274, 5, 195, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server4IPAddressByte3", 279, 197, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server4IPAddressByte2", 280, 197, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server4IPAddressByte1", 281, 197, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Server4IPAddressByte0", 282, 197, TableRow)
                SQLString &= SQLBuilder.getNewSQLIntegerAscii("Server4PortNumber", 283, 5, 198, TableRow)
                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                fErrorAccessingData = True
            End If
            TableName = "tblMedicalAlarmV4"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "
                ' Inputs are four consecutive bytes at 448 to 451 (items 46 to 49). The output
                ' settings follow at 468 to 479 in groups of event, identity and function, with
                ' items 50 to 61 in the same order.
                SQLString &= SQLBuilder.getNewSQLByte("Input1", 448, 46, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Input2", 449, 47, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Input3", 450, 48, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Input4", 451, 49, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output1Event", 468, 50, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output1Identity", 469, 51, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output1Function", 470, 52, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output2Event", 471, 53, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output2Identity", 472, 54, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output2Function", 473, 55, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output3Event", 474, 56, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output3Identity", 475, 57, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("Output3Function", 476, 58, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("OutputRadioEvent", 477, 59, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("OutputRadioIdentity", 478, 60, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("OutputRadioFunction", 479, 61, TableRow)

                SQLString &= SQLBuilder.getNewSQLByte("SystemLightDim", 508, 199, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemListenPin", 509, 200, TableRow)

                SQLString &= SQLBuilder.getNewSQLByte("SystemMicrophoneSensitivity", 510, 201, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemSpeakerVolume", 511, 202, TableRow)

                ' Line balance goes through its own encoder method rather than getNewSQLByte,
                ' reading offset 512 with item 203. The level columns below are listed out of
                ' offset order, which does not change the UPDATE because SET assignments are
                ' independent of their order.
                SQLString &= SQLBuilder.getNewSQLLineBalance("SystemLineBalance", 512, 203, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemLineInLevel", 513, 205, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemLineInLevelDTMF", 515, 206, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemLineInLevelTone", 516, 207, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemLineInLevelModem", 517, 208, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemLineOutLevel", 514, 204, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemLineOutLevelDTMF", 518, 209, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemLineOutLevelTone", 519, 210, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemLineOutLevelModem", 520, 211, TableRow)

                SQLString &= SQLBuilder.getNewSQLByte("SystemReportToneTime", 521, 213, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemReportQuiteTime", 522, 214, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("SystemReportBetweenTime", 523, 215, TableRow)

                ' Report settings are single bytes at 584 to 594, with items 113 to 123 in the
                ' same order.
                SQLString &= SQLBuilder.getNewSQLByte("ReportPrimaryPhoneStartHour", 584, 113, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportPrimaryPhoneStopHour", 585, 114, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportSecondaryPhoneStartHour", 586, 115, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportSecondaryPhoneStopHour", 587, 116, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportMode", 588, 117, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportManualTest", 589, 118, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportAutoTest", 590, 119, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportMainsFailDelay", 591, 120, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportMainsFailRepeat", 592, 121, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportLowBatteryMainUnit", 593, 122, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("ReportLowBatteryDetectors", 594, 123, TableRow)

                ' Each melody is a 32-byte block, a tempo byte then a 30-byte tune: doorbell 1
                ' starts at 604, doorbell 2 at 636, doorbell 3 at 668 and the ring tune at 700.
                ' The last byte of each block, such as 635, is not read here. Tunes use items 66
                ' to 69 and tempos use 62 to 65.
                SQLString &= SQLBuilder.getNewSQLString("MelodyDoorbell1Tune", 605, 30, 66, TableRow)
                SQLString &= SQLBuilder.getNewSQLString("MelodyDoorbell2Tune", 637, 30, 67, TableRow)
                SQLString &= SQLBuilder.getNewSQLString("MelodyDoorbell3Tune", 669, 30, 68, TableRow)
                SQLString &= SQLBuilder.getNewSQLString("MelodyRingTune", 701, 30, 69, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("MelodyDoorbell1Tempo", 604, 62, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("MelodyDoorbell2Tempo", 636, 63, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("MelodyDoorbell3Tempo", 668, 64, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("MelodyRingTempo", 700, 65, TableRow)

                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                fErrorAccessingData = True
            End If
            TableName = "tblMedicalAlarmV4Cellular"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "
                ' The 20-byte APN at 782 to 801 is followed by nine setting bytes at 802 to 810;
                ' item numbers run from 0 for the APN to 9 for the network rate.
                SQLString &= SQLBuilder.getNewSQLString("CellularAPN", 782, 20, 0, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularPollTime", 802, 1, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularMode", 803, 2, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularInLevel", 804, 3, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularInAttenuation", 805, 4, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularOutLevel", 806, 5, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularOutAttenuation", 807, 6, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularSidetoneGain", 808, 7, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularNetworkAMR", 809, 8, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("CellularNetworkRate", 810, 9, TableRow)

                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                fErrorAccessingData = True
            End If
            TableName = "tblMedicalAlarmV4Timers"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "

                ' Each of the four slots takes three bytes (day, hour, minute), so slot i sits at
                ' base + 3i; for i = 3 the system call bytes are 537 to 539. The three timer kinds
                ' fill 528 to 539, 540 to 551 and 552 to 563 in turn.
                For i = 0 To 3
                    ' System call items are 218 to 232 (Week items between), test call items 233
                    ' to 244 and pill reminder items 245 to 256.
                    SQLString &= SQLBuilder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Day", 528 + (i * 3), getSystemCallOption(i + 1, "Day"), TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Hour", 529 + (i * 3), getSystemCallOption(i + 1, "Hour"), TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Minute", 530 + (i * 3), getSystemCallOption(i + 1, "Minute"), TableRow)

                    ' Test call items use the same stride of three; for i = 2 the day, hour and
                    ' minute are bytes 546, 547 and 548 with items 239, 240 and 241.
                    SQLString &= SQLBuilder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Day", 540 + (i * 3), 233 + (i * 3), TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Hour", 541 + (i * 3), 234 + (i * 3), TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Minute", 542 + (i * 3), 235 + (i * 3), TableRow)

                    SQLString &= SQLBuilder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Day", 552 + (i * 3), 245 + (i * 3), TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Hour", 553 + (i * 3), 246 + (i * 3), TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Minute", 554 + (i * 3), 247 + (i * 3), TableRow)
                Next

                ' Repeat and interval follow directly after the last pill reminder byte at 563.
                SQLString &= SQLBuilder.getNewSQLByte("TimersSystemRepeat", 564, 257, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("TimersSystemInterval", 565, 258, TableRow)

                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                fErrorAccessingData = True
            End If
            TableName = "tblMedicalAlarmV4Events"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "
                ' Events come in pairs, a setting byte then its reports byte, covering 732 to 761
                ' with items 16 to 45 in the same order.
                SQLString &= SQLBuilder.getNewSQLByte("EventsActivate", 732, 16, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsActivateReports", 733, 17, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsHelpAlarm", 734, 18, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsHelpAlarmReports", 735, 19, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsCallAlarm", 736, 20, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsCallAlarmReports", 737, 21, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsAutoExclude", 738, 22, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsAutoExcludeReports", 739, 23, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsTrouble", 740, 24, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsTroubleReports", 741, 25, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsLowBattery", 742, 26, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsLowBatteryReports", 743, 27, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsMainsFail", 744, 28, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsMainsFailReports", 745, 29, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsLineFail", 746, 30, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsLineFailReports", 747, 31, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsPortFail", 748, 32, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsPortFailReports", 749, 33, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsPreAlarm", 750, 34, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsPreAlarmReports", 751, 35, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsExitDelay", 752, 36, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsExitDelayReports", 753, 37, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsArm", 754, 38, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsArmReports", 755, 39, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsPhoneReportFail", 756, 40, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsPhoneReportFailReports", 757, 41, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsSupervision", 758, 42, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsSupervisionReports", 759, 43, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsInactivity", 760, 44, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("EventsInactivityReports", 761, 45, TableRow)

                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                fErrorAccessingData = True
            End If
            TableName = "tblMedicalAlarmV4Preferences"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "

                ' Preference bytes run from 488 to 504, but item numbers do not follow offset
                ' order: Lockout at 492 uses item 82 while Supervision at 493 uses 74.
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesUnitButtons", 488, 70, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesUnitButtonsChannel", 489, 71, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesExitTime", 490, 72, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesPreAlarmTime", 491, 73, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesLockout", 492, 82, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesSupervision", 493, 74, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesInactivityTimer", 494, 75, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesPhonePriority", 495, 77, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesAnswerCall", 496, 78, TableRow)

                ' Bytes 497, 498 and 499 are bit fields in which each callback flag is one bit,
                ' chosen by the third argument from 0 to 7. Pendants are bits 0 to 7 of 497 (items
                ' 84 to 91) and devices bits 0 to 7 of 498 (items 92 to 99). Inputs 1 to 4 and the
                ' main unit are bits 0 to 4 of 499 (items 100 to 104).
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackPendant1", 497, 0, 84, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackPendant2", 497, 1, 85, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackPendant3", 497, 2, 86, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackPendant4", 497, 3, 87, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackPendant5", 497, 4, 88, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackPendant6", 497, 5, 89, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackPendant7", 497, 6, 90, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackPendant8", 497, 7, 91, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackDevice1", 498, 0, 92, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackDevice2", 498, 1, 93, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackDevice3", 498, 2, 94, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackDevice4", 498, 3, 95, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackDevice5", 498, 4, 96, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackDevice6", 498, 5, 97, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackDevice7", 498, 6, 98, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackDevice8", 498, 7, 99, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackInput1", 499, 0, 100, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackInput2", 499, 1, 101, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackInput3", 499, 2, 102, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackInput4", 499, 3, 103, TableRow)
                SQLString &= SQLBuilder.getNewSQLBoolean("PreferencesCallbackMainUnit", 499, 4, 104, TableRow)

                SQLString &= SQLBuilder.getNewSQLByte("PreferencesPABXTones", 500, 83, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesPhoneRings", 501, 79, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesCountryDial", 502, 80, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("PreferencesRemoteAccess", 503, 81, TableRow)

                SQLString &= SQLBuilder.getNewSQLByte("PreferencesRS232BaudRate", 504, 105, TableRow)

                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                fErrorAccessingData = True
            End If
            TableName = "tblMedicalAlarmV4Radio"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "
                ' Each pass decodes one radio key and one detector. ID codes are two bytes per
                ' slot, keys at 288 + 2(i-1) and detectors at 304 + 2(i-1), so slot 8 reads 302 to
                ' 303 and 318 to 319. Types and options are one byte per slot at 320, 328, 336 and
                ' 344 plus i-1.
                For i = 1 To 8
                    'For some reason, it appears that empty radio keys are "0000" in the unit and in the database its "".
                    'This code tries to fix this.
                    ItemName = "RadioKey" & CStr(i) & "IDCode"
                    ' Two bytes are read here, which is why the text checked on the next line is
                    ' four characters long.
                    ChangeString = DataConversion.getHexString(ProductData, 288 + ((i - 1) * 2), 2)
                    If ChangeString = "0000" Then ChangeString = ""
                    ' The value is replaced before it reaches CheckString, so both the value
                    ' handed over and the value written back use the database's empty form. Key ID
                    ' items are 139 to 146, one per slot.
                    SQLString &= ItemName & " = '" & SqlQuote(CheckData.CheckString(ChangeString, CStr(TableRow.Item(ItemName)), 139 + i - 1)) & "', "

                    'For some reason, it appears that empty radio detectors are "0000" in the unit and in the database its "".
                    'This code tries to fix this.
                    ItemName = "RadioDetector" & CStr(i) & "IDCode"
                    ChangeString = DataConversion.getHexString(ProductData, 304 + ((i - 1) * 2), 2)
                    If ChangeString = "0000" Then ChangeString = ""
                    ' Detector ID items are 163 to 170, one per slot.
                    SQLString &= ItemName & " = '" & SqlQuote(CheckData.CheckString(ChangeString, CStr(TableRow.Item(ItemName)), 163 + i - 1)) & "', "

                    ' Items by slot are: key types 155 to 162, detector types 179 to 186, key
                    ' options 147 to 154 and detector options 171 to 178.
                    SQLString &= SQLBuilder.getNewSQLByte("RadioKey" & i & "Type", 320 + i - 1, 155 + i - 1, TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("RadioDetector" & i & "Type", 328 + i - 1, 179 + i - 1, TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("RadioKey" & i & "Option", 336 + i - 1, 147 + i - 1, TableRow)
                    SQLString &= SQLBuilder.getNewSQLByte("RadioDetector" & i & "Option", 344 + i - 1, 171 + i - 1, TableRow)
                Next

                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                fErrorAccessingData = True
            End If
            TableName = "tblMedicalAlarmV4DaylightSaving"
            SQLString = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(TableData, SQLString) Then
                TableRow = TableData.Rows(0)
                SQLString = "UPDATE " & TableName & " SET "

                ' Daylight saving uses six bytes: begin ordinal, day and month at 762 to 764, then
                ' end ordinal, day and month at 765 to 767, with items 10 to 15 in that same
                ' order.
                SQLString &= SQLBuilder.getNewSQLByte("DaylightSavingBeginOrdinal", 762, 10, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("DaylightSavingEndOrdinal", 765, 13, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("DaylightSavingBeginMonth", 1, 764, 12, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("DaylightSavingEndMonth", 1, 767, 15, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("DaylightSavingBeginDay", 763, 11, TableRow)
                SQLString &= SQLBuilder.getNewSQLByte("DaylightSavingEndDay", 766, 14, TableRow)

                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLStringArray.Add(SQLString)
            Else
                fErrorAccessingData = True
            End If

            ' Runs only after every table has been visited, so a table skipped earlier does not
            ' stop the others from being saved. A False result is folded into the same error flag.
            If Not clsDatabase.ExecuteSQLUpdateStatement(SQLStringArray) Then
                fErrorAccessingData = True
            End If

            If fErrorAccessingData Then
                ' One message covers both a failed SELECT and a failed batch, so it does not say
                ' which table was affected.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try


    End Sub

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal by doubling each apostrophe, so it's becomes
    ''' it''s. Nothing yields an empty string, which leaves the literal as ''.
    ''' </summary>
    Private Shared Function SqlQuote(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function


End Class
