Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Decodes one downloaded settings image and writes it into the customer's Medical V4 tables.
    ''' For each table it reads the current row, builds one UPDATE from byte offsets in ProductData,
    ''' and queues it. All queued statements are executed together at the end. The third number in
    ''' each encoder call is the CheckData item number for that field.
    ''' </summary>
    Private Sub DecodeProgramDataCellularPSTNV17(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        ' Holds a table's SELECT text first and is then reused to build that table's UPDATE, so
        ' each section reassigns it before appending fragments.
        Dim sSQL As String
        ' One DataTable serves all nine tables. After each FillDataTable call only Rows(0) is
        ' read, so the comparison row comes from the most recent fill.
        Dim oDataTable As DataTable = New DataTable()
        ' Points at the row whose stored values every encoder and CheckString call in the current
        ' section compares against.
        Dim oDataRow As DataRow
        ' Shared by two loops: 0 to 3 for the timer slots and 1 to 8 for the radio devices. That
        ' is why the offset formulas in those loops use different bases.
        Dim rowIndex As Integer
        ' Used only in the radio loop, where ID codes are built by hand instead of through the
        ' encoder.
        Dim sColumn, sValue As String
        ' Collects one UPDATE per table whose fill succeeded. A table whose fill fails adds
        ' nothing, so the list can hold anywhere from zero to nine statements.
        Dim sSQLStatements As New List(Of String)
        ' sTableName feeds both the SELECT and the UPDATE of a section, so both statements in a
        ' section always name the same table.
        Dim sCustomerID, sTableName As String

        'Create a SQL encoder object to read the data
        Dim encoder As SLSQLEncoder = New SLSQLEncoder(ProductData)

        'Reset the items changed
        CheckData.ResetItemsChanged(260)

        'Update the Medical V4 database
        sCustomerID = CustomerProductDetails.CustomerID.ToString
        ' Starts False. It is set when a table's SELECT returns no data or when the batch update
        ' reports failure.
        Dim databaseUpdateFailed As Boolean

        ' The Try covers both building the statements and the final batch call, so a failure in
        ' either shows the General Error box and is not passed on to the caller.
        Try
            'tblMedicalAlarmV4Phone
            sTableName = "tblMedicalAlarmV4Phone"
            ' The SELECT and the later UPDATE use the same CustomerID filter, so the row compared
            ' against is the row that gets overwritten.
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            ' A False result skips to the Else branch. No fragment is built for this table and its
            ' columns keep their stored values.
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then
                ' Only the first row is used as the old values that each new value is checked
                ' against.
                oDataRow = oDataTable.Rows(0)

                ' From here sSQL holds only the UPDATE prefix, because FillDataTable has already
                ' used the SELECT text.
                sSQL = "UPDATE " & sTableName & " SET "


                ' Inside this block .Item reads from the current row, while the encoder calls
                ' receive oDataRow explicitly as their last argument.
                With oDataRow
                    ' The account number is 12 bytes at 60-71, directly before the first phone
                    ' number at 72.
                    sSQL &= encoder.getNewSQLString("ClientAccountNumber", 60, 12, 106, oDataRow)
                    ' Six phone numbers of 30 bytes each start at 72, 102, 132, 162, 192 and 222.
                    ' The last one ends at 251, just before the server block at 252. Each value is
                    ' quoted so that a ' inside it cannot end the SQL literal.
                    sSQL &= "PhoneNumber1 = '" & QuoteSQLText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 72, 30), .Item("PhoneNumber1"), 107)) & "', "
                    ' Number 2 begins at 72 + 30 = 102 with index 108. Each further slot adds 30
                    ' to the offset and 1 to the index, ending with number 6 at 222 and index 112.
                    ' These indexes follow straight on from the account number's 106.
                    sSQL &= "PhoneNumber2 = '" & QuoteSQLText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 102, 30), .Item("PhoneNumber2"), 108)) & "', "
                    sSQL &= "PhoneNumber3 = '" & QuoteSQLText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 132, 30), .Item("PhoneNumber3"), 109)) & "', "
                    sSQL &= "PhoneNumber4 = '" & QuoteSQLText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 162, 30), .Item("PhoneNumber4"), 110)) & "', "
                    sSQL &= "PhoneNumber5 = '" & QuoteSQLText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 192, 30), .Item("PhoneNumber5"), 111)) & "', "
                    sSQL &= "PhoneNumber6 = '" & QuoteSQLText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 222, 30), .Item("PhoneNumber6"), 112)) & "', "
                End With

                ' Every column fragment ends in ", ". Removing the last two characters drops the
                ' final separator before the WHERE clause is added.
                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                ' The statement is queued, not executed, so an exception later in this method
                ' leaves this table unwritten too.
                sSQLStatements.Add(sSQL)
            Else
                ' This only marks failure. Later tables are still read and queued.
                databaseUpdateFailed = True
            End If

            '-------------------------------------------------------------------------------
            'tblMedicalAlarmV4Server
            sTableName = "tblMedicalAlarmV4Server"
            ' Same SELECT-then-UPDATE pattern as the phone table, with the shared DataTable
            ' refilled for this table.
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then
                oDataRow = oDataTable.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                ' Each server entry starts 40 bytes after the previous one (252, 292, 332, 372).
                ' The URL is 30 bytes, and the 5-digit ASCII port sits 35 bytes after the URL
                ' start.
                sSQL &= encoder.getNewSQLString("Server1URL", 252, 30, 187, oDataRow)
                ' The port is 5 ASCII digits read as an integer. Server 1's port at 252 + 35 = 287
                ' covers bytes 287 to 291, the last five bytes of its 40-byte slot.
                sSQL &= encoder.getNewSQLIntegerAscii("Server1PortNumber", 287, 5, 189, oDataRow)
                ' Each server's indexes step by 3 from the previous server's: URLs take 187, 190,
                ' 193 and 196, and each port takes its URL index plus 2.
                sSQL &= encoder.getNewSQLString("Server2URL", 292, 30, 190, oDataRow)
                sSQL &= encoder.getNewSQLIntegerAscii("Server2PortNumber", 327, 5, 192, oDataRow)
                sSQL &= encoder.getNewSQLString("Server3URL", 332, 30, 193, oDataRow)
                sSQL &= encoder.getNewSQLIntegerAscii("Server3PortNumber", 367, 5, 195, oDataRow)
                sSQL &= encoder.getNewSQLString("Server4URL", 372, 30, 196, oDataRow)
                ' Server 4's port ends at 411, right before the radio key IDs that start at 412.
                sSQL &= encoder.getNewSQLIntegerAscii("Server4PortNumber", 407, 5, 198, oDataRow)

                ' Every encoder method used in this section must end its fragment with ", ".
                ' Otherwise this Remove would cut into the last value.
                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                sSQLStatements.Add(sSQL)
            Else
                databaseUpdateFailed = True
            End If

            '-------------------------------------------------------------------------------
            'tblMedicalAlarmV4
            sTableName = "tblMedicalAlarmV4"
            ' The main settings table holds inputs, outputs, system levels, report settings and
            ' melodies, read from offsets 572 to 854.
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then
                oDataRow = oDataTable.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                'Inputs, Outputs.
                sSQL &= encoder.getNewSQLByte("Input1", 572, 46, oDataRow)
                ' Inputs 1 to 4 are consecutive bytes 572 to 575 with indexes 46 to 49, so each
                ' index equals its offset minus 526.
                sSQL &= encoder.getNewSQLByte("Input2", 573, 47, oDataRow)
                sSQL &= encoder.getNewSQLByte("Input3", 574, 48, oDataRow)
                sSQL &= encoder.getNewSQLByte("Input4", 575, 49, oDataRow)
                ' Outputs start at 592 in groups of three bytes (event, identity, function), and
                ' output n begins at 592 + 3(n-1). The radio output at 601 to 603 completes the
                ' run, and indexes 50 to 61 follow offset order.
                sSQL &= encoder.getNewSQLByte("Output1Event", 592, 50, oDataRow)
                sSQL &= encoder.getNewSQLByte("Output1Identity", 593, 51, oDataRow)
                sSQL &= encoder.getNewSQLByte("Output1Function", 594, 52, oDataRow)
                sSQL &= encoder.getNewSQLByte("Output2Event", 595, 53, oDataRow)
                sSQL &= encoder.getNewSQLByte("Output2Identity", 596, 54, oDataRow)
                sSQL &= encoder.getNewSQLByte("Output2Function", 597, 55, oDataRow)
                sSQL &= encoder.getNewSQLByte("Output3Event", 598, 56, oDataRow)
                sSQL &= encoder.getNewSQLByte("Output3Identity", 599, 57, oDataRow)
                sSQL &= encoder.getNewSQLByte("Output3Function", 600, 58, oDataRow)
                sSQL &= encoder.getNewSQLByte("OutputRadioEvent", 601, 59, oDataRow)
                sSQL &= encoder.getNewSQLByte("OutputRadioIdentity", 602, 60, oDataRow)
                sSQL &= encoder.getNewSQLByte("OutputRadioFunction", 603, 61, oDataRow)

                'System
                sSQL &= encoder.getNewSQLByte("SystemLightDim", 632, 199, oDataRow)
                ' System settings 632 to 635 take indexes 199 to 202 in order.
                sSQL &= encoder.getNewSQLByte("SystemListenPin", 633, 200, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemMicrophoneSensitivity", 634, 201, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemSpeakerVolume", 635, 202, oDataRow)
                ' Line balance, at 636 with index 203, is the one field in this table decoded by
                ' getNewSQLLineBalance instead of getNewSQLByte.
                sSQL &= encoder.getNewSQLLineBalance("SystemLineBalance", 636, 203, oDataRow)

                ' Index 205 goes to offset 637, while index 204 goes to the line-out level at 638,
                ' which is set further down.
                sSQL &= encoder.getNewSQLByte("SystemLineInLevel", 637, 205, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemLineInLevelDTMF", 639, 206, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemLineInLevelTone", 640, 207, oDataRow)
                ' The in-level DTMF, tone and modem bytes at 639 to 641 take indexes 206 to 208.
                sSQL &= encoder.getNewSQLByte("SystemLineInLevelModem", 641, 208, oDataRow)

                ' Grouped by in/out rather than by offset. The out level sits at 638, between the
                ' in level at 637 and the in DTMF level at 639.
                sSQL &= encoder.getNewSQLByte("SystemLineOutLevel", 638, 204, oDataRow)
                ' The out-level DTMF, tone and modem bytes follow at 642 to 644 with indexes 209
                ' to 211, continuing the index run after 208.
                sSQL &= encoder.getNewSQLByte("SystemLineOutLevelDTMF", 642, 209, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemLineOutLevelTone", 643, 210, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemLineOutLevelModem", 644, 211, oDataRow)

                ' Report timing bytes 645 to 648 take indexes 212 to 215, directly after the line
                ' levels.
                sSQL &= encoder.getNewSQLByte("SystemReportPreTime", 645, 212, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemReportToneTime", 646, 213, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemReportQuiteTime", 647, 214, oDataRow)
                sSQL &= encoder.getNewSQLByte("SystemReportBetweenTime", 648, 215, oDataRow)

                'Report
                sSQL &= encoder.getNewSQLByte("ReportPrimaryPhoneStartHour", 708, 113, oDataRow)
                ' Report settings run from 708 to 718 with indexes 113 to 123, so each index is
                ' its offset minus 595. For example, ReportMode at 712 gets 117.
                sSQL &= encoder.getNewSQLByte("ReportPrimaryPhoneStopHour", 709, 114, oDataRow)
                sSQL &= encoder.getNewSQLByte("ReportSecondaryPhoneStartHour", 710, 115, oDataRow)
                sSQL &= encoder.getNewSQLByte("ReportSecondaryPhoneStopHour", 711, 116, oDataRow)
                sSQL &= encoder.getNewSQLByte("ReportMode", 712, 117, oDataRow)
                sSQL &= encoder.getNewSQLByte("ReportManualTest", 713, 118, oDataRow)
                sSQL &= encoder.getNewSQLByte("ReportAutoTest", 714, 119, oDataRow)
                sSQL &= encoder.getNewSQLByte("ReportMainsFailDelay", 715, 120, oDataRow)
                sSQL &= encoder.getNewSQLByte("ReportMainsFailRepeat", 716, 121, oDataRow)

                ' The two low-battery report bytes at 717 and 718 end the report run with indexes
                ' 122 and 123.
                sSQL &= encoder.getNewSQLByte("ReportLowBatteryMainUnit", 717, 122, oDataRow)
                sSQL &= encoder.getNewSQLByte("ReportLowBatteryDetectors", 718, 123, oDataRow)

                'Melody
                sSQL &= encoder.getNewSQLString("MelodyDoorbell1Tune", 729, 30, 66, oDataRow)

                ' Tunes sit 32 bytes apart at 729, 761, 793 and 825, and each is 30 bytes long, so
                ' the ring tune occupies 825 to 854.
                sSQL &= encoder.getNewSQLString("MelodyDoorbell2Tune", 761, 30, 67, oDataRow)

                sSQL &= encoder.getNewSQLString("MelodyDoorbell3Tune", 793, 30, 68, oDataRow)

                sSQL &= encoder.getNewSQLString("MelodyRingTune", 825, 30, 69, oDataRow)

                ' Each tempo is the byte just before its tune: 728 before 729, 760 before 761, and
                ' so on. Tempo indexes 62 to 65 come before tune indexes 66 to 69 even though the
                ' tempos are added after the tunes.
                sSQL &= encoder.getNewSQLByte("MelodyDoorbell1Tempo", 728, 62, oDataRow)
                sSQL &= encoder.getNewSQLByte("MelodyDoorbell2Tempo", 760, 63, oDataRow)
                sSQL &= encoder.getNewSQLByte("MelodyDoorbell3Tempo", 792, 64, oDataRow)
                sSQL &= encoder.getNewSQLByte("MelodyRingTempo", 824, 65, oDataRow)

                ' MelodyRingTempo is the last fragment here, so this removes the ", " after it.
                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                sSQLStatements.Add(sSQL)
            Else
                databaseUpdateFailed = True
            End If

            '-------------------------------------------------------------------------------
            'tblMedicalAlarmV4Cellular
            sTableName = "tblMedicalAlarmV4Cellular"
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then
                oDataRow = oDataTable.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                ' APN text fills 906-925, and the single-byte cellular settings follow at 926-934
                ' with item numbers 1-9.
                sSQL &= encoder.getNewSQLString("CellularAPN", 906, 20, 0, oDataRow)
                sSQL &= encoder.getNewSQLByte("CellularPollTime", 926, 1, oDataRow)
                sSQL &= encoder.getNewSQLByte("CellularMode", 927, 2, oDataRow)
                sSQL &= encoder.getNewSQLByte("CellularInLevel", 928, 3, oDataRow)
                sSQL &= encoder.getNewSQLByte("CellularInAttenuation", 929, 4, oDataRow)
                sSQL &= encoder.getNewSQLByte("CellularOutLevel", 930, 5, oDataRow)
                sSQL &= encoder.getNewSQLByte("CellularOutAttenuation", 931, 6, oDataRow)
                sSQL &= encoder.getNewSQLByte("CellularSidetoneGain", 932, 7, oDataRow)
                sSQL &= encoder.getNewSQLByte("CellularNetworkAMR", 933, 8, oDataRow)
                ' Offset 934 is the highest byte this method reads, so ProductData needs at least
                ' 935 bytes for every field here to be in range.
                sSQL &= encoder.getNewSQLByte("CellularNetworkRate", 934, 9, oDataRow)
                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                sSQLStatements.Add(sSQL)
            Else
                databaseUpdateFailed = True
            End If

            '-------------------------------------------------------------------------------
            'tblMedicalAlarmV4Timers
            sTableName = "tblMedicalAlarmV4Timers"
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then

                oDataRow = oDataTable.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                'System calls, test calls and pill reminder calls.
                For rowIndex = 0 To 3
                    ' System call indexes come from getSystemCallOption for the slot number and
                    ' field name, while the test call and pill reminder indexes below are
                    ' computed. For rowIndex 2, system call 3 reads 658 to 660.
                    sSQL &= encoder.getNewSQLByte("TimersSystemCall" & (rowIndex + 1).ToString & "Day", 652 + (rowIndex * 3), getSystemCallOption(rowIndex + 1, "Day"), oDataRow)
                    sSQL &= encoder.getNewSQLByte("TimersSystemCall" & (rowIndex + 1).ToString & "Hour", 653 + (rowIndex * 3), getSystemCallOption(rowIndex + 1, "Hour"), oDataRow)
                    sSQL &= encoder.getNewSQLByte("TimersSystemCall" & (rowIndex + 1).ToString & "Minute", 654 + (rowIndex * 3), getSystemCallOption(rowIndex + 1, "Minute"), oDataRow)
                    ' Test call slot n starts at 664 + 3(n-1). For rowIndex 3, test call 4 reads
                    ' 673 to 675 into indexes 242 to 244.
                    sSQL &= encoder.getNewSQLByte("TimersTestCall" & (rowIndex + 1).ToString & "Day", 664 + (rowIndex * 3), 233 + (rowIndex * 3), oDataRow)
                    sSQL &= encoder.getNewSQLByte("TimersTestCall" & (rowIndex + 1).ToString & "Hour", 665 + (rowIndex * 3), 234 + (rowIndex * 3), oDataRow)
                    sSQL &= encoder.getNewSQLByte("TimersTestCall" & (rowIndex + 1).ToString & "Minute", 666 + (rowIndex * 3), 235 + (rowIndex * 3), oDataRow)
                    ' Pill reminder slot n starts at 676 + 3(n-1). For rowIndex 3, pill reminder 4
                    ' reads 685 to 687 into indexes 254 to 256.
                    sSQL &= encoder.getNewSQLByte("TimersPillReminder" & (rowIndex + 1).ToString & "Day", 676 + (rowIndex * 3), 245 + (rowIndex * 3), oDataRow)
                    sSQL &= encoder.getNewSQLByte("TimersPillReminder" & (rowIndex + 1).ToString & "Hour", 677 + (rowIndex * 3), 246 + (rowIndex * 3), oDataRow)
                    sSQL &= encoder.getNewSQLByte("TimersPillReminder" & (rowIndex + 1).ToString & "Minute", 678 + (rowIndex * 3), 247 + (rowIndex * 3), oDataRow)
                Next

                ' These follow directly after the last pill reminder byte at 687.
                sSQL &= encoder.getNewSQLByte("TimersSystemRepeat", 688, 257, oDataRow)
                ' Index 258 is the largest fixed item number passed in this method, below the 260
                ' given to ResetItemsChanged.
                sSQL &= encoder.getNewSQLByte("TimersSystemInterval", 689, 258, oDataRow)

                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                sSQLStatements.Add(sSQL)
            Else
                databaseUpdateFailed = True
            End If

            '-------------------------------------------------------------------------------
            'tblMedicalAlarmV4Events
            sTableName = "tblMedicalAlarmV4Events"
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then
                oDataRow = oDataTable.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                'System Events
                sSQL &= encoder.getNewSQLByte("EventsActivate", 856, 16, oDataRow)
                ' Event bytes run from 856 to 885 in event and reports pairs, and each index is
                ' the offset minus 840. EventsActivate at 856 gets 16, and EventsInactivityReports
                ' at 885 gets 45.
                sSQL &= encoder.getNewSQLByte("EventsActivateReports", 857, 17, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsHelpAlarm", 858, 18, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsHelpAlarmReports", 859, 19, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsCallAlarm", 860, 20, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsCallAlarmReports", 861, 21, oDataRow)
                ' LATEST_VERSION is 22, which is the next item number in the 16 to 45 run used for
                ' events. Changing that constant would also move this item.
                sSQL &= encoder.getNewSQLByte("EventsAutoExclude", 862, LATEST_VERSION, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsAutoExcludeReports", 863, 23, oDataRow)

                ' LATEST_VERSION_CELLULAR is 24, which keeps the event item numbers consecutive
                ' here as well.
                sSQL &= encoder.getNewSQLByte("EventsTrouble", 864, LATEST_VERSION_CELLULAR, oDataRow)
                ' From here the offset-minus-840 rule continues with literal indexes. For example,
                ' EventsLowBattery at 866 gets 26.
                sSQL &= encoder.getNewSQLByte("EventsTroubleReports", 865, 25, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsLowBattery", 866, 26, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsLowBatteryReports", 867, 27, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsMainsFail", 868, 28, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsMainsFailReports", 869, 29, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsLineFail", 870, 30, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsLineFailReports", 871, 31, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsPortFail", 872, 32, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsPortFailReports", 873, 33, oDataRow)

                sSQL &= encoder.getNewSQLByte("EventsPreAlarm", 874, 34, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsPreAlarmReports", 875, 35, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsExitDelay", 876, 36, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsExitDelayReports", 877, 37, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsArm", 878, 38, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsArmReports", 879, 39, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsPhoneReportFail", 880, 40, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsPhoneReportFailReports", 881, 41, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsSupervision", 882, 42, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsSupervisionReports", 883, 43, oDataRow)
                sSQL &= encoder.getNewSQLByte("EventsInactivity", 884, 44, oDataRow)
                ' The events block ends at 885, and the daylight saving bytes follow at 886.
                sSQL &= encoder.getNewSQLByte("EventsInactivityReports", 885, 45, oDataRow)
                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                sSQLStatements.Add(sSQL)
            Else
                databaseUpdateFailed = True
            End If

            '-------------------------------------------------------------------------------
            'tblMedicalAlarmV4Preferences
            sTableName = "tblMedicalAlarmV4Preferences"
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then
                oDataRow = oDataTable.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                ' The first four preference bytes, 612 to 615, take indexes 70 to 73 in order.
                sSQL &= encoder.getNewSQLByte("PreferencesUnitButtons", 612, 70, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesUnitButtonsChannel", 613, 71, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesExitTime", 614, 72, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesPreAlarmTime", 615, 73, oDataRow)
                ' Item numbers here are not in offset order. Lockout at 616 uses 82, while
                ' Supervision at 617 uses 74.
                sSQL &= encoder.getNewSQLByte("PreferencesLockout", 616, 82, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesSupervision", 617, 74, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesInactivityTimer", 618, 75, oDataRow)
                ' After Supervision (617, index 74), InactivityTimer at 618 takes 75. The run then
                ' moves to 77 for PhonePriority at 619 and 78 for AnswerCall at 620.
                sSQL &= encoder.getNewSQLByte("PreferencesPhonePriority", 619, 77, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesAnswerCall", 620, 78, oDataRow)
                ' Eight pendant flags share byte 621 and are told apart by the 0-7 argument. Byte
                ' 622 carries the devices. Byte 623 holds inputs 1-4 at 0-3 and the main unit at
                ' 4.
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant1", 621, 0, 84, oDataRow)
                ' Each pendant flag's index is 84 plus its bit number, so bit 7 of 621 gets 91.
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant2", 621, 1, 85, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant3", 621, 2, 86, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant4", 621, 3, 87, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant5", 621, 4, 88, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant6", 621, 5, 89, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant7", 621, 6, 90, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant8", 621, 7, 91, oDataRow)
                ' Device flags use bit n of 622 with index 92 + n, continuing straight on from the
                ' pendant indexes.
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice1", 622, 0, 92, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice2", 622, 1, 93, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice3", 622, 2, 94, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice4", 622, 3, 95, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice5", 622, 4, 96, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice6", 622, 5, 97, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice7", 622, 6, 98, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice8", 622, 7, 99, oDataRow)
                ' Input flags use bits 0 to 3 of 623 with indexes 100 to 103. Bits 5 to 7 of 623
                ' are not read here.
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackInput1", 623, 0, 100, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackInput2", 623, 1, 101, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackInput3", 623, 2, 102, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackInput4", 623, 3, 103, oDataRow)
                sSQL &= encoder.getNewSQLBoolean("PreferencesCallbackMainUnit", 623, 4, 104, oDataRow)
                ' PABX tones at 624 take index 83, the number after Lockout's 82. The next three
                ' bytes, 625 to 627, go back to indexes 79 to 81.
                sSQL &= encoder.getNewSQLByte("PreferencesPABXTones", 624, 83, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesPhoneRings", 625, 79, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesCountryDial", 626, 80, oDataRow)
                sSQL &= encoder.getNewSQLByte("PreferencesRemoteAccess", 627, 81, oDataRow)
                ' The baud rate at 628 with index 105 is the last preference byte. The system
                ' settings in the main table start at 632.
                sSQL &= encoder.getNewSQLByte("PreferencesRS232BaudRate", 628, 105, oDataRow)
                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                sSQLStatements.Add(sSQL)
            Else
                databaseUpdateFailed = True
            End If

            '-------------------------------------------------------------------------------
            'tblMedicalAlarmV4Radio
            sTableName = "tblMedicalAlarmV4Radio"
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then
                oDataRow = oDataTable.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                'Radio 1 - 8.  ID Code and Device Type.
                For rowIndex = 1 To 8
                    'ID Codes
                    sColumn = "RadioKey" & CStr(rowIndex) & "IDCode"
                    ' Each ID code is 2 bytes read as hex text. For rowIndex 3 the key ID is at
                    ' 412 + 4 = 416, and the detector ID is at 428 + 4 = 432.
                    sValue = DataConversion.getHexString(ProductData, 412 + ((rowIndex - 1) * 2), 2)
                    ' An all-zero ID code is stored as an empty string, not as "0000".
                    If sValue = "0000" Then sValue = ""
                    ' CheckString compares against the stored value looked up by column name, and
                    ' its result is quoted before being placed in the literal. Key indexes run
                    ' from 139 to 146.
                    sSQL &= sColumn & " = '" & QuoteSQLText(CheckData.CheckString(sValue, oDataRow.Item(sColumn), 139 + rowIndex - 1)) & "', "
                    sColumn = "RadioDetector" & CStr(rowIndex) & "IDCode"
                    ' Detector IDs sit straight after the key IDs: key 8 ends at 427 and detector
                    ' 1 starts at 428. Their indexes run from 163 to 170.
                    sValue = DataConversion.getHexString(ProductData, 428 + ((rowIndex - 1) * 2), 2)
                    If sValue = "0000" Then sValue = ""
                    sSQL &= sColumn & " = '" & QuoteSQLText(CheckData.CheckString(sValue, oDataRow.Item(sColumn), 163 + rowIndex - 1)) & "', "
                    ' Key types are at 444 to 451, directly after the detector IDs end at 443, and
                    ' detector types follow at 452 to 459. For rowIndex 8 the key type is at 451
                    ' with index 162.
                    sSQL &= encoder.getNewSQLByte("RadioKey" & CStr(rowIndex) & "Type", 444 + rowIndex - 1, 155 + rowIndex - 1, oDataRow)
                    sSQL &= encoder.getNewSQLByte("RadioDetector" & CStr(rowIndex) & "Type", 452 + rowIndex - 1, 179 + rowIndex - 1, oDataRow)
                    ' Options follow the types. Key options are at 460 to 467 with indexes 147 to
                    ' 154, and detector options at 468 to 475 with indexes 171 to 178, so the
                    ' radio block ends at 475.
                    sSQL &= encoder.getNewSQLByte("RadioKey" & CStr(rowIndex) & "Option", 460 + rowIndex - 1, 147 + rowIndex - 1, oDataRow)
                    sSQL &= encoder.getNewSQLByte("RadioDetector" & CStr(rowIndex) & "Option", 468 + rowIndex - 1, 171 + rowIndex - 1, oDataRow)
                Next
                ' With eight devices and six fragments each, this trims the separator after
                ' RadioDetector8Option.
                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                sSQLStatements.Add(sSQL)
            Else
                databaseUpdateFailed = True
            End If

            '-------------------------------------------------------------------------------
            'tblMedicalAlarmV4DaylightSaving
            sTableName = "tblMedicalAlarmV4DaylightSaving"
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID
            If clsDatabase.FillDataTable(oDataTable, sSQL) Then
                oDataRow = oDataTable.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                'Daylight Saving
                sSQL &= encoder.getNewSQLByte("DaylightSavingBeginOrdinal", 886, 10, oDataRow)
                ' Begin ordinal, day and month are bytes 886 to 888, and the end values are 889 to
                ' 891. Each index equals the offset minus 876, so EndOrdinal at 889 gets 13.
                sSQL &= encoder.getNewSQLByte("DaylightSavingEndOrdinal", 889, 13, oDataRow)
                ' The month calls pass 1 as the second argument, which selects a different
                ' getNewSQLByte overload. The next two numbers, 888 and 12, fit the begin month's
                ' place after the ordinal at 886 and the day at 887.
                sSQL &= encoder.getNewSQLByte("DaylightSavingBeginMonth", 1, 888, 12, oDataRow)
                ' The end month likewise passes 891 and 15, following the end day at 890 with
                ' index 14.
                sSQL &= encoder.getNewSQLByte("DaylightSavingEndMonth", 1, 891, 15, oDataRow)
                sSQL &= encoder.getNewSQLByte("DaylightSavingBeginDay", 887, 11, oDataRow)
                sSQL &= encoder.getNewSQLByte("DaylightSavingEndDay", 890, 14, oDataRow)

                sSQL = sSQL.Remove(sSQL.Length - 2) & " WHERE CustomerID = " & sCustomerID
                sSQLStatements.Add(sSQL)
            Else
                ' This is the last table read, so by now every section has either queued its
                ' UPDATE or set the flag.
                databaseUpdateFailed = True
            End If

            ' This runs even when some SELECTs above failed, so every table whose row was found is
            ' still updated. The failure flag only decides whether a message is shown afterwards.
            If Not clsDatabase.ExecuteSQLUpdateStatement(sSQLStatements) Then databaseUpdateFailed = True

            ' The message is shown at most once, however many tables failed and whether the
            ' failure came from a fill or the batch.
            If databaseUpdateFailed Then
                ' The message names no table, so a missing row and a failed batch look the same to
                ' the user.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            ' An exception anywhere before the batch call means none of the collected statements
            ' run. That includes Rows(0) on a table with no row for this customer. The error is
            ' shown and not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull. Otherwise it doubles every single quote so
    ''' the text can sit inside a '...' SQL literal. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function QuoteSQLText(ByVal value As Object) As String
        ' Checking Nothing and DBNull first means CStr only receives a real value, so a Nothing or
        ' DBNull coming back from CheckString becomes the empty literal '' in the UPDATE.
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        ' Only single quotes are changed; every other character passes into the literal as it is.
        Return CStr(value).Replace("'", "''")
    End Function
End Class
