' Decodes a device configuration byte array and writes it into the customer's rows in
' tblMediMinder2 and tblMediMinder2Radio. For each table the stored row is read first. An UPDATE
' statement is then built column by column, with each fragment pairing an offset in ProductData
' with the stored value and a numbered change slot in CheckData; those slots are reset before
' decoding starts. The main table gives two statements, one for settings and one for timers, and
' the radio table gives one. All queued statements are run by one ExecuteSQLUpdateStatement call.
' Failures are shown in message boxes rather than returned.
Option Strict Off
Option Explicit On

Partial Public Class clsMediMinder2
    Implements ILorroTix

    ''' <summary>
    ''' Decoding and writing are kept apart: values are pulled from ProductData and compared against
    ''' the current row while SQL text is built, and nothing reaches the database until the final
    ''' batch call. The fixed offsets used here run up to 941, for Cellular3GBand.
    ''' </summary>
    Private Sub DecodeProgramDataV14(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        '---------------------------------------------------------------------------
        '	Decode product data
        '
        '---------------------------------------------------------------------------
        Dim sSQL As String

        ' One DataTable serves both SELECT queries, so dr always refers to row 0 of whichever
        ' table was queried last.
        Dim dt As New DataTable
        Dim dr As DataRow

        Dim iIndex As Integer
        Dim sValue As String
        Dim sColumnName As String

        ' Collects every UPDATE so the whole decode is written in a single call after all fields
        ' have been processed.
        Dim arrSQLEntries As New List(Of String) '---used to hold list of SQL statements---


        '---variables used when accessing the database---
        Dim sTableName As String
        ' The ID is appended unquoted to every WHERE clause, so each SELECT and UPDATE is limited
        ' to this customer's rows.
        Dim sCustomerID As String

        '---create SQL encoder---
        Dim DBSQL As New SLSQLEncoder(ProductData)

        '---reset on the change array---
        CheckData.ResetItemsChanged(193)

        '********************************************************
        '*** Decode and encode the system product information ***
        '********************************************************

        sCustomerID = CustomerProductDetails.CustomerID.ToString

        ' Set by a failed SELECT or a failed batch update. A failed SELECT for one table does not
        ' stop the other table's statement from being queued and executed.
        Dim bError As Boolean

        ' An exception skips every remaining step, including the batch update, so nothing queued
        ' so far is written.
        Try

            '***********************************************************
            '*** Decode and encode alarm system configuration product ***
            '***********************************************************

            sTableName = "tblMediMinder2"
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID

            If clsDatabase.FillDataTable(dt, sSQL) Then

                ' Only the first row is used. If the query succeeds but returns no rows, Rows(0)
                ' throws and the Catch below reports it.
                dr = dt.Rows(0)

                ' Each getNewSQL helper takes the column name, a byte offset into ProductData, a
                ' change slot number and the row. It returns a "column = value, " fragment in the
                ' same form as the hand-built phone lines below, whose trailing comma and space
                ' are trimmed once the list ends.
                sSQL = "UPDATE " & sTableName & " SET "

                sSQL &= DBSQL.getNewSQLByte("Input1", 472, 31, dr)
                sSQL &= DBSQL.getNewSQLByte("Input2", 473, 32, dr)

                sSQL &= DBSQL.getNewSQLByte("Output1", 492, 33, dr)
                sSQL &= DBSQL.getNewSQLByte("Output2", 493, 34, dr)
                sSQL &= DBSQL.getNewSQLByte("Output3", 494, 35, dr)
                sSQL &= DBSQL.getNewSQLByte("OutputRadio", 495, 36, dr)

                '---phone database table: version 2---
                sSQL &= DBSQL.getNewSQLString("ClientAccountNumber", 60, 4, 64, dr)
                '---01 Oct 2005 Changed to 30---
                sSQL &= "PhoneNumber1 = '" & CheckData.CheckString((DataConversion.getAsciiPhoneNoString(ProductData, 64, 30)), dr("PhoneNumber1"), 65).Replace("'", "''") & "', "
                '---01 Oct 2005 Changed to 30---
                sSQL &= "PhoneNumber2 = '" & CheckData.CheckString((DataConversion.getAsciiPhoneNoString(ProductData, 94, 30)), dr("PhoneNumber2"), 66).Replace("'", "''") & "', "
                '---01 Oct 2005 Changed to 30---
                sSQL &= "PhoneNumber3 = '" & CheckData.CheckString((DataConversion.getAsciiPhoneNoString(ProductData, MAX_PACKET_DATA_LENGTH, 30)), dr("PhoneNumber3"), 67).Replace("'", "''") & "', "
                '---01 Oct 2005 Changed to 30---
                sSQL &= "PhoneNumber4 = '" & CheckData.CheckString((DataConversion.getAsciiPhoneNoString(ProductData, 154, 30)), dr("PhoneNumber4"), 68).Replace("'", "''") & "', "

                ' Each server uses 48 bytes: a 43-byte URL followed by a 5-byte ASCII port. So
                ' Server2URL starts at 184 + 48 = 232, and its port at 232 + 43 = 275.
                sSQL &= DBSQL.getNewSQLString("Server1URL", 184, 43, 143, dr)
                sSQL &= DBSQL.getNewSQLIntegerAscii("Server1PortNumber", 227, 5, 147, dr)

                sSQL &= DBSQL.getNewSQLString("Server2URL", 232, 43, 144, dr)
                sSQL &= DBSQL.getNewSQLIntegerAscii("Server2PortNumber", 275, 5, 148, dr)

                sSQL &= DBSQL.getNewSQLString("Server3URL", 280, 43, 145, dr)
                sSQL &= DBSQL.getNewSQLIntegerAscii("Server3PortNumber", 323, 5, 149, dr)

                sSQL &= DBSQL.getNewSQLString("Server4URL", 328, 43, 146, dr)
                sSQL &= DBSQL.getNewSQLIntegerAscii("Server4PortNumber", 371, 5, 150, dr)

                '---table version: 8---
                sSQL &= DBSQL.getNewSQLString("CellularSIMAPN", 800, 32, 0, dr)
                ' These strings sit end to end. The 32-byte APN ends at 831, the user name fills
                ' 832 to 879 and the password 880 to 911, ahead of the 16-byte band string at 912.
                sSQL &= DBSQL.getNewSQLString("CellularNetworkUser", 832, 48, 4, dr)
                sSQL &= DBSQL.getNewSQLString("CellularNetworkPassword", 880, 32, 5, dr)

                ' -- Table Version: 13 --
                sSQL &= DBSQL.getNewSQLString("Cellular4GBand", 912, 16, 6, dr)


                ' Single-byte cellular settings follow at 932 to 939, one byte per column, with
                ' slots 8 to 15 in the same order.
                sSQL &= DBSQL.getNewSQLByte("CellularPollTime", 932, 8, dr)
                sSQL &= DBSQL.getNewSQLByte("CellularMode", 933, 9, dr)
                sSQL &= DBSQL.getNewSQLByte("CellularTransmitLevel", 934, 10, dr)
                sSQL &= DBSQL.getNewSQLByte("CellularReceiveLevel", 935, 11, dr)
                sSQL &= DBSQL.getNewSQLByte("CellularSidetoneGain", 936, 12, dr)
                sSQL &= DBSQL.getNewSQLByte("CellularNoiseSuppression", 937, 13, dr)
                sSQL &= DBSQL.getNewSQLByte("CellularEchoCanceller", 938, 14, dr)
                sSQL &= DBSQL.getNewSQLByte("CellularNetworkAMR", 939, 15, dr)
                ' Byte 940 is a bit field. The third argument picks the bit, 0 through 7, so eight
                ' rate flags each map one bit of that byte to their own column; for example, bit 5
                ' goes to GSM_AMR_WB.
                sSQL &= DBSQL.getNewSQLBoolean("CellularNetworkRateGSM_FR", 940, 0, 16, dr)
                sSQL &= DBSQL.getNewSQLBoolean("CellularNetworkRateGSM_EFR", 940, 1, 17, dr)
                sSQL &= DBSQL.getNewSQLBoolean("CellularNetworkRateGSM_HR", 940, 2, 18, dr)
                sSQL &= DBSQL.getNewSQLBoolean("CellularNetworkRateAMR_FR", 940, 3, 19, dr)
                sSQL &= DBSQL.getNewSQLBoolean("CellularNetworkRateAMR_HR", 940, 4, 20, dr)
                sSQL &= DBSQL.getNewSQLBoolean("CellularNetworkRateGSM_AMR_WB", 940, 5, 21, dr)
                sSQL &= DBSQL.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_NB", 940, 6, 22, dr)
                sSQL &= DBSQL.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_WB", 940, 7, 23, dr)

                ' -- Table Version: 13 --
                sSQL &= DBSQL.getNewSQLByte("Cellular3GBand", 941, 24, dr)

                '---radio & options database table- only a version 2 field included to make the column created to suit the reply XML apps---
                sSQL &= DBSQL.getNewSQLByte("PreferencesUnitButtonsFunction", 512, 45, dr)
                ' Preference bytes 512 to 530 map in order to slots 45 to 63. Each slot is the
                ' offset minus 467, so 520 gives 53.
                sSQL &= DBSQL.getNewSQLByte("PreferencesUnitButtonsChannel", 513, 46, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesExitTime", 514, 47, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesPreAlarmTime", 515, 48, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesLockout", 516, 49, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesSupervision", 517, 50, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesInactivityTimer", 518, 51, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesInactivityRestore", 519, 52, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesQuite", 520, 53, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesPhonePriority", 521, 54, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesAnswerCall", 522, 55, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesCallbackMainUnit", 523, 56, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesCallbackPendant", 524, 57, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesCallbackDetector", 525, 58, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesCallbackInput", 526, 59, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesPABXTones", 527, 60, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesPhoneRings", 528, 61, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesCountryDial", 529, 62, dr)
                sSQL &= DBSQL.getNewSQLByte("PreferencesRemoteAccess", 530, 63, dr)

                ' System bytes 552 to 563 map in order to slots 151 to 162, each slot being the
                ' offset minus 401.
                sSQL &= DBSQL.getNewSQLByte("SystemLightDim", 552, 151, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemListenPin", 553, 152, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemMicrophoneSensitivity", 554, 153, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemSpeakerVolume", 555, 154, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemTransmitLevel", 556, 155, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemReceiveLevel", 557, 156, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemRS232BaudRate", 558, 157, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemReportPreTime", 559, 158, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemReportToneTime", 560, 159, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemReportQuiteTime", 561, 160, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemReportBetweenTime", 562, 161, dr)
                sSQL &= DBSQL.getNewSQLByte("SystemRadioRepeater", 563, 162, dr)

                '---unit edit database table: vesion 2 fields---
                sSQL &= DBSQL.getNewSQLByte("DaylightSavingBeginOrdinal", 780, 25, dr)
                ' Begin values sit at 780 to 782 as ordinal, day and month, and end values at 783
                ' to 785 in the same order. The columns are listed in another order, which does
                ' not change an UPDATE SET list.
                sSQL &= DBSQL.getNewSQLByte("DaylightSavingEndOrdinal", 783, 28, dr)
                sSQL &= DBSQL.getNewSQLByte("DaylightSavingBeginMonth", 782, 27, dr)
                sSQL &= DBSQL.getNewSQLByte("DaylightSavingEndMonth", 785, 30, dr)
                sSQL &= DBSQL.getNewSQLByte("DaylightSavingBeginDay", 781, 26, dr)
                sSQL &= DBSQL.getNewSQLByte("DaylightSavingEndDay", 784, 29, dr)

                '-------------------------------------------
                '---Report properties- only 1 version---
                sSQL &= DBSQL.getNewSQLByte("ReportMode", 632, 69, dr)
                ' Report bytes 632 to 640 map to slots 69 to 77, one byte per column, before the
                ' flag bytes at 641 and 644.
                sSQL &= DBSQL.getNewSQLByte("ReportManualTest", 633, 70, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportRestore", 634, 71, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportOpenClose", 635, 72, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportMainsFailDelay", 636, 73, dr)
                '---General name change to remove channel reference---
                sSQL &= DBSQL.getNewSQLByte("ReportMainsFailRepeat", 637, 74, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportLowBatteryMainUnit", 638, 75, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportLowBatteryDetectors", 639, 76, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportRS232Tx", 640, 77, dr)
                ' Byte 641 holds RS232 format flags in bits 0, 1, 2 and 7; bits 3 to 6 are not
                ' read here.
                sSQL &= DBSQL.getNewSQLBoolean("ReportRS232TxZenritroIncludeAddressByte", 641, 0, 80, dr)
                ' -- include protocol string flag --
                sSQL &= DBSQL.getNewSQLBoolean("ReportRS232TxZenritroHeader", 641, 1, 79, dr)
                sSQL &= DBSQL.getNewSQLBoolean("ReportRS232TxZenritroIncludeTimeStamp", 641, 2, 81, dr)
                sSQL &= DBSQL.getNewSQLBoolean("ReportRS232TxZenritroAsciiFormat", 641, 7, 82, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportRS232TxPoll", 642, 83, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportSMSTx", 643, 84, dr)
                ' Byte 644 holds SMS format flags in the same bit positions as byte 641: 0, 1, 2
                ' and 7.
                sSQL &= DBSQL.getNewSQLBoolean("ReportSMSTxZenritroIncludeAccountByte", 644, 0, 87, dr)
                ' -- include protocol string --
                sSQL &= DBSQL.getNewSQLBoolean("ReportSMSTxZenritroIncludeZenritroProtocolString", 644, 1, 89, dr)
                sSQL &= DBSQL.getNewSQLBoolean("ReportSMSTxZenritroIncludeTimeStamp", 644, 2, 88, dr)
                sSQL &= DBSQL.getNewSQLBoolean("ReportSMSTxZenritroIncludeText", 644, 7, 90, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportSMSTxPoll", 645, 91, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportSMSResponse", 646, 92, dr)
                sSQL &= DBSQL.getNewSQLByte("ReportCSVIPAuthentication", 647, 93, dr)

                ' Each melody block starts 32 bytes after the one before: 652, 684, 716 and 748.
                ' Each holds a tempo byte, then a 30-byte tune string starting one byte later.
                sSQL &= DBSQL.getNewSQLString("MelodyDoorbell1Tune", 653, 30, 41, dr)
                sSQL &= DBSQL.getNewSQLString("MelodyDoorbell2Tune", 685, 30, 42, dr)
                sSQL &= DBSQL.getNewSQLString("MelodyDoorbell3Tune", 717, 30, 43, dr)
                sSQL &= DBSQL.getNewSQLString("MelodyRingTune", 749, 30, 44, dr)

                sSQL &= DBSQL.getNewSQLByte("MelodyDoorbell1Tempo", 652, 37, dr)
                sSQL &= DBSQL.getNewSQLByte("MelodyDoorbell2Tempo", 684, 38, dr)
                sSQL &= DBSQL.getNewSQLByte("MelodyDoorbell3Tempo", 716, 39, dr)
                sSQL &= DBSQL.getNewSQLByte("MelodyRingTempo", 748, 40, dr)

                '---remove last 2 characters i.e.= comma + a space---
                sSQL = sSQL.Remove(sSQL.Length - 2)
                sSQL &= " WHERE CustomerID = " & sCustomerID
                ' System settings become the first queued statement. The timer statement that
                ' follows reuses the same dr, since both come from tblMediMinder2.
                arrSQLEntries.Add(sSQL)
                '---End of the alarm system product---

                '---Start of the Timers Product---

                '---timers database table- only 1 version---
                sSQL = "UPDATE " & sTableName & " SET "

                ' Timer bytes run from 572 to 592. The repeat, interval and away-mode bytes at 584
                ' to 586 sit between the fourth system call and the test call, although they are
                ' listed last here.
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCallDay", 572, 164, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCallHour", 573, 165, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCallMinute", 574, 166, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall2Day", 575, 167, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall2Hour", 576, 169, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall2Minute", 577, 170, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall3Day", 578, 172, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall3Hour", 579, 173, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall3Minute", 580, 174, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall4Day", 581, 176, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall4Hour", 582, 177, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCall4Minute", 583, 178, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersTestCallDay", 587, 182, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersTestCallHour", 588, 184, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersTestCallMinute", 589, 185, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersOverdueDay", 590, 186, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersOverdueHour", 591, 188, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersOverdueMinute", 592, 189, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCallRepeat", 584, 179, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCallInterval", 585, 180, dr)
                sSQL &= DBSQL.getNewSQLByte("TimersSystemCallAwayMode", 586, 181, dr)


                '---remove last 2 characters i.e.= comma + a space---
                sSQL = sSQL.Remove(sSQL.Length - 2)
                sSQL &= " WHERE CustomerID = " & sCustomerID

                '---add in SQL statement on list ready for updating---
                arrSQLEntries.Add(sSQL)

            Else

                ' With no row, neither main-table statement is queued, but processing still moves
                ' on to the radio table.
                bError = True

            End If

            '---End of the timers product---


            '*************************************************************
            '*** Decode and encode the radio transmitter product *********
            '*************************************************************

            '---detector & keys radio database table: version 2---
            sTableName = "tblMediMinder2Radio"

            ' This query reuses dt, and dr is reassigned from its result before any radio column
            ' is compared.
            sSQL = "SELECT * from " & sTableName & " WHERE CustomerID = " & sCustomerID

            If clsDatabase.FillDataTable(dt, sSQL) Then

                dr = dt.Rows(0)
                sSQL = "UPDATE " & sTableName & " SET "

                ' Eight keys and eight detectors are handled. Each pass adds six columns, so the
                ' statement carries 48 assignments.
                For iIndex = 1 To 8
                    sColumnName = "RadioKey" & iIndex & "IDCode"
                    ' Key IDs are four bytes each, starting at 376, and are read as an 8-character
                    ' hex string. For iIndex 3 the offset is 376 + 2 * 4 = 384 and the change slot
                    ' is 95 + 2 = 97.
                    sValue = DataConversion.getHexString(ProductData, 376 + ((iIndex - 1) * 4), 4)

                    ' An all-zero ID is written as an empty string, so the column is left blank
                    ' rather than holding zeros.
                    If sValue = "00000000" Then
                        sValue = ""
                    End If

                    ' Apostrophes are doubled so the value stays inside its quoted SQL literal.
                    ' Key IDs use slots 95 to 102.
                    sSQL &= sColumnName & " = '" & CheckData.CheckString(sValue, dr(sColumnName), 95 + iIndex - 1).Replace("'", "''") & "', "

                    sColumnName = "RadioDetector" & iIndex & "IDCode"
                    ' Detector IDs follow the key IDs at 408, four bytes each, using slots 119 to
                    ' 126 and the same all-zero rule.
                    sValue = DataConversion.getHexString(ProductData, 408 + ((iIndex - 1) * 4), 4)

                    If sValue = "00000000" Then
                        sValue = ""
                    End If

                    sSQL &= sColumnName & " = '" & CheckData.CheckString(sValue, dr(sColumnName), 119 + iIndex - 1).Replace("'", "''") & "', "

                    '---new key and detector types, new option---
                    sSQL &= DBSQL.getNewSQLByte("RadioKey" & iIndex & "Type", 440 + iIndex - 1, 111 + iIndex - 1, dr)
                    ' Types and options take one byte per device: key types at 440 to 447,
                    ' detector types at 448 to 455, key options at 456 to 463 and detector options
                    ' at 464 to 471. Together with the IDs, offsets 376 to 471 are used without
                    ' overlap.
                    sSQL &= DBSQL.getNewSQLByte("RadioDetector" & iIndex & "Type", 448 + iIndex - 1, 135 + iIndex - 1, dr)
                    sSQL &= DBSQL.getNewSQLByte("RadioKey" & iIndex & "Option", 456 + iIndex - 1, 103 + iIndex - 1, dr)
                    sSQL &= DBSQL.getNewSQLByte("RadioDetector" & iIndex & "Option", 464 + iIndex - 1, 127 + iIndex - 1, dr)

                Next

                '---remove last 2 characters i.e.= comma + a space---
                sSQL = sSQL.Remove(sSQL.Length - 2)
                ' The radio statement is queued last, after any main-table statements.
                sSQL &= " WHERE CustomerID = " & sCustomerID

                '---add in SQL statement on list ready for updating---
                arrSQLEntries.Add(sSQL)

            Else

                ' A missing radio row only skips this statement; any main-table statements already
                ' queued are still executed.
                bError = True

            End If

            '*************************************************************
            '*** Update database from the array list of SQL statements ***
            '*************************************************************

            If Not (clsDatabase.ExecuteSQLUpdateStatement(arrSQLEntries)) Then

                ' The whole list goes to the database in one call, and a False result marks the
                ' update as failed.
                bError = True

            End If

            ' One message covers every failure path: either SELECT failing or the batch update
            ' returning False.
            If bError Then

                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")

            End If

        Catch ex As Exception

            ' The exception is shown with its own message and not rethrown, so failures reach the
            ' user only through message boxes.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

        End Try

    End Sub

End Class
