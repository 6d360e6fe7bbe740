' Decodes raw byte buffers read from a MediMinder2 unit into SQL statements that update the
' customer's rows in the tblMediMinder2 tables. Program data is compared against the current table
' row: each field goes through an SQLEncoder or CheckData helper with a change-tracking index, and
' the UPDATE statements are queued and run together. Status data is unpacked from little-endian
' 32-bit values and bit-packed flag bytes into a single UPDATE. Event history arrives in one of
' three forms: a polled list of small byte arrays, a block of 16-byte records, or one text event
' per call. Each form first clears both history tables for the customer and then inserts numbered
' rows.
Partial Public Class clsMediMinder2
    Implements ILorroTix 'interface for all Zenritro products

#Region "Constants"
#End Region

#Region "Decode Program Data"


    ''' <summary>
    ''' Builds two UPDATEs for tblMediMinder2 and one for tblMediMinder2Radio from a single program
    ''' buffer, then runs them all in one call. Each table is read first so that every new value can
    ''' be checked against the stored one. Any failure to read or execute sets dbErrorFlag, which
    ''' leads to one message at the end. Exceptions are shown to the user and not rethrown.
    ''' </summary>
    Private Sub DecodeProgramDataV16(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim strSQL As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim intLoop As Integer
        Dim strValue As String
        Dim strColumnName As String
        Dim strSQLList As New List(Of String)
        Dim strCustomerID As String
        Dim strTableName As String
        ' The encoder is given the buffer once. Each later call names a column, a byte offset into
        ' that buffer and a change-tracking index, and passes the current row dr for comparison.
        Dim bytSQL As New SLSQLEncoder(ProductData)
        Dim dbErrorFlag As Boolean
        ' The change-tracking indices passed below run from 0 to 192.
        CheckData.ResetItemsChanged(193)
        ' The customer ID is placed directly into every WHERE clause as a number, without quotes.
        strCustomerID = CustomerProductDetails.CustomerID.ToString
        Try
            'do the database updates
            strTableName = "tblMediMinder2"
            strSQL = "SELECT * from " & strTableName & " WHERE CustomerID = " & strCustomerID
            ' A false return only sets the flag; the radio table below is still read and updated.
            If clsDatabase.FillDataTable(dt, strSQL) Then 'get current data for comparision
                ' If the query returns no row, Rows(0) throws and the Catch reports it, so none of
                ' the queued statements from this method run.
                dr = dt.Rows(0)
                'read the data array and save it to the datatable
                strSQL = "UPDATE " & strTableName & " SET "
                ' Inputs are at bytes 452-453 and outputs at 460-463, with change indices 31-36 in
                ' the same order.
                strSQL += bytSQL.getNewSQLByte("Input1", 452, 31, dr)
                strSQL += bytSQL.getNewSQLByte("Input2", 453, 32, dr)
                strSQL += bytSQL.getNewSQLByte("Output1", 460, 33, dr)
                strSQL += bytSQL.getNewSQLByte("Output2", 461, 34, dr)
                strSQL += bytSQL.getNewSQLByte("Output3", 462, 35, dr)
                strSQL += bytSQL.getNewSQLByte("OutputRadio", 463, 36, dr)
                ' The account number is a 40-byte string starting at offset 4, so it ends just
                ' before the first phone slot at 44.
                strSQL += bytSQL.getNewSQLString("ClientAccountNumber", 40, 4, 64, dr)

                ' Phone numbers are built inline instead of through the encoder. Each number is a
                ' 30-byte slot (44, 74, 104, 134) checked with change index 65-68. The result is
                ' written as a quoted literal with apostrophes doubled.
                strSQL &= "PhoneNumber1 = '" & Replace(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 44, 30), CType(dr("PhoneNumber1"), String), 65), "'", "''") & "', "
                strSQL &= "PhoneNumber2 = '" & Replace(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 74, 30), CType(dr("PhoneNumber2"), String), 66), "'", "''") & "', "
                strSQL &= "PhoneNumber3 = '" & Replace(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 104, 30), CType(dr("PhoneNumber3"), String), 67), "'", "''") & "', "
                strSQL &= "PhoneNumber4 = '" & Replace(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 134, 30), CType(dr("PhoneNumber4"), String), 68), "'", "''") & "', "

                ' Each server block is 48 bytes: a 43-byte URL followed by a 5-digit ASCII port.
                ' Server 1 therefore spans 164-211, and server 2 starts at 212.
                strSQL += bytSQL.getNewSQLString("Server1URL", 164, 43, 143, dr)
                strSQL += bytSQL.getNewSQLIntegerAscii("Server1PortNumber", 207, 5, 147, dr)
                strSQL += bytSQL.getNewSQLString("Server2URL", 212, 43, 144, dr)
                strSQL += bytSQL.getNewSQLIntegerAscii("Server2PortNumber", 255, 5, 148, dr)
                strSQL += bytSQL.getNewSQLString("Server3URL", 260, 43, 145, dr)
                strSQL += bytSQL.getNewSQLIntegerAscii("Server3PortNumber", 303, 5, 149, dr)
                strSQL += bytSQL.getNewSQLString("Server4URL", 308, 43, 146, dr)
                strSQL += bytSQL.getNewSQLIntegerAscii("Server4PortNumber", 351, 5, 150, dr)
                ' The cellular strings are packed back to back: APN 748 (32 bytes), SIM2 APN 780
                ' (32), user 812 (48), password 860 (32), band 892 (16). The SIM identities follow
                ' at 919 and 939.
                strSQL += bytSQL.getNewSQLString("CellularSIMAPN", 748, 32, 0, dr)
                strSQL += bytSQL.getNewSQLString("CellularSIMIdentity", 919, 20, 1, dr)
                strSQL += bytSQL.getNewSQLString("CellularSIM2APN", 780, 32, 2, dr)
                strSQL += bytSQL.getNewSQLString("CellularSIM2Identity", 939, 20, 3, dr)
                strSQL += bytSQL.getNewSQLString("CellularNetworkUser", 812, 48, 4, dr)
                strSQL += bytSQL.getNewSQLString("CellularNetworkPassword", 860, 32, 5, dr)
                strSQL += bytSQL.getNewSQLString("Cellular4GBand", 892, 16, 6, dr)
                ' The single-byte cellular settings occupy 908-916 and 918. Byte 917 is held for
                ' the flags below.
                strSQL += bytSQL.getNewSQLByte("CellularDailyReset", 908, 7, dr)
                strSQL += bytSQL.getNewSQLByte("CellularPollTime", 909, 8, dr)
                strSQL += bytSQL.getNewSQLByte("CellularMode", 910, 9, dr)
                strSQL += bytSQL.getNewSQLByte("CellularTransmitLevel", 911, 10, dr)
                strSQL += bytSQL.getNewSQLByte("CellularReceiveLevel", 912, 11, dr)
                strSQL += bytSQL.getNewSQLByte("CellularSidetoneGain", 913, 12, dr)
                strSQL += bytSQL.getNewSQLByte("CellularNoiseSuppression", 914, 13, dr)
                strSQL += bytSQL.getNewSQLByte("CellularEchoCanceller", 915, 14, dr)
                strSQL += bytSQL.getNewSQLByte("CellularNetworkAMR", 916, 15, dr)
                ' Byte 917 carries eight codec-rate flags. Bits 0-7 map in order to change indices
                ' 16-23.
                strSQL += bytSQL.getNewSQLBoolean("CellularNetworkRateGSM_FR", 917, 0, 16, dr)
                strSQL += bytSQL.getNewSQLBoolean("CellularNetworkRateGSM_EFR", 917, 1, 17, dr)
                strSQL += bytSQL.getNewSQLBoolean("CellularNetworkRateGSM_HR", 917, 2, 18, dr)
                strSQL += bytSQL.getNewSQLBoolean("CellularNetworkRateAMR_FR", 917, 3, 19, dr)
                strSQL += bytSQL.getNewSQLBoolean("CellularNetworkRateAMR_HR", 917, 4, 20, dr)
                strSQL += bytSQL.getNewSQLBoolean("CellularNetworkRateGSM_AMR_WB", 917, 5, 21, dr)
                strSQL += bytSQL.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_NB", 917, 6, 22, dr)
                strSQL += bytSQL.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_WB", 917, 7, 23, dr)
                strSQL += bytSQL.getNewSQLByte("Cellular3GBand", 918, 24, dr)
                ' The preference bytes run contiguously from 468 to 486, with change indices 45-63
                ' in step.
                strSQL += bytSQL.getNewSQLByte("PreferencesUnitButtonsFunction", 468, 45, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesUnitButtonsChannel", 469, 46, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesExitTime", 470, 47, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesPreAlarmTime", 471, 48, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesLockout", 472, 49, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesSupervision", 473, 50, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesInactivityTimer", 474, 51, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesInactivityRestore", 475, 52, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesQuite", 476, 53, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesPhonePriority", 477, 54, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesAnswerCall", 478, 55, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesCallbackMainUnit", 479, 56, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesCallbackPendant", 480, 57, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesCallbackDetector", 481, 58, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesCallbackInput", 482, 59, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesPABXTones", 483, 60, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesPhoneRings", 484, 61, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesCountryDial", 485, 62, dr)
                strSQL += bytSQL.getNewSQLByte("PreferencesRemoteAccess", 486, 63, dr)

                ' The system settings are bytes 500-511, with change indices 151-162.
                strSQL += bytSQL.getNewSQLByte("SystemLightDim", 500, 151, dr)
                strSQL += bytSQL.getNewSQLByte("SystemListenPin", 501, 152, dr)
                strSQL += bytSQL.getNewSQLByte("SystemMicrophoneSensitivity", 502, 153, dr)
                strSQL += bytSQL.getNewSQLByte("SystemSpeakerVolume", 503, 154, dr)
                strSQL += bytSQL.getNewSQLByte("SystemTransmitLevel", 504, 155, dr)
                strSQL += bytSQL.getNewSQLByte("SystemReceiveLevel", 505, 156, dr)
                strSQL += bytSQL.getNewSQLByte("SystemRS232BaudRate", 506, 157, dr)
                strSQL += bytSQL.getNewSQLByte("SystemReportPreTime", 507, 158, dr)
                strSQL += bytSQL.getNewSQLByte("SystemReportToneTime", 508, 159, dr)
                strSQL += bytSQL.getNewSQLByte("SystemReportQuiteTime", 509, 160, dr)
                strSQL += bytSQL.getNewSQLByte("SystemReportBetweenTime", 510, 161, dr)
                strSQL += bytSQL.getNewSQLByte("SystemRadioRepeater", 511, 162, dr)

                ' The daylight saving rules are two 3-byte groups in the order ordinal, day,
                ' month: begin at 740-742 and end at 743-745. The call order here does not follow
                ' the byte order.
                strSQL += bytSQL.getNewSQLByte("DaylightSavingBeginOrdinal", 740, 25, dr)
                strSQL += bytSQL.getNewSQLByte("DaylightSavingEndOrdinal", 743, 28, dr)
                strSQL += bytSQL.getNewSQLByte("DaylightSavingBeginMonth", 742, 27, dr)
                strSQL += bytSQL.getNewSQLByte("DaylightSavingEndMonth", 745, 30, dr)
                strSQL += bytSQL.getNewSQLByte("DaylightSavingBeginDay", 741, 26, dr)
                strSQL += bytSQL.getNewSQLByte("DaylightSavingEndDay", 744, 29, dr)

                ' The report settings are bytes 548-563. Bytes 557 and 560 are flag bytes rather
                ' than values.
                strSQL += bytSQL.getNewSQLByte("ReportMode", 548, 69, dr)
                strSQL += bytSQL.getNewSQLByte("ReportManualTest", 549, 70, dr)
                strSQL += bytSQL.getNewSQLByte("ReportRestore", 550, 71, dr)
                strSQL += bytSQL.getNewSQLByte("ReportOpenClose", 551, 72, dr)
                strSQL += bytSQL.getNewSQLByte("ReportMainsFailDelay", 552, 73, dr)
                strSQL += bytSQL.getNewSQLByte("ReportMainsFailRepeat", 553, 74, dr)
                strSQL += bytSQL.getNewSQLByte("ReportLowBatteryMainUnit", 554, 75, dr)
                strSQL += bytSQL.getNewSQLByte("ReportLowBatteryDetectors", 555, 76, dr)
                strSQL += bytSQL.getNewSQLByte("ReportRS232Tx", 556, 77, dr)
                ' Only bits 0, 1, 2 and 7 of byte 557 are read. Their change indices are 80, 79,
                ' 81 and 82, which is not in bit order.
                strSQL += bytSQL.getNewSQLBoolean("ReportRS232TxZenritroIncludeAddressByte", 557, 0, 80, dr)
                strSQL += bytSQL.getNewSQLBoolean("ReportRS232TxZenritroHeader", 557, 1, 79, dr)
                strSQL += bytSQL.getNewSQLBoolean("ReportRS232TxZenritroIncludeTimeStamp", 557, 2, 81, dr)
                strSQL += bytSQL.getNewSQLBoolean("ReportRS232TxZenritroAsciiFormat", 557, 7, 82, dr)
                strSQL += bytSQL.getNewSQLByte("ReportRS232TxPoll", 558, 83, dr)
                strSQL += bytSQL.getNewSQLByte("ReportSMSTx", 559, 84, dr)
                ' Byte 560 follows the same bit pattern, with change indices 87, 89, 88 and 90 for
                ' bits 0, 1, 2 and 7.
                strSQL += bytSQL.getNewSQLBoolean("ReportSMSTxZenritroIncludeAccountByte", 560, 0, 87, dr)
                strSQL += bytSQL.getNewSQLBoolean("ReportSMSTxZenritroIncludeZenritroProtocolString", 560, 1, 89, dr)
                strSQL += bytSQL.getNewSQLBoolean("ReportSMSTxZenritroIncludeTimeStamp", 560, 2, 88, dr)
                strSQL += bytSQL.getNewSQLBoolean("ReportSMSTxZenritroIncludeText", 560, 7, 90, dr)
                strSQL += bytSQL.getNewSQLByte("ReportSMSTxPoll", 561, 91, dr)
                strSQL += bytSQL.getNewSQLByte("ReportSMSResponse", 562, 92, dr)
                strSQL += bytSQL.getNewSQLByte("ReportCSVIPAuthentication", 563, 93, dr)
                strSQL += bytSQL.getNewSQLString("ReportCameraSnapShotURL", 564, 48, 94, dr)

                ' Each melody slot is 32 bytes: a tempo byte followed by a 30-byte tune. Tempos
                ' are at 612, 644, 676 and 708, and tunes start one byte after each.
                strSQL += bytSQL.getNewSQLString("MelodyDoorbell1Tune", 613, 30, 41, dr)
                strSQL += bytSQL.getNewSQLString("MelodyDoorbell2Tune", 645, 30, 42, dr)
                strSQL += bytSQL.getNewSQLString("MelodyDoorbell3Tune", 677, 30, 43, dr)
                strSQL += bytSQL.getNewSQLString("MelodyRingTune", 709, 30, 44, dr)
                strSQL += bytSQL.getNewSQLByte("MelodyDoorbell1Tempo", 612, 37, dr)
                strSQL += bytSQL.getNewSQLByte("MelodyDoorbell2Tempo", 644, 38, dr)
                strSQL += bytSQL.getNewSQLByte("MelodyDoorbell3Tempo", 676, 39, dr)
                strSQL += bytSQL.getNewSQLByte("MelodyRingTempo", 708, 40, dr)
                ' Removing the last two characters drops the trailing ", " left by the final
                ' fragment. This relies on every fragment ending in a comma and a space.
                strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                strSQLList.Add(strSQL) 'add to the queue to be executed

                ' The timer columns go into a second UPDATE on the same row. Both statements are
                ' queued and run in the same call below.
                strSQL = "UPDATE " & strTableName & " SET "
                ' The system call times take three bytes each (day, hour, minute): call 1 at 516,
                ' 2 at 519, 3 at 522, 4 at 525. The test call is at 531 and the overdue time at
                ' 534.
                strSQL += bytSQL.getNewSQLByte("TimersSystemCallDay", 516, 164, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCallHour", 517, 165, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCallMinute", 518, 166, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall2Day", 519, 167, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall2Hour", 520, 169, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall2Minute", 521, 170, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall3Day", 522, 172, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall3Hour", 523, 173, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall3Minute", 524, 174, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall4Day", 525, 176, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall4Hour", 526, 177, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCall4Minute", 527, 178, dr)
                strSQL += bytSQL.getNewSQLByte("TimersTestCallDay", 531, 182, dr)
                strSQL += bytSQL.getNewSQLByte("TimersTestCallHour", 532, 184, dr)
                strSQL += bytSQL.getNewSQLByte("TimersTestCallMinute", 533, 185, dr)
                strSQL += bytSQL.getNewSQLByte("TimersOverdueDay", 534, 186, dr)
                strSQL += bytSQL.getNewSQLByte("TimersOverdueHour", 535, 188, dr)
                strSQL += bytSQL.getNewSQLByte("TimersOverdueMinute", 536, 189, dr)

                ' These three bytes (528-530) sit between the fourth system call and the test
                ' call.
                strSQL += bytSQL.getNewSQLByte("TimersSystemCallRepeat", 528, 179, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCallInterval", 529, 180, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSystemCallAwayMode", 530, 181, dr)

                ' Bytes 537-539 close the timer area. Their change index of 192 is the highest
                ' passed in this method.
                strSQL += bytSQL.getNewSQLByte("TimersNetworkClock", 537, 190, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSunriseHour", 538, 191, dr)
                strSQL += bytSQL.getNewSQLByte("TimersSunsetHour", 539, 192, dr)
                strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                strSQLList.Add(strSQL) 'add to the queue to be executed
            Else
                dbErrorFlag = True
            End If
            ' The same dt is reused for the radio table query, and dr is reassigned to that
            ' table's row.
            strTableName = "tblMediMinder2Radio"
            strSQL = "SELECT * from " & strTableName & " WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dt, strSQL) Then 'get current data for comparision
                dr = dt.Rows(0)
                'read the data array and save it to the datatable
                strSQL = "UPDATE " & strTableName & " SET "
                ' The radio area holds 8 keys and 8 detectors: key IDs at 356-387, detector IDs at
                ' 388-419, key types 420-427, detector types 428-435, key options 436-443 and
                ' detector options 444-451.
                For intLoop = 1 To 8
                    'get the hex digit and save as many bytes needed to make that hex value
                    'ID code is different to the byte addresses, 4 bytes for this data
                    strColumnName = "RadioKey" & intLoop.ToString & "IDCode"
                    ' Key n's 4-byte ID starts at 356 + (n-1)*4. For example, key 3 reads bytes
                    ' 364-367.
                    strValue = DataConversion.getHexString(ProductData, 356 + ((intLoop - 1) * 4), 4)
                    'clear now unused codes
                    If strValue = "00000000" Then
                        strValue = ""
                    End If
                    ' The key ID change indices are 95-102. The ID is quoted but, unlike the phone
                    ' numbers, its apostrophes are not doubled.
                    strSQL &= strColumnName & " = '" & CheckData.CheckString(strValue, dr(strColumnName), 95 + intLoop - 1) & "', "
                    strColumnName = "RadioDetector" & intLoop.ToString & "IDCode"
                    ' Detector n's ID starts at 388 + (n-1)*4, so detector 8 reads bytes 416-419.
                    strValue = DataConversion.getHexString(ProductData, 388 + ((intLoop - 1) * 4), 4)
                    'clear now unused codes
                    If strValue = "00000000" Then
                        strValue = ""
                    End If
                    ' The detector ID change indices are 119-126.
                    strSQL &= strColumnName & " = '" & CheckData.CheckString(strValue, dr(strColumnName), 119 + intLoop - 1) & "', "
                    ' The change indices for each device group are: key types 111-118, detector
                    ' types 135-142, key options 103-110 and detector options 127-134.
                    strSQL += bytSQL.getNewSQLByte("RadioKey" & intLoop.ToString & "Type", 420 + (intLoop - 1), 111 + (intLoop - 1), dr)
                    strSQL += bytSQL.getNewSQLByte("RadioDetector" & intLoop.ToString & "Type", 428 + (intLoop - 1), 135 + (intLoop - 1), dr)
                    strSQL += bytSQL.getNewSQLByte("RadioKey" & intLoop.ToString & "Option", 436 + (intLoop - 1), 103 + (intLoop - 1), dr)
                    strSQL += bytSQL.getNewSQLByte("RadioDetector" & intLoop.ToString & "Option", 444 + (intLoop - 1), 127 + (intLoop - 1), dr)
                Next
                ' The trim again assumes the last fragment ends in ", ". The loop always adds
                ' fragments, so the SET list is never empty here.
                strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                strSQLList.Add(strSQL) 'add to the queue to be executed
            Else
                dbErrorFlag = True
            End If
            'execute all the commands
            If Not clsDatabase.ExecuteSQLUpdateStatement(strSQLList) Then
                ' Statements queued for one table still run when the other table's read failed, so
                ' only part of the data may be saved; the flag still reports the failure.
                dbErrorFlag = True
            End If
            If dbErrorFlag Then
                ' A single message covers a failed read of either table and a failed execution.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            ' Exceptions from a missing row, a short buffer or the helpers all end here and are
            ' not passed to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub
#End Region

#Region "Decode Status Data"


    ''' <summary>
    ''' Writes one UPDATE to tblMediMinder2Status from a status buffer. The values are written
    ''' directly, without comparing them to the stored row or marking change indices. The SELECT
    ''' only controls whether the statement is queued.
    ''' </summary>
    Private Sub DecodeStatusDataV10(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim strSQL As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim strSQLList As New List(Of String)
        Dim strCustomerID As String
        Dim strTableName As String
        Dim dbErrorFlag As Boolean
        strCustomerID = CustomerProductDetails.CustomerID.ToString
        Try
            'do the database updates
            strTableName = "tblMediMinder2Status"
            strSQL = "SELECT * from " & strTableName & " WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dt, strSQL) Then 'get current data for comparision
                dr = dt.Rows(0)
                'read the data array and save it to the datatable
                strSQL = "UPDATE " & strTableName & " SET "
                ' Seventeen 32-bit little-endian values are read at 4-byte steps from 512 to 576:
                ' the main unit, then keys 1-8, then detectors 1-8.
                strSQL &= "StatusMainUnit = " & getLitteIndianValue32(ProductData, 512).ToString & ", "
                strSQL &= "StatusRadioKey1 = " & getLitteIndianValue32(ProductData, 516).ToString & ", "
                strSQL &= "StatusRadioKey2 = " & getLitteIndianValue32(ProductData, 520).ToString & ", "
                strSQL &= "StatusRadioKey3 = " & getLitteIndianValue32(ProductData, 524).ToString & ", "
                strSQL &= "StatusRadioKey4 = " & getLitteIndianValue32(ProductData, 528).ToString & ", "
                strSQL &= "StatusRadioKey5 = " & getLitteIndianValue32(ProductData, 532).ToString & ", "
                strSQL &= "StatusRadioKey6 = " & getLitteIndianValue32(ProductData, 536).ToString & ", "
                strSQL &= "StatusRadioKey7 = " & getLitteIndianValue32(ProductData, 540).ToString & ", "
                strSQL &= "StatusRadioKey8 = " & getLitteIndianValue32(ProductData, 544).ToString & ", "
                strSQL &= "StatusRadioDetector1 = " & getLitteIndianValue32(ProductData, 548).ToString & ", "
                strSQL &= "StatusRadioDetector2 = " & getLitteIndianValue32(ProductData, 552).ToString & ", "
                strSQL &= "StatusRadioDetector3 = " & getLitteIndianValue32(ProductData, 556).ToString & ", "
                strSQL &= "StatusRadioDetector4 = " & getLitteIndianValue32(ProductData, 560).ToString & ", "
                strSQL &= "StatusRadioDetector5 = " & getLitteIndianValue32(ProductData, 564).ToString & ", "
                strSQL &= "StatusRadioDetector6 = " & getLitteIndianValue32(ProductData, 568).ToString & ", "
                strSQL &= "StatusRadioDetector7 = " & getLitteIndianValue32(ProductData, 572).ToString & ", "
                strSQL &= "StatusRadioDetector8 = " & getLitteIndianValue32(ProductData, 576).ToString & ", "

                ' Byte 596 holds the armed state in bits 0-1 (0-3) and the alarm flag in bit 2.
                ' Boolean flags are written as the .NET text True or False.
                strSQL &= "StatusArmed = " & (ProductData(596) And &H3).ToString & ", "
                strSQL &= "StatusAlarm = " & ((ProductData(596) And &H4) <> &H0).ToString & ", "
                strSQL &= "StatusMainsFailReported = " & ((ProductData(597) And &H1) <> &H0).ToString & ", "
                ' Bits 1-3 hold the mains fail minutes, from 0 to 7. For example, byte 0x0B masks
                ' to 0x0A, and 0x0A \ 2 gives 5.
                strSQL &= "StatusMainsFailMinutes = " & ((ProductData(597) And &HE) \ 2).ToString & ", "
                ' The mask leaves a multiple of 16, so the floating-point division gives a whole
                ' number from 0 to 3. For example, 0x30 / 16 gives 3.
                strSQL &= "StatusLineFailMinutes = " & ((ProductData(597) And &H30) / 16).ToString & ", "
                strSQL &= "StatusPortFail = " & ((ProductData(597) And &H40) <> &H0).ToString & ", "
                strSQL &= "StatusBatteryFail = " & ((ProductData(597) And &H80) <> &H0).ToString & ", "

                ' Bits 0-2 of byte 601 give the states of outputs 1-3.
                strSQL &= "StatusOutput1 = " & ((ProductData(601) And &H1) <> &H0).ToString & ", "
                strSQL &= "StatusOutput2 = " & ((ProductData(601) And &H2) <> &H0).ToString & ", "
                strSQL &= "StatusOutput3 = " & ((ProductData(601) And &H4) <> &H0).ToString & ", "
                ' The trim removes the ", " left after StatusOutput3.
                strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                strSQLList.Add(strSQL)
            Else
                dbErrorFlag = True
            End If
            'execute all the commands
            If Not clsDatabase.ExecuteSQLUpdateStatement(strSQLList) Then
                dbErrorFlag = True
            End If
            If dbErrorFlag Then
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub
#End Region

#Region "Decode Event History"
    ''' <summary>
    ''' Replaces the customer's event history with a polled list. Each array in the list becomes one
    ''' row, numbered by its position in the list.
    ''' </summary>
    Private Sub DecodeEventHistoryDataV10Polled(
    ByVal CustomerProductDetails As clsCustomer,
    ByVal EventsList As List(Of Byte()))
        ' ── shared working variables ───────────────────────
        Dim strCustomerID As String = CustomerProductDetails.CustomerID.ToString()
        ' The list is created only when there are events to insert.
        Dim strSQLList As List(Of String)
        Dim index As Integer = 0
        Dim Data() As Byte
        ' ── wipe or prepare storage ─────────────────────────
        clsDatabase.ExecuteSQLStatement(
        "DELETE from tblMediMinder2EventHistory WHERE CustomerID = " &
        strCustomerID)
        ' Both history tables are cleared before the count is checked, so an empty list leaves the
        ' customer with no history.
        clsDatabase.ExecuteSQLStatement(
        "DELETE from tblMediMinder2XMLEventHistory WHERE CustomerID = " &
        strCustomerID)

        ' ── iterate through events. Insert each event to Table ────────────────────────────────────────────
        If EventsList.Count > 0 Then
            strSQLList = New List(Of String)
            For Each Data In EventsList
                ' Event numbers start at 1 and follow the list order.
                index += 1
                ' Only bytes 0-2 (type, identity, area) are used. An array shorter than 3 bytes
                ' throws, and with no Try in this method the exception reaches the caller.
                strSQLList.Add(
                    "INSERT INTO tblMediMinder2EventHistory " &
                    "(CustomerID, EventHistoryNumber, " &
                    "EventHistoryType, EventHistoryIdentity, " &
                    "EventHistoryArea) " &
                    "VALUES (" & strCustomerID & ", " &
                    index.ToString & ", " &
                    Data(0).ToString & ", " &
                    Data(1).ToString & ", " &
                    Data(2).ToString & ")"
                )
            Next
            'execute all event line inserts at once
            clsDatabase.ExecuteSQLStatements(strSQLList)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the customer's event history with EVENT_HISTORY_RECORDS fixed-size records decoded
    ''' from one buffer. All inserts run in one call at the end.
    ''' </summary>
    Private Sub DecodeEventHistoryDataV10(ByVal CustomerProductDetails As clsCustomer, ByVal bytPanelData() As Byte)
        Dim intLoop As Integer
        Dim strSQLList As New List(Of String)
        Dim strCustomerID As String

        strCustomerID = CustomerProductDetails.CustomerID.ToString
        'clear all records before populating
        clsDatabase.ExecuteSQLStatement("DELETE from tblMediMinder2EventHistory WHERE CustomerID = " & strCustomerID)
        ' The XML history table is cleared as well, so only this binary history remains for the
        ' customer.
        clsDatabase.ExecuteSQLStatement("DELETE from tblMediMinder2XMLEventHistory WHERE CustomerID = " & strCustomerID)
        ' index is the byte offset of the current record. The last record reads up to offset
        ' 16*EVENT_HISTORY_RECORDS - 7, so the buffer must be at least 16*EVENT_HISTORY_RECORDS -
        ' 6 bytes long.
        Dim index As Integer = 0
        ' Record layout: byte 0 year, byte 1 month, day in the low 5 bits of byte 2, daylight
        ' saving in the top 3 bits of byte 3 and hour in its low 5 bits, then minutes, seconds,
        ' type, identity and area in bytes 4-8. For example, byte 3 = 0x2E gives daylight 1 and
        ' hour 14.
        For intLoop = 1 To EVENT_HISTORY_RECORDS
            'Insert all new records
            strSQLList.Add( _
                "INSERT INTO tblMediMinder2EventHistory (" & _
                "CustomerID, " & _
                "EventHistoryNumber, " & _
                "EventHistoryYear, " & _
                "EventHistoryMonth, " & _
                "EventHistoryDay, " & _
                "EventHistoryDaylightSavings, " & _
                "EventHistoryHour, " & _
                "EventHistoryMinutes, " & _
                "EventHistorySeconds, " & _
                "EventHistoryType, " & _
                "EventHistoryIdentity, " & _
                "EventHistoryArea, " & _
                "EventHistoryEventDisplayed, " & _
                "EventHistoryReportMobile, " & _
                "EventHistoryReportPhone2, " & _
                "EventHistoryReportPhone1, " & _
                "EventHistoryReportRS232" & _
                ") VALUES (" & _
                strCustomerID & ", " & _
                intLoop.ToString & ", " & _
                bytPanelData(index + 0).ToString & ", " & _
                bytPanelData(index + 1).ToString & ", " & _
                (bytPanelData(index + 2) And &H1F).ToString & ", " & _
                (bytPanelData(index + 3) \ &H20).ToString & ", " & _
                (bytPanelData(index + 3) And &H1F).ToString & ", " & _
                bytPanelData(index + 4).ToString & ", " & _
                bytPanelData(index + 5).ToString & ", " & _
                bytPanelData(index + 6).ToString & ", " & _
                bytPanelData(index + 7).ToString & ", " & _
                bytPanelData(index + 8).ToString & ", " & _
                ((bytPanelData(index + 9) \ &H10) And &H1).ToString & ", " & _
                ((bytPanelData(index + 9) \ &H8) And &H1).ToString & ", " & _
                ((bytPanelData(index + 9) \ &H4) And &H1).ToString & ", " & _
                ((bytPanelData(index + 9) \ &H2) And &H1).ToString & ", " & _
                ((bytPanelData(index + 9) \ &H1) And &H1).ToString & ")")
            ' Byte 9 bits 4 to 0 give the flags displayed, mobile, phone 2, phone 1 and RS232.
            ' Records are 16 bytes apart, so bytes 10-15 of each record are skipped.
            index += 16
        Next
        'do all event updates at once
        clsDatabase.ExecuteSQLStatements(strSQLList)
    End Sub

    ''' <summary>
    ''' Inserts one text event into tblMediMinder2XMLEventHistory, running the INSERT immediately.
    ''' Callers are expected to pass the first event with index 1.
    ''' </summary>
    Private Sub AddEventHistoryXMLData( _
    ByVal CustomerProductDetails As clsCustomer,
    ByVal EventHistoryIndex As Integer,
    ByVal DateTime As String,
    ByVal EventZENRITRO As String,
    ByVal EventVerboso As String)
        Dim strCustomerID As String

        ' All three text values below are quoted with apostrophes doubled. The index and customer
        ' ID are written as numbers.
        strCustomerID = CustomerProductDetails.CustomerID.ToString
        ' Index 1 starts a new history: both tables are cleared for the customer. Later indices
        ' append to it, so events sent without an index of 1 are added alongside any rows already
        ' stored.
        If EventHistoryIndex = 1 Then
            'clear all records before populating
            clsDatabase.ExecuteSQLStatement("DELETE from tblMediMinder2EventHistory WHERE CustomerID = " & strCustomerID)
            ' The binary history table is cleared too, so the binary and text histories do not
            ' coexist for a customer.
            clsDatabase.ExecuteSQLStatement("DELETE from tblMediMinder2XMLEventHistory WHERE CustomerID = " & strCustomerID)
        End If
        'Insert all new records
        clsDatabase.ExecuteSQLStatement(
                "INSERT INTO tblMediMinder2XMLEventHistory (" & _
                "CustomerID, " & _
                "EventHistoryNumber, " & _
                "EventHistoryDateTime, " & _
                "EventHistoryZENRITRO, " & _
                "EventHistoryVerboso" & _
                ") VALUES (" & _
                strCustomerID & ", " & _
                EventHistoryIndex.ToString & ", " & _
                "'" & Replace(DateTime, "'", "''") & "', " &
                "'" & Replace(EventZENRITRO, "'", "''") & "', " &
                "'" & Replace(EventVerboso, "'", "''") & "')")
    End Sub

#End Region

#Region "Data Management Functions"

    ''' <summary>
    ''' Combines four bytes into an Integer with the byte at MSBAddress as the least significant and
    ''' MSBAddress + 3 as the most significant. For example, bytes 0x10, 0x27, 0x00, 0x00 give
    ''' 0x2710, which is 10000.
    ''' </summary>
    Public Function getLitteIndianValue32(ByVal DataArray() As Byte, ByVal MSBAddress As Integer) As Integer
        Return DataArray(MSBAddress + 3) * &H1000000 + DataArray(MSBAddress + 2) * &H10000 + DataArray(MSBAddress + 1) * &H100 + DataArray(MSBAddress + 0)
    End Function

#End Region

End Class
