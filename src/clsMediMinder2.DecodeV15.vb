Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports System.Data
Imports System.Text
Partial Public Class clsMediMinder2
    Implements ILorroTix


#Region "Enums and Constants"
#End Region 'enums and constants

#Region "New DB Product Version Functions"
    ''' <summary>
    ''' Decodes a version-15 MediMinder2 product data block into SQL UPDATE statements for one
    ''' customer's rows in tblMediMinder2 and tblMediMinder2Radio, then runs them together. Each
    ''' setting is read from ProductData at a fixed byte offset and compared with the value already
    ''' stored in the row fetched by a SELECT. CheckData records changes under a numeric item index
    ''' that is passed with every field. Statements are collected in SQLStatements and run in one
    ''' ExecuteSQLUpdateStatement call. A failed SELECT or a failed execute is reported in a single
    ''' message box at the end, and exceptions are reported in their own message box.
    ''' </summary>
    Private Sub DecodeProgramDataV15(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim SQLString As String
        Dim myDataTable As New DataTable
        Dim CurrentRow As DataRow
        Dim X As Integer
        Dim Value As String
        Dim ValueName As String
        Dim SQLStatements As New List(Of String)
        Dim sqlCustomerID As String
        ' Every getNewSQL* call reads from this wrapper of ProductData by offset, while the phone
        ' numbers and radio IDs below read ProductData directly through DataConversion.
        Dim decoder As SLSQLEncoder = New SLSQLEncoder(ProductData)
        ' Starts False and is set by a failed SELECT on either table or by a failed execute, so at
        ' most one failure message is shown however many steps fail.
        Dim database_problem As Boolean

        ' Clears change tracking before any field is compared. The 193 passed here is one more
        ' than the highest item index used in this method, which is 192 for TimersSunsetHour.
        CheckData.ResetItemsChanged(193) 'Reset event history

        ' This text is inserted into both SELECTs and into the WHERE clause of every UPDATE, so
        ' all statements target the same customer.
        sqlCustomerID = CustomerProductDetails.CustomerID.ToString
        Try

            'UPDATE0 - tblMediMinder2
            Dim tblName As String = "tblMediMinder2"
            SQLString = "SELECT * from " & tblName & " WHERE CustomerID = " & sqlCustomerID
            If clsDatabase.FillDataTable(myDataTable, SQLString) Then
                ' Only the first row is used. If the fill succeeds but returns no rows, Rows(0)
                ' throws, and the Catch block reports it before any statement has been executed.
                CurrentRow = myDataTable.Rows(0)
                'Input is configured on normally open(0) or normally closed (1)
                SQLString = "UPDATE " & tblName & " SET "
                ' Each getNewSQL* call takes the column name, the byte offset in ProductData, the
                ' change-tracking index and the stored row. It returns a "column = value, "
                ' fragment, which is appended here. The trailing ", " is trimmed once the list is
                ' complete.
                SQLString = SQLString & decoder.getNewSQLByte("Input1", 472, 31, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("Input2", 473, 32, CurrentRow)
                'Outputs
                SQLString = SQLString & decoder.getNewSQLByte("Output1", 492, 33, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("Output2", 493, 34, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("Output3", 494, 35, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("OutputRadio", 495, 36, CurrentRow)
                '============================== PRODUCT DETAILS ================================
                SQLString = SQLString & decoder.getNewSQLString("ClientAccountNumber", 60, 4, 64, CurrentRow)

                'Telephone Numbers
                Value = DataConversion.getAsciiPhoneNoString(ProductData, 64, 30)
                ' The four phone numbers are 30 bytes each, at 64, 94, 124 and 154. The first
                ' starts where the 4-byte ClientAccountNumber at 60 ends. They are decoded inline
                ' rather than through the decoder.
                ValueName = "PhoneNumber1"
                ' The fragment is built by hand in the same "name = 'value', " shape the decoder
                ' returns, so the final trim still removes exactly two characters. CheckString
                ' compares against the stored column and records the change under index 65.
                SQLString = SQLString & ValueName & " = '" & CheckData.CheckString(Value, CurrentRow.Item(ValueName), 65) & "', "

                Value = DataConversion.getAsciiPhoneNoString(ProductData, 94, 30)
                ValueName = "PhoneNumber2"
                SQLString = SQLString & ValueName & " = '" & CheckData.CheckString(Value, CurrentRow.Item(ValueName), 66) & "', "

                Value = DataConversion.getAsciiPhoneNoString(ProductData, 124, 30)
                ValueName = "PhoneNumber3"
                SQLString = SQLString & ValueName & " = '" & CheckData.CheckString(Value, CurrentRow.Item(ValueName), 67) & "', "

                Value = DataConversion.getAsciiPhoneNoString(ProductData, 154, 30)
                ValueName = "PhoneNumber4"
                SQLString = SQLString & ValueName & " = '" & CheckData.CheckString(Value, CurrentRow.Item(ValueName), 68) & "', "

                'CSV
                SQLString = SQLString & decoder.getNewSQLString("Server1URL", 184, 43, 143, CurrentRow)
                ' Each server is a 43-character URL followed by a port held as 5 ASCII digits,
                ' giving a 48-byte stride. For example, Server1URL runs 184–226, its port 227–231,
                ' and Server2URL starts at 232.
                SQLString = SQLString & decoder.getNewSQLIntegerAscii("Server1PortNumber", 227, 5, 147, CurrentRow)

                SQLString = SQLString & decoder.getNewSQLString("Server2URL", 232, 43, 144, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLIntegerAscii("Server2PortNumber", 275, 5, 148, CurrentRow)

                SQLString = SQLString & decoder.getNewSQLString("Server3URL", 280, 43, 145, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLIntegerAscii("Server3PortNumber", 323, 5, 149, CurrentRow)

                SQLString = SQLString & decoder.getNewSQLString("Server4URL", 328, 43, 146, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLIntegerAscii("Server4PortNumber", 371, 5, 150, CurrentRow)
                '============================================================= V8 FIELDS ======================================================
                'string length 32
                SQLString = SQLString & decoder.getNewSQLString("CellularSIMAPN", 800, 32, 0, CurrentRow)
                'string length 48
                SQLString = SQLString & decoder.getNewSQLString("CellularNetworkUser", 832, 48, 4, CurrentRow)
                'string length 32
                SQLString = SQLString & decoder.getNewSQLString("CellularNetworkPassword", 880, 32, 5, CurrentRow)
                '---------- new V14
                SQLString = SQLString & decoder.getNewSQLString("Cellular4GBand", 912, 16, 6, CurrentRow)
                ' The single-byte cellular settings run from 932 to 941. Cellular4GBand occupies
                ' 912–927, and bytes 928–931 are not read by this method.
                SQLString = SQLString & decoder.getNewSQLByte("CellularPollTime", 932, 8, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("CellularMode", 933, 9, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("CellularTransmitLevel", 934, 10, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("CellularReceiveLevel", 935, 11, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("CellularSidetoneGain", 936, 12, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("CellularNoiseSuppression", 937, 13, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("CellularEchoCanceller", 938, 14, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("CellularNetworkAMR", 939, 15, CurrentRow)
                ' Byte 940 holds eight independent flags. The third argument picks bit 0–7 within
                ' that byte, and each flag has its own change index, from 16 to 23.
                SQLString = SQLString & decoder.getNewSQLBoolean("CellularNetworkRateGSM_FR", 940, 0, 16, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("CellularNetworkRateGSM_EFR", 940, 1, 17, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("CellularNetworkRateGSM_HR", 940, 2, 18, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("CellularNetworkRateAMR_FR", 940, 3, 19, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("CellularNetworkRateAMR_HR", 940, 4, 20, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("CellularNetworkRateGSM_AMR_WB", 940, 5, 21, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_NB", 940, 6, 22, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_WB", 940, 7, 23, CurrentRow)
                ' Byte 941 follows the flag byte directly. Its index 24 sits just before the
                ' daylight-saving indices 25–30.
                SQLString = SQLString & decoder.getNewSQLByte("Cellular3GBand", 941, 24, CurrentRow)
                '-------------------------------------- Preferences --------------------------------------------------
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesUnitButtonsFunction", 512, 45, CurrentRow)
                ' The preference bytes are contiguous from 512 to 530 and map one-to-one to
                ' indices 45–63. For example, offset 520 pairs with index 53.
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesUnitButtonsChannel", 513, 46, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesExitTime", 514, 47, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesPreAlarmTime", 515, 48, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesLockout", 516, 49, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesSupervision", 517, 50, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesInactivityTimer", 518, 51, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesInactivityRestore", 519, 52, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesQuite", 520, 53, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesPhonePriority", 521, 54, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesAnswerCall", 522, 55, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesCallbackMainUnit", 523, 56, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesCallbackPendant", 524, 57, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesCallbackDetector", 525, 58, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesCallbackInput", 526, 59, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesPABXTones", 527, 60, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesPhoneRings", 528, 61, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesCountryDial", 529, 62, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("PreferencesRemoteAccess", 530, 63, CurrentRow)
                '----------------------------------------------------------------- System settings -------------------
                'PERFORMANCE
                SQLString = SQLString & decoder.getNewSQLByte("SystemLightDim", 552, 151, CurrentRow)
                'MUTE
                SQLString = SQLString & decoder.getNewSQLByte("SystemListenPin", 553, 152, CurrentRow)
                ' The system bytes run from 552 to 563 with indices 151–162, increasing together
                ' in steps of one.
                SQLString = SQLString & decoder.getNewSQLByte("SystemMicrophoneSensitivity", 554, 153, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("SystemSpeakerVolume", 555, 154, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("SystemTransmitLevel", 556, 155, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("SystemReceiveLevel", 557, 156, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("SystemRS232BaudRate", 558, 157, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("SystemReportPreTime", 559, 158, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("SystemReportToneTime", 560, 159, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("SystemReportQuiteTime", 561, 160, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("SystemReportBetweenTime", 562, 161, CurrentRow)
                '===================INFRARED REPEATER ================================
                SQLString = SQLString & decoder.getNewSQLByte("SystemRadioRepeater", 563, 162, CurrentRow)

                '=========================== Daylight Savings
                SQLString = SQLString & decoder.getNewSQLByte("DaylightSavingBeginOrdinal", 780, 25, CurrentRow)
                ' The daylight-saving calls are appended out of offset order. Begin uses 780
                ' ordinal, 781 day and 782 month, and End uses 783, 784 and 785. The order within
                ' the SET list does not matter because each call names its own column and offset.
                SQLString = SQLString & decoder.getNewSQLByte("DaylightSavingEndOrdinal", 783, 28, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("DaylightSavingBeginMonth", 782, 27, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("DaylightSavingEndMonth", 785, 30, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("DaylightSavingBeginDay", 781, 26, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("DaylightSavingEndDay", 784, 29, CurrentRow)

                '==========================Report Configuration==============================
                SQLString = SQLString & decoder.getNewSQLByte("ReportMode", 632, 69, CurrentRow)
                ' The report bytes cover 632–647. Bytes 641 and 644 are bit-flag bytes rather than
                ' plain values.
                SQLString = SQLString & decoder.getNewSQLByte("ReportManualTest", 633, 70, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportRestore", 634, 71, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportOpenClose", 635, 72, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportMainsFailDelay", 636, 73, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportMainsFailRepeat", 637, 74, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportLowBatteryMainUnit", 638, 75, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportLowBatteryDetectors", 639, 76, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportRS232Tx", 640, 77, CurrentRow)
                ' Only bits 0, 1, 2 and 7 of byte 641 are read. The change indices do not follow
                ' bit order: bit 0 uses 80 and bit 1 uses 79.
                SQLString = SQLString & decoder.getNewSQLBoolean("ReportRS232TxZenritroIncludeAddressByte", 641, 0, 80, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("ReportRS232TxZenritroHeader", 641, 1, 79, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("ReportRS232TxZenritroIncludeTimeStamp", 641, 2, 81, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("ReportRS232TxZenritroAsciiFormat", 641, 7, 82, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportRS232TxPoll", 642, 83, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportSMSTx", 643, 84, CurrentRow)
                ' Byte 644 is decoded like 641, with bits 0, 1, 2 and 7 only. Bit 1 maps to index
                ' 89 and bit 2 to index 88.
                SQLString = SQLString & decoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeAccountByte", 644, 0, 87, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeZenritroProtocolString", 644, 1, 89, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeTimeStamp", 644, 2, 88, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeText", 644, 7, 90, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportSMSTxPoll", 645, 91, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportSMSResponse", 646, 92, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("ReportCSVIPAuthentication", 647, 93, CurrentRow)
                '=========================== Melodies ========================================
                SQLString = SQLString & decoder.getNewSQLString("MelodyDoorbell1Tune", 653, 30, 41, CurrentRow)
                ' The melodies use a 32-byte stride, with a tempo byte followed by a 30-character
                ' tune. Doorbell1 has its tempo at 652 and tune at 653–682, Doorbell2 starts at
                ' 684, and the ring melody at 748. Byte 683 is not read.
                SQLString = SQLString & decoder.getNewSQLString("MelodyDoorbell2Tune", 685, 30, 42, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLString("MelodyDoorbell3Tune", 717, 30, 43, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLString("MelodyRingTune", 749, 30, 44, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("MelodyDoorbell1Tempo", 652, 37, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("MelodyDoorbell2Tempo", 684, 38, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("MelodyDoorbell3Tempo", 716, 39, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("MelodyRingTempo", 748, 40, CurrentRow)
                ' get rid of last comma and space and add in the where clause
                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & sqlCustomerID
                ' Removing the last two characters turns "... Tempo = 5, " into "... Tempo = 5"
                ' before the WHERE clause is added. This relies on every fragment ending in ", ".
                SQLStatements.Add(SQLString)

                'UPDATE1 - tblMediMinder2
                SQLString = "UPDATE " & tblName & " SET "
                '=========================== Town Sentry =============================================================================================================================
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCallDay", 572, 164, CurrentRow)
                ' A second UPDATE on the same table is built from the same CurrentRow. It is only
                ' reached when the first SELECT succeeded.
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCallHour", 573, 165, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCallMinute", 574, 166, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall2Day", 575, 167, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall2Hour", 576, 169, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall2Minute", 577, 170, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall3Day", 578, 172, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall3Hour", 579, 173, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall3Minute", 580, 174, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall4Day", 581, 176, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall4Hour", 582, 177, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCall4Minute", 583, 178, CurrentRow)
                ' The test-call bytes at 587–589 are appended before the repeat, interval and
                ' away-mode bytes at 584–586. SET order is irrelevant, so this does not change the
                ' result.
                SQLString = SQLString & decoder.getNewSQLByte("TimersTestCallDay", 587, 182, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersTestCallHour", 588, 184, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersTestCallMinute", 589, 185, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersOverdueDay", 590, 186, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersOverdueHour", 591, 188, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersOverdueMinute", 592, 189, CurrentRow)
                'V9 FIELDS
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCallRepeat", 584, 179, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCallInterval", 585, 180, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSystemCallAwayMode", 586, 181, CurrentRow)
                'V15
                SQLString = SQLString & decoder.getNewSQLByte("TimersNetworkClock", 593, 190, CurrentRow)
                ' Offsets 593–595 use indices 190–192. 192 is the highest index used anywhere in
                ' this method.
                SQLString = SQLString & decoder.getNewSQLByte("TimersSunriseHour", 594, 191, CurrentRow)
                SQLString = SQLString & decoder.getNewSQLByte("TimersSunsetHour", 595, 192, CurrentRow)
                ' get rid of last comma and space and add in the where clause
                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & sqlCustomerID
                SQLStatements.Add(SQLString)
            Else
                ' Both tblMediMinder2 statements are skipped, but the radio table is still
                ' processed and the execute call below still runs with whatever statements were
                ' collected.
                database_problem = True
            End If

            'Extended tblMediMinder2Radio
            tblName = "tblMediMinder2Radio"
            SQLString = "SELECT * from " & tblName & " WHERE CustomerID = " & sqlCustomerID
            ' This fill goes into the same myDataTable used for the first table, and CurrentRow is
            ' reassigned from it.
            If clsDatabase.FillDataTable(myDataTable, SQLString) Then
                CurrentRow = myDataTable.Rows(0)

                SQLString = "UPDATE " & tblName & " SET "
                ' Each of the eight slots pairs a key and a detector. For X = 3, the key ID is at
                ' 376 + 8 = 384 (index 97) and the detector ID at 408 + 8 = 416 (index 121).
                For X = 1 To 8
                    ValueName = "RadioKey" & CStr(X) & "IDCode"
                    ' Each ID is 4 bytes, turned into 8 hex characters. The key IDs fill 376–407
                    ' and the detector IDs 408–439.
                    Value = DataConversion.getHexString(ProductData, 376 + ((X - 1) * 4), 4)
                    ' An ID whose four bytes are all zero is stored as an empty string rather than
                    ' as eight zeros.
                    If Value = "00000000" Then Value = ""
                    SQLString = SQLString & ValueName & " = '" & CheckData.CheckString(Value, CurrentRow.Item(ValueName), 95 + X - 1) & "', "

                    ValueName = "RadioDetector" & CStr(X) & "IDCode"
                    Value = DataConversion.getHexString(ProductData, 408 + ((X - 1) * 4), 4)
                    If Value = "00000000" Then Value = ""
                    ' The detector-ID indices 119–126 follow the key-option indices 103–110 and
                    ' the key-type indices 111–118.
                    SQLString = SQLString & ValueName & " = '" & CheckData.CheckString(Value, CurrentRow.Item(ValueName), 119 + X - 1) & "', "

                    ' The type and option bytes are four tables of 8 bytes: key type 440–447,
                    ' detector type 448–455, key option 456–463 and detector option 464–471. For X
                    ' = 3 these are 442, 450, 458 and 466, with indices 113, 137, 105 and 129.
                    SQLString = SQLString & decoder.getNewSQLByte("RadioKey" & CStr(X) & "Type", 440 + X - 1, 111 + X - 1, CurrentRow)
                    SQLString = SQLString & decoder.getNewSQLByte("RadioDetector" & CStr(X) & "Type", 448 + X - 1, 135 + X - 1, CurrentRow)
                    SQLString = SQLString & decoder.getNewSQLByte("RadioKey" & CStr(X) & "Option", 456 + X - 1, 103 + X - 1, CurrentRow)
                    SQLString = SQLString & decoder.getNewSQLByte("RadioDetector" & CStr(X) & "Option", 464 + X - 1, 127 + X - 1, CurrentRow)
                Next X
                ' get rid of last comma and space and add in the where clause
                SQLString = SQLString.Remove(SQLString.Length - 2) & " WHERE CustomerID = " & sqlCustomerID
                ' The same trim is applied once, after the loop, to the 48 fragments built across
                ' all eight slots.
                SQLStatements.Add(SQLString)
            Else
                database_problem = True
            End If

            ' All collected statements are passed in one call. Depending on which SELECTs
            ' succeeded, there are 0 to 3. A False return marks the update as failed.
            If clsDatabase.ExecuteSQLUpdateStatement(SQLStatements) = False Then database_problem = True

            If database_problem Then
                ' Shown once, whichever step failed.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            ' Reports any exception raised while building or executing. If it is thrown before the
            ' execute call, no statement from this method is run.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub
#End Region

End Class 'clsMediMinder2
