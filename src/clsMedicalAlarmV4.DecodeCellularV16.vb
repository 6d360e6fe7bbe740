' Turns one configuration block read from a device, passed in as a byte array, into SQL UPDATE
' statements for one customer across nine tables. For each table the method selects the customer's
' stored row. It then builds a SET list in which each column's value is decoded from a fixed
' offset in the array and passed, with the stored row and a numeric index, to the encoder or to
' CheckData. Each finished statement is queued rather than run, and the whole queue is sent in one
' ExecuteSQLUpdateStatement call after the last table. CheckData.ResetItemsChanged is called once
' before the first lookup, failures from every stage feed one flag and one message box, and a
' small helper doubles quotes in the hand-built text values.
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Reads fixed byte offsets from ProductData, from 60 up to 934, and weighs each decoded value
    ''' against the customer's stored row. Nothing is returned, so the outcome shows only through
    ''' the database writes and the message boxes at the end.
    ''' </summary>
    Private Sub DecodeProgramDataCellularV16(ByVal CustomerProductDetails As clsCustomer, _
                                             ByVal ProductData() As Byte)

        Dim sSQLStatementString As String
        ' One DataTable is reused for every table lookup below, and each block reads Rows(0)
        ' straight after its own fill.
        Dim tblResults As New DataTable
        Dim trResult As DataRow
        Dim iCounter As Integer
        Dim sString As String
        Dim sFieldName As String

        ' tblMedicalAlarmV4Phone
        ' tblMedicalAlarmV4Server
        ' tblMedicalAlarmV4Cellular
        ' tblMedicalAlarmV4
        ' tblMedicalAlarmV4Timers
        ' tblMedicalAlarmV4Events
        ' tblMedicalAlarmV4Preferences

        Dim Sql As SLSQLEncoder
        ' bError collects failures from every stage. It is set when a table lookup fails or when
        ' the final batch update fails, but setting it does not stop later tables from being
        ' decoded or their statements from being sent.
        Dim bError As Boolean
        Dim CustomerID As String

        ' Holds one UPDATE per table whose lookup succeeded. Nothing is written until all nine
        ' tables have been processed, and then the list goes to the database in a single call.
        Dim tblResultsList As New List(Of String)
        'Allocate the incoming data to the memory struture
        Sql = New SLSQLEncoder(ProductData)

        ' Called once before any table is read. The indexes passed to the checks below run from 0
        ' up to 258, all below the 260 given here.
        CheckData.ResetItemsChanged(260)
        ' CustomerID is spliced without quotes into every SELECT and every UPDATE, so all nine
        ' WHERE clauses use the same text.
        CustomerID = CustomerProductDetails.CustomerID.ToString()

        ' Any exception inside this block jumps to the Catch below, including one raised by a
        ' lookup that returns no rows. The batch update at the end is then skipped, so no table is
        ' written.
        Try

            Dim TableNeeded As String = "tblMedicalAlarmV4Phone"
            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                ' Rows(0) assumes the lookup returned at least one row; an empty result raises an
                ' exception that ends the whole decode in the Catch. When several rows come back,
                ' only the first is used.
                trResult = tblResults.Rows(0)
                sSQLStatementString = "UPDATE " & TableNeeded & " SET "
                With trResult
                    'Appends to the sql statement update string if it has changed or replaces it with what is in the database
                    sSQLStatementString &= Sql.getNewSQLString("ClientAccountNumber", 60, 12, 106, trResult)
                    ' The six phone numbers sit in consecutive 30-byte slots, so slot n starts at
                    ' 72 + (n - 1) * 30; PhoneNumber4, for example, starts at 162. The slots end
                    ' at 251, just before the server block at 252. Their indexes run from 107 to
                    ' 112, straight after 106 for the account number. These columns are built by
                    ' hand with the phone-number conversion, and each quote-escaped value ends
                    ' with a comma and a space.
                    sSQLStatementString = sSQLStatementString & "PhoneNumber1 = '" & EscapeSQLTextLiteral(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 72, 30), .Item("PhoneNumber1"), 107)) & "', "
                    sSQLStatementString = sSQLStatementString & "PhoneNumber2 = '" & EscapeSQLTextLiteral(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 102, 30), .Item("PhoneNumber2"), 108)) & "', "
                    sSQLStatementString = sSQLStatementString & "PhoneNumber3 = '" & EscapeSQLTextLiteral(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 132, 30), .Item("PhoneNumber3"), 109)) & "', "
                    sSQLStatementString = sSQLStatementString & "PhoneNumber4 = '" & EscapeSQLTextLiteral(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 162, 30), .Item("PhoneNumber4"), 110)) & "', "
                    sSQLStatementString = sSQLStatementString & "PhoneNumber5 = '" & EscapeSQLTextLiteral(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 192, 30), .Item("PhoneNumber5"), 111)) & "', "
                    sSQLStatementString = sSQLStatementString & "PhoneNumber6 = '" & EscapeSQLTextLiteral(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 222, 30), .Item("PhoneNumber6"), 112)) & "', "
                End With
                'Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                ' The Remove above drops the last two characters, which for the hand-built phone
                ' fragments are the trailing comma and space, so the WHERE clause follows the last
                ' column directly.
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID
                tblResultsList.Add(sSQLStatementString)
            Else
                ' A failed lookup only marks the error, and the remaining tables are still decoded
                ' and queued.
                bError = True
            End If

            'tblMedicalAlarmV4Server
            TableNeeded = "tblMedicalAlarmV4Server"
            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                trResult = tblResults.Rows(0)
                sSQLStatementString = "UPDATE " & TableNeeded & " SET "
                ' Each server entry spans 40 bytes: a 30-byte address, then a 5-byte ASCII port 35
                ' bytes after the entry's start. Server 3, for example, reads its address at 332
                ' and its port at 367. Indexes step by 3 per server: 187, 190, 193 and 196 for
                ' addresses, and 189 to 198 for ports.
                sSQLStatementString &= Sql.getNewSQLString("Server1URL", 252, 30, 187, trResult)
                sSQLStatementString &= Sql.getNewSQLIntegerAscii("Server1PortNumber", 287, 5, 189, trResult)
                sSQLStatementString &= Sql.getNewSQLString("Server2URL", 292, 30, 190, trResult)
                sSQLStatementString &= Sql.getNewSQLIntegerAscii("Server2PortNumber", 327, 5, 192, trResult)
                sSQLStatementString &= Sql.getNewSQLString("Server3URL", 332, 30, 193, trResult)
                sSQLStatementString &= Sql.getNewSQLIntegerAscii("Server3PortNumber", 367, 5, 195, trResult)
                sSQLStatementString &= Sql.getNewSQLString("Server4URL", 372, 30, 196, trResult)
                sSQLStatementString &= Sql.getNewSQLIntegerAscii("Server4PortNumber", 407, 5, 198, trResult)
                'Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID
                tblResultsList.Add(sSQLStatementString)
            Else
                bError = True
            End If

            ' Fields to deal with first:
            ' These are spread across the input config block
            TableNeeded = "tblMedicalAlarmV4"
            ' tblMedicalAlarmV4 is keyed by the CustomerID field.
            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                ' This table gathers settings from several separate regions of the block: inputs
                ' at 572 to 575 with indexes 46 to 49, outputs from 592, system audio from 632,
                ' reporting from 708 and melodies from 728.
                trResult = tblResults.Rows(0)

                ' these are the actual update strings
                sSQLStatementString = "UPDATE " & TableNeeded & " SET "

                ' Fields in the structure:
                ' Just single byte fields:
                sSQLStatementString &= Sql.getNewSQLByte("Input1", 572, 46, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Input2", 573, 47, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Input3", 574, 48, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Input4", 575, 49, trResult)


                'these appear to be replaced by the acutal ouputs names
                sSQLStatementString &= Sql.getNewSQLByte("Output1Event", 592, 50, trResult)
                ' Outputs are read as Event, Identity and Function triples, so output n starts at
                ' 592 + (n - 1) * 3. The radio output follows as a fourth triple at 601, and
                ' indexes 50 to 61 rise in the same order.
                sSQLStatementString &= Sql.getNewSQLByte("Output1Identity", 593, 51, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Output1Function", 594, 52, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Output2Event", 595, 53, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Output2Identity", 596, 54, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Output2Function", 597, 55, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Output3Event", 598, 56, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Output3Identity", 599, 57, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("Output3Function", 600, 58, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("OutputRadioEvent", 601, 59, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("OutputRadioIdentity", 602, 60, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("OutputRadioFunction", 603, 61, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemLightDim", 632, 199, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemListenPin", 633, 200, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemMicrophoneSensitivity", 634, 201, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemSpeakerVolume", 635, 202, trResult)

                ' Line balance has its own decoder. It reads byte 636 with index 203, between the
                ' speaker volume at 635 and the line levels.
                sSQLStatementString &= Sql.getNewSQLLineBalance("SystemLineBalance", 636, 203, trResult)

                sSQLStatementString &= Sql.getNewSQLByte("SystemLineInLevel", 637, 205, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemLineInLevelDTMF", 639, 206, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemLineInLevelTone", 640, 207, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemLineInLevelModem", 641, 208, trResult)
                ' The output level at 638 is appended after the input levels even though its byte
                ' sits between 637 and 639. The order of a SET list does not change the result,
                ' and its index 204 follows the byte order.
                sSQLStatementString &= Sql.getNewSQLByte("SystemLineOutLevel", 638, 204, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemLineOutLevelDTMF", 642, 209, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemLineOutLevelTone", 643, 210, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemLineOutLevelModem", 644, 211, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemReportToneTime", 645, 213, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemReportQuiteTime", 646, 214, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("SystemReportBetweenTime", 647, 215, trResult)


                ' The reporting settings are contiguous bytes 708 to 718 with indexes 113 to 123,
                ' each index being the offset minus 595; ReportMode at 712, for example, uses 117.
                sSQLStatementString &= Sql.getNewSQLByte("ReportPrimaryPhoneStartHour", 708, 113, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportPrimaryPhoneStopHour", 709, 114, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportSecondaryPhoneStartHour", 710, 115, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportSecondaryPhoneStopHour", 711, 116, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportMode", 712, 117, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportManualTest", 713, 118, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportAutoTest", 714, 119, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportMainsFailDelay", 715, 120, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportMainsFailRepeat", 716, 121, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportLowBatteryMainUnit", 717, 122, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("ReportLowBatteryDetectors", 718, 123, trResult)

                ' Each melody takes a 32-byte block starting at 728, 760, 792 or 824: a tempo byte
                ' first, then the 30-character tune from the next byte. The ring tune therefore
                ' reads from 825 and its tempo from 824.
                sSQLStatementString &= Sql.getNewSQLString("MelodyDoorbell1Tune", 729, 30, 66, trResult)
                sSQLStatementString &= Sql.getNewSQLString("MelodyDoorbell2Tune", 761, 30, 67, trResult)
                sSQLStatementString &= Sql.getNewSQLString("MelodyDoorbell3Tune", 793, 30, 68, trResult)
                sSQLStatementString &= Sql.getNewSQLString("MelodyRingTune", 825, 30, 69, trResult)

                sSQLStatementString &= Sql.getNewSQLByte("MelodyDoorbell1Tempo", 728, 62, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("MelodyDoorbell2Tempo", 760, 63, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("MelodyDoorbell3Tempo", 792, 64, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("MelodyRingTempo", 824, 65, trResult)

                ' End of data items
                ' Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID
                tblResultsList.Add(sSQLStatementString)

            Else
                bError = True
            End If

            TableNeeded = "tblMedicalAlarmV4Cellular"
            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                trResult = tblResults.Rows(0)

                ' these are the actual update strings
                sSQLStatementString = "UPDATE " & TableNeeded & " SET "
                ' The cellular settings are a 20-byte APN at 906 to 925 followed by single bytes
                ' at 926 to 934, with indexes 0 to 9 in the same order. 934 is the highest offset
                ' this method reads.
                sSQLStatementString &= Sql.getNewSQLString("CellularAPN", 906, 20, 0, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularPollTime", 926, 1, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularMode", 927, 2, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularInLevel", 928, 3, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularInAttenuation", 929, 4, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularOutLevel", 930, 5, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularOutAttenuation", 931, 6, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularSidetoneGain", 932, 7, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularNetworkAMR", 933, 8, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("CellularNetworkRate", 934, 9, trResult)
                ' End of data items
                ' Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID
                tblResultsList.Add(sSQLStatementString)

            Else
                bError = True
            End If

            TableNeeded = "tblMedicalAlarmV4Timers"
            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                trResult = tblResults.Rows(0)

                ' these are the actual update strings
                sSQLStatementString = "UPDATE " & TableNeeded & " SET "

                'All of the global timers: system call, test call and pill reminder
                ' Day, hour and minute are 1 byte each
                For iCounter = 0 To 3
                    ' Each timer entry is three bytes: day, hour and minute. There are four system
                    ' call entries at 652 to 663, four test call entries at 664 to 675, and four
                    ' pill reminder entries at 676 to 687. For example, iCounter = 2 reads the
                    ' system call day at 658 with index 226. The Week indexes between the system
                    ' calls are not used here.
                    sSQLStatementString &= Sql.getNewSQLByte("TimersSystemCall" & (iCounter + 1).ToString & "Day", 652 + (iCounter * 3), getSystemCallOption(iCounter + 1, "Day"), trResult)
                    ' System-call indexes come from getSystemCallOption, keyed by the 1-based
                    ' entry number and the part name, instead of being computed inline like the
                    ' other two timer groups.
                    sSQLStatementString &= Sql.getNewSQLByte("TimersSystemCall" & (iCounter + 1).ToString & "Hour", 653 + (iCounter * 3), getSystemCallOption(iCounter + 1, "Hour"), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("TimersSystemCall" & (iCounter + 1).ToString & "Minute", 654 + (iCounter * 3), getSystemCallOption(iCounter + 1, "Minute"), trResult)
                    ' Test-call and pill-reminder indexes step by 3 in step with their offsets.
                    ' For iCounter = 3 the test-call minute is byte 675 with index 244, and the
                    ' pill-reminder minute is byte 687 with index 256.
                    sSQLStatementString &= Sql.getNewSQLByte("TimersTestCall" & (iCounter + 1).ToString & "Day", 664 + (iCounter * 3), 233 + (iCounter * 3), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("TimersTestCall" & (iCounter + 1).ToString & "Hour", 665 + (iCounter * 3), 234 + (iCounter * 3), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("TimersTestCall" & (iCounter + 1).ToString & "Minute", 666 + (iCounter * 3), 235 + (iCounter * 3), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("TimersPillReminder" & (iCounter + 1).ToString & "Day", 676 + (iCounter * 3), 245 + (iCounter * 3), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("TimersPillReminder" & (iCounter + 1).ToString & "Hour", 677 + (iCounter * 3), 246 + (iCounter * 3), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("TimersPillReminder" & (iCounter + 1).ToString & "Minute", 678 + (iCounter * 3), 247 + (iCounter * 3), trResult)
                Next

                ' this is the timers in days to repeat the report
                sSQLStatementString &= Sql.getNewSQLByte("TimersSystemRepeat", 688, 257, trResult)


                'this are the timers in hours between repeats interval
                sSQLStatementString &= Sql.getNewSQLByte("TimersSystemInterval", 689, 258, trResult)


                ' End of data items
                ' Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID
                tblResultsList.Add(sSQLStatementString)

            Else
                bError = True
            End If

            ' ************************************************************************
            '                  Events
            '*************************************************************************

            TableNeeded = "tblMedicalAlarmV4Events"
            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                trResult = tblResults.Rows(0)

                ' these are the actual update strings
                sSQLStatementString = "UPDATE " & TableNeeded & " SET "

                ' Events come as pairs of a setting byte and its Reports byte, from 856 to 885.
                ' Each index is the offset minus 840, so EventsTrouble at 864 uses 24 and
                ' EventsTroubleReports at 865 uses 25.
                sSQLStatementString &= Sql.getNewSQLByte("EventsActivate", 856, 16, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsActivateReports", 857, 17, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsHelpAlarm", 858, 18, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsHelpAlarmReports", 859, 19, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsCallAlarm", 860, 20, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsCallAlarmReports", 861, 21, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsAutoExclude", 862, 22, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsAutoExcludeReports", 863, 23, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsTrouble", 864, 24, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsTroubleReports", 865, 25, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsLowBattery", 866, 26, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsLowBatteryReports", 867, 27, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsMainsFail", 868, 28, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsMainsFailReports", 869, 29, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsLineFail", 870, 30, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsLineFailReports", 871, 31, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsPortFail", 872, 32, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsPortFailReports", 873, 33, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsPreAlarm", 874, 34, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsPreAlarmReports", 875, 35, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsExitDelay", 876, 36, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsExitDelayReports", 877, 37, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsArm", 878, 38, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsArmReports", 879, 39, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsPhoneReportFail", 880, 40, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsPhoneReportFailReports", 881, 41, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsSupervision", 882, 42, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsSupervisionReports", 883, 43, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsInactivity", 884, 44, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("EventsInactivityReports", 885, 45, trResult)

                ' End of data items
                ' Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID
                tblResultsList.Add(sSQLStatementString)

            Else
                bError = True
            End If


            'tblMedicalAlarmV4Preferences

            TableNeeded = "tblMedicalAlarmV4Preferences"
            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                trResult = tblResults.Rows(0)

                ' these are the actual update strings
                sSQLStatementString = "UPDATE " & TableNeeded & " SET "

                'tblMedicalAlarmV4Preferences
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesUnitButtons", 612, 70, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesUnitButtonsChannel", 613, 71, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesExitTime", 614, 72, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesPreAlarmTime", 615, 73, trResult)
                ' Preference indexes do not rise with the byte offset. Lockout at 616 takes 82,
                ' while its neighbours at 615 and 617 take 73 and 74, so each offset and index
                ' pair stands on its own.
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesLockout", 616, 82, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesSupervision", 617, 74, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesInactivityTimer", 618, 75, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesPhonePriority", 619, 77, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesAnswerCall", 620, 78, trResult)


                ' The callback flags are packed eight to a byte, with the third argument selecting
                ' a position from 0 to 7. Byte 621 holds the pendants and byte 622 the devices.
                ' Byte 623 holds the four inputs plus the main unit at position 4. Indexes run
                ' from 84 to 104 in that order.
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackPendant1", 621, 0, 84, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackPendant2", 621, 1, 85, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackPendant3", 621, 2, 86, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackPendant4", 621, 3, 87, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackPendant5", 621, 4, 88, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackPendant6", 621, 5, 89, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackPendant7", 621, 6, 90, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackPendant8", 621, 7, 91, trResult)

                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackDevice1", 622, 0, 92, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackDevice2", 622, 1, 93, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackDevice3", 622, 2, 94, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackDevice4", 622, 3, 95, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackDevice5", 622, 4, 96, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackDevice6", 622, 5, 97, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackDevice7", 622, 6, 98, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackDevice8", 622, 7, 99, trResult)

                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackInput1", 623, 0, 100, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackInput2", 623, 1, 101, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackInput3", 623, 2, 102, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackInput4", 623, 3, 103, trResult)
                sSQLStatementString &= Sql.getNewSQLBoolean("PreferencesCallbackMainUnit", 623, 4, 104, trResult)

                ' The remaining preferences go back to single bytes at 624 to 628. Their indexes
                ' 83, 79, 80, 81 and 105 again do not follow the offset order.
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesPABXTones", 624, 83, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesPhoneRings", 625, 79, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesCountryDial", 626, 80, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("PreferencesRemoteAccess", 627, 81, trResult)

                sSQLStatementString &= Sql.getNewSQLByte("PreferencesRS232BaudRate", 628, 105, trResult)


                ' End of data items
                ' Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID
                tblResultsList.Add(sSQLStatementString)

            Else
                bError = True
            End If


            '8 wireless keys
            '8 wireless Detectors
            'tblMedicalAlarmV4Radio
            TableNeeded = "tblMedicalAlarmV4Radio"

            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                trResult = tblResults.Rows(0)
                sSQLStatementString = "UPDATE " & TableNeeded & " SET "

                'unlike the existing code, these are actually quite straight forward.... 
                For iCounter = 1 To 8

                    ' For key n the 2-byte ID code is read at 412 + (n - 1) * 2, giving 412 to 427
                    ' across the eight keys, and the detector codes follow at 428 to 443. Key 3,
                    ' for instance, reads bytes 416 and 417 and is checked against index 141.
                    sFieldName = "RadioKey" & CStr(iCounter) & "IDCode"
                    sString = DataConversion.getHexString(ProductData, 412 + ((iCounter - 1) * 2), 2)
                    'This is either the radio serial number BCD data or a plain 0000.. 

                    'Need to replace  0000 with ""
                    If sString = "0000" Then
                        sString = ""
                    End If

                    ' Built by hand with the escape helper, like the phone numbers. Key ID indexes
                    ' run from 139 to 146 and detector ID indexes from 163 to 170.
                    sSQLStatementString &= sFieldName & " = '" & EscapeSQLTextLiteral(CheckData.CheckString(sString, trResult.Item(sFieldName), 139 + (iCounter - 1))) & "', "


                    sFieldName = "RadioDetector" & CStr(iCounter) & "IDCode"
                    sString = DataConversion.getHexString(ProductData, 428 + ((iCounter - 1) * 2), 2)

                    'Need to replace  0000 with ""
                    If sString = "0000" Then
                        sString = ""
                    End If
                    sSQLStatementString &= sFieldName & " = '" & EscapeSQLTextLiteral(CheckData.CheckString(sString, trResult.Item(sFieldName), 163 + (iCounter - 1))) & "', "

                    'pendant type used as zone type in MA4
                    sSQLStatementString &= Sql.getNewSQLByte("RadioKey" & CStr(iCounter) & "Type", 444 + (iCounter - 1), 155 + (iCounter - 1), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("RadioDetector" & CStr(iCounter) & "Type", 452 + (iCounter - 1), 179 + (iCounter - 1), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("RadioKey" & CStr(iCounter) & "Option", 460 + (iCounter - 1), 147 + (iCounter - 1), trResult)
                    sSQLStatementString &= Sql.getNewSQLByte("RadioDetector" & CStr(iCounter) & "Option", 468 + (iCounter - 1), 171 + (iCounter - 1), trResult)

                Next

                ' End of data items
                ' Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID
                tblResultsList.Add(sSQLStatementString)


            Else
                bError = True
            End If

            ' Decode the daylight saving stuff

            ' DaylightSaving
            TableNeeded = "tblMedicalAlarmV4DaylightSaving"

            sSQLStatementString = "SELECT * from " & TableNeeded & " WHERE CustomerID = " & CustomerID


            'Now we have the values from the database.....
            ' ProductData is the data that is coming from the device
            If clsDatabase.FillDataTable(tblResults, sSQLStatementString) Then

                trResult = tblResults.Rows(0)

                sSQLStatementString = "UPDATE " & TableNeeded & " SET "
                ' The daylight-saving rule is two 3-byte groups: begin at 886 to 888 and end at
                ' 889 to 891. Each group is ordered ordinal, day, month, and indexes 10 to 15
                ' follow the same order, while the appends below take them as ordinal, month, day.
                sSQLStatementString &= Sql.getNewSQLByte("DaylightSavingBeginOrdinal", 886, 10, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("DaylightSavingEndOrdinal", 889, 13, trResult)

                ' The month fields use a getNewSQLByte overload that takes an extra leading
                ' argument of 1 before the offset. The offset and index still follow the group
                ' layout: 888 with 12, and 891 with 15.
                sSQLStatementString &= Sql.getNewSQLByte("DaylightSavingBeginMonth", 1, 888, 12, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("DaylightSavingEndMonth", 1, 891, 15, trResult)

                sSQLStatementString &= Sql.getNewSQLByte("DaylightSavingBeginDay", 887, 11, trResult)
                sSQLStatementString &= Sql.getNewSQLByte("DaylightSavingEndDay", 890, 14, trResult)

                ' End of data items
                ' Removes last part of the string
                sSQLStatementString = sSQLStatementString.Remove(sSQLStatementString.Length - 2)
                sSQLStatementString = sSQLStatementString & " WHERE CustomerID = " & CustomerID

                tblResultsList.Add(sSQLStatementString)

            Else
                bError = True
            End If


            'Update the database based on the given sql statements
            If Not clsDatabase.ExecuteSQLUpdateStatement(tblResultsList) Then
                ' A failure reported by the single batch call is folded into the same flag as the
                ' lookup failures, so the one message below cannot tell the two apart.
                bError = True
            End If

            If bError Then
                ' Shown once after the batch, even when only some tables failed. Updates already
                ' sent in the batch are not undone here.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If

        Catch e As Exception
            ' Reached for any exception in the decode, such as an empty lookup result. When the
            ' exception comes from decoding, it fires before the batch call, so nothing from this
            ' decode is written.
            MsgBox(e.Message, MsgBoxStyle.Critical, "General Error")
        End Try

    End Sub

    ' Doubles single quotes so the value stays inside its SQL text literal
    Private Shared Function EscapeSQLTextLiteral(ByVal sValue As String) As String
        ' Nothing is passed through unchanged. Once concatenated into the statement it gives an
        ' empty literal, because VB string concatenation treats Nothing as an empty string.
        If sValue Is Nothing Then
            Return sValue
        End If
        ' For example, the value a'b becomes a''b, which the database reads back as a'b inside the
        ' surrounding quotes.
        Return sValue.Replace("'", "''")
    End Function

End Class
