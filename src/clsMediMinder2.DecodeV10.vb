Partial Public Class clsMediMinder2
    Implements ILorroTix

#Region "Database Get Methods"

    ''' <summary>
    ''' Turns a program image received from the product into two UPDATE statements, one for the
    ''' customer's tblMediMinder2 row and one for tblMediMinder2Radio, and runs them together. Each
    ''' table's current row is read first and passed along with every field, so each new value is
    ''' checked against the stored one (through SQLDecode or CheckData.CheckString) before it goes
    ''' into the SET clause. Failures are gathered in FailedToUpdate and reported once at the end,
    ''' rather than stopping at the first one.
    ''' </summary>
    Private Sub DecodeProgramDataV10(CustomerProductDetails As clsCustomer, ProductData() As Byte)

        Dim SQL As String
        Dim TableData As New DataTable
        Dim row As DataRow
        Dim I As Integer
        Dim tmpString, tmpField As String
        ' Holds the finished UPDATE statements, at most one per table. Nothing is written to the
        ' database until both tables have been read and this list is run as one batch.
        Dim tmpQueries As New List(Of String)
        Dim SQLString As String
        Dim CustomerID As String
        ' Set when either table's row cannot be read or when the batch fails. Setting it does not
        ' stop the second table from being decoded.
        Dim FailedToUpdate As Boolean
        ' Each getNewSQL call below reads from this wrapped ProductData at the offset it is given.
        ' It also takes the field name, an item number and the current row, and its result is
        ' appended straight to the SET clause.
        Dim SQLDecode As New SLSQLEncoder(ProductData)

        ' The same ResetItemsChanged(193) call is made after encoding, so the change flags start
        ' cleared before the decoded values are compared with the stored ones.
        CheckData.ResetItemsChanged(193)
        ' The ID goes into the SQL text in its ToString form, in both SELECT statements and in
        ' both WHERE clauses.
        CustomerID = CustomerProductDetails.CustomerID.ToString

        FailedToUpdate = False
        Try
            '=================================================================================
            'TAG: tblMediMinder2
            'Purpose: Set main unit field values
            '=================================================================================
            SQLString = "tblMediMinder2"

            SQL = "SELECT * from " & SQLString & " WHERE CustomerID = " & CustomerID

            ' FillDataTable returns True even when no row matches. A customer without a
            ' tblMediMinder2 row therefore reaches Rows(0), which throws; the Catch at the end
            ' then shows the error and no statement from either table is run.
            If clsDatabase.FillDataTable(TableData, SQL) Then
                row = TableData.Rows(0)
                ' The SET clause grows as "Field = value, " pieces appended in the order below.
                ' The order need not follow the byte offsets, because each piece names its own
                ' field.
                SQL = "UPDATE " & SQLString & " SET "

                '==================================================================
                'Byte 31 Main Unit
                'Bit 0 = Alarm Input 1 Enable
                'Bit 1 = Alarm Input 1 Enable Chime
                'Bit 2 = Alarm Input 1 Enable Alarm
                'Bit 3 = Alarm Input 1 Enable Disarm
                'Bit 4 = Alarm Input 1 Alarm when Armed
                'Bit 5 = Alarm Input 1 Alarm when Disarmed
                'Bit 6 = Alarm Input 1 Alarm with Remote Entry
                'Bit 7 = Alarm Input 1 Alarm with Remote Egress
                SQL = SQL & SQLDecode.getNewSQLByte("Input1", &H1D8, 31, row)

                '==================================================================
                'Byte 32 Main Unit
                'Bit 0 = Alarm Input 2 Enable
                'Bit 1 = Alarm Input 2 Enable Chime
                'Bit 2 = Alarm Input 2 Enable Alarm
                'Bit 3 = Alarm Input 2 Enable Disarm
                'Bit 4 = Alarm Input 2 Alarm when Armed
                'Bit 5 = Alarm Input 2 Alarm when Disarmed
                'Bit 6 = Alarm Input 2 Alarm with Remote Entry
                'Bit 7 = Alarm Input 2 Alarm with Remote Egress
                SQL = SQL & SQLDecode.getNewSQLByte("Input2", &H1D9, 32, row)

                '==================================================================
                'Byte 33 Main Unit
                'Bit 0 = Function, 0 = Standard 1 = Special
                'Bit 2 = Output 1 Alternative Function
                'Bit 3 = Output 1 Alternative Active State
                'Bit 6 = System Enable
                'Bit 7 = System Enable Follows Input
                SQL = SQL & SQLDecode.getNewSQLByte("Output1", &H1EC, 33, row)

                '=================================================================================
                'Byte 34 Main Unit
                'Bit 1 = Output 2
                'Bit 2 = Alternative Function On Input 1
                'Bit 3 = Alternative Active State On Input 1
                'Bit 4 = Alternative Function On Input 2
                'Bit 5 = Alternative Active State On Input 2
                SQL = SQL & SQLDecode.getNewSQLByte("Output2", &H1ED, 34, row)

                '=================================================================================
                'Byte 35 Main Unit
                'Bit 0 = LED 1
                'Bit 1 = LED 2
                'Bit 2 = Cell Modem - No Function
                'Bit 3 = Output Flash
                SQL = SQL & SQLDecode.getNewSQLByte("Output3", &H1EE, 35, row)

                '=================================================================================
                'Byte 36 Main Unit
                'Bit 0 = LED 1 Continuous
                'Bit 1 = LED 2 Continuous
                'Bit 2 = Cell Modem - No Function
                'Bit 3 = Output Flash
                SQL = SQL & SQLDecode.getNewSQLByte("OutputRadio", &H1EF, 36, row)


                '=================================================================================
                'Bytes 60-63 Main Unit Client Account Number
                SQL = SQL & SQLDecode.getNewSQLString("ClientAccountNumber", &H3C, 4, 64, row)


                '=================================================================================
                'Bytes 64 Stop Dial Code
                'Bytes 65 Phone Number 1

                'Bytes 94 Stop Dial Code
                'Bytes 95 Phone Number 2

                'Bytes 124 Stop Dial Code
                'Bytes 125 Phone Number 3

                'Bytes 154 Stop Dial Code
                'Bytes 155 Phone Number 4

                tmpString = DataConversion.getAsciiPhoneNoString(ProductData, &H40, 30)
                tmpField = row.Item("PhoneNumber1")
                ' The phone numbers are built here by hand rather than through SQLDecode. The text
                ' read from the product, the stored value and an item number go to
                ' CheckData.CheckString, and its result is placed between single quotes.
                SQL = SQL & "PhoneNumber1 = '" & CheckData.CheckString(tmpString, tmpField, 65) & "', "

                ' The four number fields are 30 bytes apart: &H40 is 64, &H5E is 94, &H7C is 124
                ' and &H9A is 154, and each is read as 30 bytes.
                tmpString = DataConversion.getAsciiPhoneNoString(ProductData, &H5E, 30)
                tmpField = row.Item("PhoneNumber2")
                SQL = SQL & "PhoneNumber2 = '" & CheckData.CheckString(tmpString, tmpField, 66) & "', "

                tmpString = DataConversion.getAsciiPhoneNoString(ProductData, &H7C, 30)
                tmpField = row.Item("PhoneNumber3")
                SQL = SQL & "PhoneNumber3 = '" & CheckData.CheckString(tmpString, tmpField, 67) & "', "

                tmpString = DataConversion.getAsciiPhoneNoString(ProductData, &H9A, 30)
                tmpField = row.Item("PhoneNumber4")
                SQL = SQL & "PhoneNumber4 = '" & CheckData.CheckString(tmpString, tmpField, 68) & "', "

                '===================================================================
                'IP Addresses
                SQL = SQL & SQLDecode.getNewSQLString("Server1URL", &HB8, 43, 143, row)
                ' Each server block is 48 bytes: a 43-byte URL followed by a 5-byte ASCII port.
                ' The first URL starts at &HB8 (184), so its port starts at 184 + 43 = 227 (&HE3),
                ' and the next URL starts at 227 + 5 = 232 (&HE8).
                SQL = SQL & SQLDecode.getNewSQLIntegerAscii("Server1PortNumber", &HE3, 5, 147, row)

                SQL = SQL & SQLDecode.getNewSQLString("Server2URL", &HE8, 43, 144, row)
                SQL = SQL & SQLDecode.getNewSQLIntegerAscii("Server2PortNumber", &H113, 5, 148, row)

                SQL = SQL & SQLDecode.getNewSQLString("Server3URL", &H118, 43, 145, row)
                SQL = SQL & SQLDecode.getNewSQLIntegerAscii("Server3PortNumber", &H143, 5, 149, row)

                SQL = SQL & SQLDecode.getNewSQLString("Server4URL", &H148, 43, 146, row)
                SQL = SQL & SQLDecode.getNewSQLIntegerAscii("Server4PortNumber", &H173, 5, 150, row)

                '===================================================================
                'Byte 800-831 SIM APN
                'Byte 832-879 Network User
                'Byte 880-911 Network Password
                SQL = SQL & SQLDecode.getNewSQLString("CellularSIMAPN", &H320, 32, 0, row)
                ' The three cellular strings sit end to end. The APN runs 32 bytes from &H320
                ' (800) to 831, the user runs 16 * 3 = 48 bytes from &H340 (832) to 879, and the
                ' password runs 32 bytes from &H370 (880).
                SQL = SQL & SQLDecode.getNewSQLString("CellularNetworkUser", &H340, 16 * 3, 4, row)
                SQL = SQL & SQLDecode.getNewSQLString("CellularNetworkPassword", &H370, 32, 5, row)


                'Byte 915
                SQL = SQL & SQLDecode.getNewSQLByte("CellularPollTime", &H393, 8, row)

                'Byte 916
                SQL = SQL & SQLDecode.getNewSQLByte("CellularMode", &H394, 9, row)

                'Byte 917
                SQL = SQL & SQLDecode.getNewSQLByte("CellularTransmitLevel", &H395, 10, row)

                'Byte 918
                SQL = SQL & SQLDecode.getNewSQLByte("CellularReceiveLevel", &H396, 11, row)


                'Byte 919
                SQL = SQL & SQLDecode.getNewSQLByte("CellularSidetoneGain", &H397, 12, row)

                'Byte 920
                SQL = SQL & SQLDecode.getNewSQLByte("CellularNoiseSuppression", &H398, 13, row)

                'Byte 921
                SQL = SQL & SQLDecode.getNewSQLByte("CellularNetworkAMR", &H399, 15, row)

                'Byte 922
                SQL = SQL & SQLDecode.getNewSQLBoolean("CellularNetworkRateGSM_FR", &H39A, 0, 16, row)
                ' All eight bits of byte &H39A (922) are read, bit 0 through bit 7, each into its
                ' own Boolean field with its own item number.
                SQL = SQL & SQLDecode.getNewSQLBoolean("CellularNetworkRateGSM_EFR", &H39A, 1, 17, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("CellularNetworkRateGSM_HR", &H39A, 2, 18, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("CellularNetworkRateAMR_FR", &H39A, 3, 19, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("CellularNetworkRateAMR_HR", &H39A, 4, 20, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("CellularNetworkRateGSM_AMR_WB", &H39A, 5, 21, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_NB", &H39A, 6, 22, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_WB", &H39A, 7, 23, row)


                '=================================================================================
                'System Preferences

                'Byte 512
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesUnitButtonsFunction", &H200, 45, row)

                'Byte 513
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesUnitButtonsChannel", &H201, 46, row)

                'Byte 514
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesExitTime", &H202, 47, row)

                'Byte 515
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesPreAlarmTime", &H203, 48, row)

                'Byte 516
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesLockout", &H204, 49, row)

                'Byte 517
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesSupervision", &H205, 50, row)

                'Byte 518
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesInactivityTimer", &H206, 51, row)

                'Byte 519
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesInactivityRestore", &H207, 52, row)

                'Byte 520
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesQuite", &H208, 53, row)

                'Byte 521
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesPhonePriority", &H209, 54, row)

                'Byte 522
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesAnswerCall", &H20A, 55, row)

                'Byte 523
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesCallbackMainUnit", &H20B, 56, row)

                'Byte 524
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesCallbackPendant", &H20C, 57, row)

                'Byte 525
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesCallbackDetector", &H20D, 58, row)

                'Byte 526
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesCallbackInput", &H20E, 59, row)

                'Byte 527
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesPABXTones", &H20F, 60, row)

                'Byte 528
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesPhoneRings", &H210, 61, row)

                'Byte 529
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesCountryDial", &H211, 62, row)

                'Byte 530
                SQL = SQL & SQLDecode.getNewSQLByte("PreferencesRemoteAccess", &H212, 63, row)


                '=================================================================================
                'System Settings

                'Byte 552
                SQL = SQL & SQLDecode.getNewSQLByte("SystemLightDim", &H228, 151, row)

                'Byte 553
                SQL = SQL & SQLDecode.getNewSQLByte("SystemListenPin", &H229, 152, row)

                'Byte 554
                SQL = SQL & SQLDecode.getNewSQLByte("SystemMicrophoneSensitivity", &H22A, 153, row)

                'Byte 555
                SQL = SQL & SQLDecode.getNewSQLByte("SystemSpeakerVolume", &H22B, 154, row)

                'Byte 556
                SQL = SQL & SQLDecode.getNewSQLByte("SystemTransmitLevel", &H22C, 155, row)

                'Byte 557
                SQL = SQL & SQLDecode.getNewSQLByte("SystemReceiveLevel", &H22D, 156, row)

                'Byte 558
                SQL = SQL & SQLDecode.getNewSQLByte("SystemRS232BaudRate", &H22E, 157, row)

                'Byte 559
                SQL = SQL & SQLDecode.getNewSQLByte("SystemReportPreTime", &H22F, 158, row)

                'Byte 560
                SQL = SQL & SQLDecode.getNewSQLByte("SystemReportToneTime", &H230, 159, row)

                'Byte 561
                SQL = SQL & SQLDecode.getNewSQLByte("SystemReportQuiteTime", &H231, 160, row)

                'Byte 562
                SQL = SQL & SQLDecode.getNewSQLByte("SystemReportBetweenTime", &H232, 161, row)

                'Byte 563
                SQL = SQL & SQLDecode.getNewSQLByte("SystemRadioRepeater", &H233, 162, row)

                '=================================================================================
                'Daylight Saving Begin Times
                SQL = SQL & SQLDecode.getNewSQLByte("DaylightSavingBeginOrdinal", &H30C, 25, row)
                ' The daylight saving bytes form two three-byte groups, each ordered ordinal, day,
                ' month: begin at &H30C to &H30E and end at &H30F to &H311. The statements here
                ' follow a different order, which the SET clause allows.
                SQL = SQL & SQLDecode.getNewSQLByte("DaylightSavingEndOrdinal", &H30F, 28, row)

                SQL = SQL & SQLDecode.getNewSQLByte("DaylightSavingBeginMonth", &H30E, 27, row)
                SQL = SQL & SQLDecode.getNewSQLByte("DaylightSavingEndMonth", &H311, 30, row)

                SQL = SQL & SQLDecode.getNewSQLByte("DaylightSavingBeginDay", &H30D, 26, row)
                SQL = SQL & SQLDecode.getNewSQLByte("DaylightSavingEndDay", &H310, 29, row)


                '=================================================================================
                'Reporting Settings
                'Byte 632
                SQL = SQL & SQLDecode.getNewSQLByte("ReportMode", &H278, 69, row)

                'Byte 633
                SQL = SQL & SQLDecode.getNewSQLByte("ReportManualTest", &H279, 70, row)

                'Byte 634
                SQL = SQL & SQLDecode.getNewSQLByte("ReportRestore", &H27A, 71, row)

                'Byte 635
                'Bit 0 = Open
                'Bit 1 = Close
                SQL = SQL & SQLDecode.getNewSQLByte("ReportOpenClose", &H27B, 72, row)

                'Byte 636
                SQL = SQL & SQLDecode.getNewSQLByte("ReportMainsFailDelay", &H27C, 73, row)

                'Byte 637
                'Bit 0 = Enable
                'Bit 1 = Mains Fail
                'Bit 2 = Mains Restore
                SQL = SQL & SQLDecode.getNewSQLByte("ReportMainsFailRepeat", &H27D, 74, row)

                'Byte 638
                SQL = SQL & SQLDecode.getNewSQLByte("ReportLowBatteryMainUnit", &H27E, 75, row)

                'Byte 639
                SQL = SQL & SQLDecode.getNewSQLByte("ReportLowBatteryDetectors", &H27F, 76, row)


                'Byte 640
                SQL = SQL & SQLDecode.getNewSQLByte("ReportRS232Tx", &H280, 77, row)

                'Byte 641
                SQL = SQL & SQLDecode.getNewSQLBoolean("ReportRS232TxZenritroIncludeAddressByte", &H281, 0, 80, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("ReportRS232TxZenritroHeader", &H281, 1, 79, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("ReportRS232TxZenritroIncludeTimeStamp", &H281, 2, 81, row)
                ' Only bits 0, 1, 2 and 7 of byte &H281 are decoded. Bits 3 to 6 are not read into
                ' any field here.
                SQL = SQL & SQLDecode.getNewSQLBoolean("ReportRS232TxZenritroAsciiFormat", &H281, 7, 82, row)

                'Byte 642
                SQL = SQL & SQLDecode.getNewSQLByte("ReportRS232TxPoll", &H282, 83, row)

                'Byte 643
                SQL = SQL & SQLDecode.getNewSQLByte("ReportSMSTx", &H283, 84, row)

                'Byte 644
                SQL = SQL & SQLDecode.getNewSQLBoolean("ReportSMSTxZenritroIncludeAccountByte", &H284, 0, 87, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("ReportSMSTxZenritroIncludeZenritroProtocolString", &H284, 1, 89, row)
                SQL = SQL & SQLDecode.getNewSQLBoolean("ReportSMSTxZenritroIncludeTimeStamp", &H284, 2, 88, row)
                ' As with byte &H281, only bits 0, 1, 2 and 7 of byte &H284 are decoded.
                SQL = SQL & SQLDecode.getNewSQLBoolean("ReportSMSTxZenritroIncludeText", &H284, 7, 90, row)

                'Byte 645
                SQL = SQL & SQLDecode.getNewSQLByte("ReportSMSTxPoll", &H285, 91, row)

                'Byte 646
                SQL = SQL & SQLDecode.getNewSQLByte("ReportSMSResponse", &H286, 92, row)


                '=================================================================================
                'Melodies and Tempos

                'Bytes 653-682 Melody 1 Tune
                SQL = SQL & SQLDecode.getNewSQLString("MelodyDoorbell1Tune", &H28D, 2 * 15, 41, row)

                'Bytes 685-714 Melody 2 Tune
                SQL = SQL & SQLDecode.getNewSQLString("MelodyDoorbell2Tune", &H2AD, 2 * 15, 42, row)

                'Bytes 717-746 Melody 3 Tune
                SQL = SQL & SQLDecode.getNewSQLString("MelodyDoorbell3Tune", &H2CD, 2 * 15, 43, row)

                'Bytes 749-778 Melody 4 Tune
                SQL = SQL & SQLDecode.getNewSQLString("MelodyRingTune", &H2ED, 2 * 15, 44, row)

                'Byte 652
                SQL = SQL & SQLDecode.getNewSQLByte("MelodyDoorbell1Tempo", &H28C, 37, row)

                'Byte 684
                SQL = SQL & SQLDecode.getNewSQLByte("MelodyDoorbell2Tempo", &H2AC, 38, row)

                'Byte 716
                SQL = SQL & SQLDecode.getNewSQLByte("MelodyDoorbell3Tempo", &H2CC, 39, row)

                'Byte 748
                SQL = SQL & SQLDecode.getNewSQLByte("MelodyRingTempo", &H2EC, 40, row)


                '=================================================================================
                'Timers
                '572-592

                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCallDay", &H23C, 164, row)
                ' Each scheduled call takes three bytes: day, hour and minute. The first starts at
                ' &H23C (572), and the next three follow at &H23F, &H242 and &H245.
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCallHour", &H23D, 165, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCallMinute", &H23E, 166, row)

                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall2Day", &H23F, 167, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall2Hour", &H240, 169, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall2Minute", &H241, 170, row)

                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall3Day", &H242, 172, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall3Hour", &H243, 173, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall3Minute", &H244, 174, row)

                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall4Day", &H245, 176, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall4Hour", &H246, 177, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCall4Minute", &H247, 178, row)

                ' The test call and overdue groups start at &H24B (587) and &H24E (590). They come
                ' after the three single bytes at &H248 to &H24A, which are read further down. The
                ' overdue minute at &H250 (592) ends the timer range.
                SQL = SQL & SQLDecode.getNewSQLByte("TimersTestCallDay", &H24B, 182, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersTestCallHour", &H24C, 184, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersTestCallMinute", &H24D, 185, row)

                SQL = SQL & SQLDecode.getNewSQLByte("TimersOverdueDay", &H24E, 186, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersOverdueHour", &H24F, 188, row)
                SQL = SQL & SQLDecode.getNewSQLByte("TimersOverdueMinute", &H250, 189, row)

                'Byte 584
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCallRepeat", &H248, 179, row)

                'Byte 585
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCallInterval", &H249, 180, row)

                'Byte 586
                SQL = SQL & SQLDecode.getNewSQLByte("TimersSystemCallAwayMode", &H24A, 181, row)


                '=================================================================================
                'Calendar Events - None Required

                '=================================================================================
                'Whitelist (Internet) - None Required

                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & CustomerID
                ' Queued only: the updates for both tables are executed together at the end.
                tmpQueries.Add(SQL)
            Else
                ' A failed read of the main table is noted, but decoding goes on. The radio update
                ' can still be built, and it is then run in the batch even though the failure
                ' message will be shown.
                FailedToUpdate = True
            End If


            '==========================================================================================
            '==========================================================================================
            'RADIO TABLE
            '==========================================================================================
            '==========================================================================================

            SQLString = "tblMediMinder2Radio"

            ' The same DataTable is reused. FillDataTable resets it first, so no rows or columns
            ' from tblMediMinder2 remain in it.
            SQL = "SELECT * from " & SQLString & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(TableData, SQL) Then
                ' As with the main table, an empty result makes Rows(0) throw. The Catch then
                ' skips the whole batch, including the main table's statement already queued.
                row = TableData.Rows(0)
                SQL = "UPDATE " & SQLString & " SET "

                '=================================================================================
                'Radio Key (8 Keys)
                For I = 1 To 8

                    '=================================================================================
                    'Byte 376-407 Radio Key Identities
                    'Byte 408-439 Radio Detection Identities

                    'Key ID
                    tmpField = "RadioKey" & I & "IDCode"
                    ' Each key ID is 4 bytes read as hex text at 376 + (I - 1) * 4: key 1 at 376,
                    ' key 3 at 384 and key 8 at 404, so the eight IDs fill bytes 376 to 407.
                    tmpString = DataConversion.getHexString(ProductData, 376 + ((I - 1) * 4), 4)
                    If tmpString = "00000000" Then
                        tmpString = ""
                    End If

                    ' Field names are built from I, e.g. RadioKey3IDCode, so the table needs
                    ' columns numbered 1 to 8 for each kind. The item numbers run 95 + (I - 1),
                    ' from 95 for key 1 to 102 for key 8.
                    SQL = SQL & tmpField & " = '" & CheckData.CheckString(tmpString, row.Item(tmpField), 95 + (I - 1)) & "', "

                    'Detector ID
                    tmpField = "RadioDetector" & I & "IDCode"
                    ' Detector IDs follow the key IDs directly: 408 + (I - 1) * 4 gives 408 for
                    ' detector 1 and 436 for detector 8, ending at byte 439.
                    tmpString = DataConversion.getHexString(ProductData, 408 + ((I - 1) * 4), 4)
                    If tmpString = "00000000" Then
                        tmpString = ""
                    End If
                    ' Detector ID item numbers run from 119 to 126. Within each pass, the key
                    ' type, detector type, key option and detector option bytes that follow are
                    ' read from 440, 448, 456 and 464, each plus I - 1.
                    SQL = SQL & tmpField & " = '" & CheckData.CheckString(tmpString, row.Item(tmpField), 119 + (I - 1)) & "', "

                    '===============================================================
                    'Device Types
                    'RadioKey Type
                    'Byte 440-447
                    SQL = SQL & SQLDecode.getNewSQLByte("RadioKey" & I & "Type", 440 + I - 1, 111 + I - 1, row)

                    'RadioDetector Type
                    'Byte 448-455
                    SQL = SQL & SQLDecode.getNewSQLByte("RadioDetector" & I & "Type", 448 + I - 1, 135 + I - 1, row)

                    '===============================================================
                    'Device Options
                    'Day and Night. 2 = Home only.  1 = Away only. 3 = Home And Away
                    'RadioKey Option
                    'Byte 456-463
                    SQL = SQL & SQLDecode.getNewSQLByte("RadioKey" & I & "Option", 456 + I - 1, 103 + I - 1, row)

                    'RadioDetector Option
                    'Byte 464-471
                    SQL = SQL & SQLDecode.getNewSQLByte("RadioDetector" & I & "Option", 464 + I - 1, 127 + I - 1, row)

                Next

                ' Removing the last two characters drops the ", " after the final field before the
                ' WHERE clause is added. The hand-built pieces above end in that separator, and
                ' the Remove relies on the last piece doing the same.
                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & CustomerID
                tmpQueries.Add(SQL)
            Else
                ' A missing radio row is noted here, and the main table's statement is still run
                ' in the batch below.
                FailedToUpdate = True
            End If


            ' The list runs in one transaction, so either both UPDATE statements are written or
            ' neither is. If both reads failed, the list is empty and the call still returns True,
            ' but FailedToUpdate is already set.
            If clsDatabase.ExecuteSQLUpdateStatement(tmpQueries) = False Then
                FailedToUpdate = True
            End If

            ' One message covers a failed read of either table and a failed batch. The database's
            ' own error text goes to the debug log rather than into this message.
            If FailedToUpdate Then
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If

        Catch ex As Exception
            ' Any exception raised while the statements are built, such as Rows(0) on an empty
            ' table, lands here before the batch runs. Neither table is changed, and only the
            ' exception's message is shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try

    End Sub

#End Region


End Class
