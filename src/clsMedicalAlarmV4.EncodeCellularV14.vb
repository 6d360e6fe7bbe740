' Builds the cellular-variant programming image for a medical alarm unit as a byte array, with
' every setting at a fixed offset. It reads one row per customer from each of nine settings tables
' in a fixed order: phone, server, main unit, cellular, preferences, timers, events, radio and
' daylight saving. Each row's columns go into their offsets as raw bytes, ASCII text fields,
' bit-packed flag bytes or two-byte radio codes. Any failed table load or thrown exception aborts
' the build and returns Nothing, so callers get either a complete image or none.
Option Strict Off
Option Explicit On

Imports System.Collections.Specialized
Imports System.Windows.Forms

Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Only the customer's CustomerID and ProductModel are read from the argument. The ID goes into
    ''' every query, and the model sizes the buffer. With Option Strict Off, each DataRow.Item value
    ''' is narrowed to Byte, Integer or Boolean at run time. A null, non-numeric or out-of-range
    ''' column throws, and the Catch block below handles it.
    ''' </summary>
    Private Function EncodeProgramDataCellularV14(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim SQLQueryString As String
        Dim DataRow As DataRow
        Dim CustomerDataTable As New DataTable
        Dim Counter As Integer
        Dim FieldName As String
        Dim BitMaskedByte As BitVector32
        Dim TempValue As Integer
        Dim CustomerID As String = CustomerProductDetails.CustomerID.ToString
        ' The class's default indexed property, called with the product model, gives the array's
        ' upper bound, so the buffer holds that value plus one bytes. All start at zero, so any
        ' offset this method skips, or any field whose value is rejected, reaches the device as
        ' zero.
        Dim ProgramData(Me(CustomerProductDetails.ProductModel)) As Byte

        Try

            SQLQueryString = "SELECT * from tblMedicalAlarmV4Phone WHERE CustomerID = " & CustomerID
            ' FillDataTable reports success as a Boolean, and a False result ends the method with
            ' Nothing. One DataTable is reused for all nine queries, and each block reads only
            ' Rows(0). If a load succeeds but returns no rows, Rows(0) throws and the Catch block
            ' takes over.
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ' The account number takes 12 bytes at 60 to 71. The six phone numbers follow in
                ' 30-byte slots: 72, 102, 132, 162, 192 and 222. The last slot ends at 251, and
                ' the server block starts at 252.
                DataConversion.PlaceAsciiInBuffer(ProgramData, 60, DataRow.Item("ClientAccountNumber").ToString, 12)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 72, DataRow.Item("PhoneNumber1").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 102, DataRow.Item("PhoneNumber2").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 132, DataRow.Item("PhoneNumber3").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 162, DataRow.Item("PhoneNumber4").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 192, DataRow.Item("PhoneNumber5").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 222, DataRow.Item("PhoneNumber6").ToString, 30)
            Else
                ' This failure, like the server, main, cellular, radio and daylight-saving
                ' failures, returns Nothing without a message. Only the preferences, timers and
                ' events failures show a dialog.
                Return Nothing
            End If

            SQLQueryString = "SELECT * from tblMedicalAlarmV4Server WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ' Each server entry is 9 bytes: four IP bytes, highest-numbered byte first, then a
                ' 5-character ASCII port. So server 1 starts at 252, server 2 at 261, server 3 at
                ' 270 and server 4 at 279.
                ProgramData(252) = DataRow.Item("Server1IPAddressByte3")
                ProgramData(253) = DataRow.Item("Server1IPAddressByte2")
                ProgramData(254) = DataRow.Item("Server1IPAddressByte1")
                ProgramData(255) = DataRow.Item("Server1IPAddressByte0")
                TempValue = DataRow.Item("Server1PortNumber")
                ' A port outside 0 to 65535 is skipped, and its five bytes stay zero. A valid port
                ' is written as decimal text, so 8080 becomes the characters "8080". The first
                ' server's port offset comes from the constant EVENT_HISTORY_RECORDS_V21, while
                ' the other three use the literals 265, 274 and 283.
                If (TempValue >= 0) AndAlso (TempValue <= 65535) Then DataConversion.PlaceAsciiInBuffer(ProgramData, EVENT_HISTORY_RECORDS_V21, CStr(TempValue), 5)

                ProgramData(261) = DataRow.Item("Server2IPAddressByte3")
                ProgramData(262) = DataRow.Item("Server2IPAddressByte2")
                ProgramData(263) = DataRow.Item("Server2IPAddressByte1")
                ProgramData(264) = DataRow.Item("Server2IPAddressByte0")
                TempValue = DataRow.Item("Server2PortNumber")
                If (TempValue >= 0) AndAlso (TempValue <= 65535) Then DataConversion.PlaceAsciiInBuffer(ProgramData, 265, CStr(TempValue), 5)

                ProgramData(270) = DataRow.Item("Server3IPAddressByte3")
                ProgramData(271) = DataRow.Item("Server3IPAddressByte2")
                ProgramData(272) = DataRow.Item("Server3IPAddressByte1")
                ProgramData(273) = DataRow.Item("Server3IPAddressByte0")
                TempValue = DataRow.Item("Server3PortNumber")
                If (TempValue >= 0) AndAlso (TempValue <= 65535) Then DataConversion.PlaceAsciiInBuffer(ProgramData, 274, CStr(TempValue), 5)

                ProgramData(279) = DataRow.Item("Server4IPAddressByte3")
                ProgramData(280) = DataRow.Item("Server4IPAddressByte2")
                ProgramData(281) = DataRow.Item("Server4IPAddressByte1")
                ProgramData(282) = DataRow.Item("Server4IPAddressByte0")
                TempValue = DataRow.Item("Server4PortNumber")
                If (TempValue >= 0) AndAlso (TempValue <= 65535) Then DataConversion.PlaceAsciiInBuffer(ProgramData, 283, CStr(TempValue), 5)

            Else
                Return Nothing
            End If

            SQLQueryString = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ' The four input settings take consecutive bytes at 448 to 451.
                ProgramData(448) = DataRow.Item("Input1")
                ProgramData(449) = DataRow.Item("Input2")
                ProgramData(450) = DataRow.Item("Input3")
                ProgramData(451) = DataRow.Item("Input4")

                ' Each output takes three bytes in the order event, identity, function. Outputs 1
                ' to 3 and the radio output fill 468 to 479.
                ProgramData(468) = DataRow.Item("Output1Event")
                ProgramData(469) = DataRow.Item("Output1Identity")
                ProgramData(470) = DataRow.Item("Output1Function")

                ProgramData(471) = DataRow.Item("Output2Event")
                ProgramData(472) = DataRow.Item("Output2Identity")
                ProgramData(473) = DataRow.Item("Output2Function")

                ProgramData(474) = DataRow.Item("Output3Event")
                ProgramData(475) = DataRow.Item("Output3Identity")
                ProgramData(476) = DataRow.Item("Output3Function")

                ProgramData(477) = DataRow.Item("OutputRadioEvent")
                ProgramData(478) = DataRow.Item("OutputRadioIdentity")
                ProgramData(479) = DataRow.Item("OutputRadioFunction")

                ' The system block spans 508 to 523, and the assignments are not in offset order.
                ' Byte 512 is written below, after the line balance is converted.
                ProgramData(508) = DataRow.Item("SystemLightDim")
                ProgramData(509) = DataRow.Item("SystemListenPin")
                ProgramData(510) = DataRow.Item("SystemMicrophoneSensitivity")
                ProgramData(511) = DataRow.Item("SystemSpeakerVolume")
                ProgramData(513) = DataRow.Item("SystemLineInLevel")
                ProgramData(515) = DataRow.Item("SystemLineInLevelDTMF")
                ProgramData(516) = DataRow.Item("SystemLineInLevelTone")
                ProgramData(517) = DataRow.Item("SystemLineInLevelModem")
                ProgramData(514) = DataRow.Item("SystemLineOutLevel")
                ProgramData(518) = DataRow.Item("SystemLineOutLevelDTMF")
                ProgramData(519) = DataRow.Item("SystemLineOutLevelTone")
                ProgramData(520) = DataRow.Item("SystemLineOutLevelModem")

                TempValue = DataRow.Item("SystemLineBalance")
                ' The line balance arrives either as 0 to 127, which is stored as is, or as a
                ' value of 1000 or more, which maps onto 128 upward. For example, 1005 gives 1005
                ' - 1000 + 128 = 133. A value from 128 to 999 goes negative, and storing it as a
                ' byte throws OverflowException.
                If TempValue > 127 Then TempValue = TempValue - 1000 + 128
                ProgramData(512) = TempValue

                ProgramData(521) = DataRow.Item("SystemReportToneTime")
                ProgramData(522) = DataRow.Item("SystemReportQuiteTime")
                ProgramData(523) = DataRow.Item("SystemReportBetweenTime")

                ' The report settings take consecutive bytes from 584 to 594.
                ProgramData(584) = DataRow.Item("ReportPrimaryPhoneStartHour")
                ProgramData(585) = DataRow.Item("ReportPrimaryPhoneStopHour")
                ProgramData(586) = DataRow.Item("ReportSecondaryPhoneStartHour")
                ProgramData(587) = DataRow.Item("ReportSecondaryPhoneStopHour")
                ProgramData(588) = DataRow.Item("ReportMode")
                ProgramData(589) = DataRow.Item("ReportManualTest")
                ProgramData(590) = DataRow.Item("ReportAutoTest")
                ProgramData(591) = DataRow.Item("ReportMainsFailDelay")
                ProgramData(592) = DataRow.Item("ReportMainsFailRepeat")
                ProgramData(593) = DataRow.Item("ReportLowBatteryMainUnit")
                ProgramData(594) = DataRow.Item("ReportLowBatteryDetectors")

                ' Each melody uses a 32-byte slot: one tempo byte, then a 30-character tune.
                ' Doorbell 1 has its tempo at 604 and tune at 605 to 634, doorbell 2 uses 636/637,
                ' doorbell 3 668/669, and the ring tune 700/701. The slot's last byte, for example
                ' 635, is not written here.
                DataConversion.PlaceAsciiInBuffer(ProgramData, 605, DataRow.Item("MelodyDoorbell1Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 637, DataRow.Item("MelodyDoorbell2Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 669, DataRow.Item("MelodyDoorbell3Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProgramData, 701, DataRow.Item("MelodyRingTune").ToString, 30)

                ProgramData(604) = DataRow.Item("MelodyDoorbell1Tempo")
                ProgramData(636) = DataRow.Item("MelodyDoorbell2Tempo")
                ProgramData(668) = DataRow.Item("MelodyDoorbell3Tempo")
                ProgramData(700) = DataRow.Item("MelodyRingTempo")

            Else
                Return Nothing
            End If

            SQLQueryString = "SELECT * from tblMedicalAlarmV4Cellular WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ' The APN takes 20 bytes at 782 to 801, directly followed by the nine single-byte
                ' cellular settings at 802 to 810.
                DataConversion.PlaceAsciiInBuffer(ProgramData, 782, DataRow.Item("CellularAPN").ToString, 20)

                ProgramData(802) = DataRow.Item("CellularPollTime")
                ProgramData(803) = DataRow.Item("CellularMode")
                ProgramData(804) = DataRow.Item("CellularInLevel")
                ProgramData(805) = DataRow.Item("CellularInAttenuation")
                ProgramData(806) = DataRow.Item("CellularOutLevel")
                ProgramData(807) = DataRow.Item("CellularOutAttenuation")
                ProgramData(808) = DataRow.Item("CellularSidetoneGain")
                ProgramData(809) = DataRow.Item("CellularNetworkAMR")
                ProgramData(810) = DataRow.Item("CellularNetworkRate")

            Else
                Return Nothing
            End If

            SQLQueryString = "SELECT * from tblMedicalAlarmV4Preferences WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ' The scalar preferences take 488 to 496, then come three flag bytes at 497 to
                ' 499, then more scalars at 500 to 504.
                ProgramData(488) = DataRow.Item("PreferencesUnitButtons")
                ProgramData(489) = DataRow.Item("PreferencesUnitButtonsChannel")
                ProgramData(490) = DataRow.Item("PreferencesExitTime")
                ProgramData(491) = DataRow.Item("PreferencesPreAlarmTime")
                ProgramData(492) = DataRow.Item("PreferencesLockout")
                ProgramData(493) = DataRow.Item("PreferencesSupervision")
                ProgramData(494) = DataRow.Item("PreferencesInactivityTimer")
                ProgramData(495) = DataRow.Item("PreferencesPhonePriority")
                ProgramData(496) = DataRow.Item("PreferencesAnswerCall")

                ' Indexing a BitVector32 with a mask sets or clears those bits, and each Boolean
                ' column sets one bit. For example, if only pendants 1 and 3 are enabled, Data is
                ' 1 + 4 = 5. Only the low eight bits are ever set, so Data always fits the byte it
                ' is stored in.
                BitMaskedByte = New BitVector32(0)
                BitMaskedByte(1) = DataRow.Item("PreferencesCallbackPendant1")
                BitMaskedByte(2) = DataRow.Item("PreferencesCallbackPendant2")
                BitMaskedByte(4) = DataRow.Item("PreferencesCallbackPendant3")
                BitMaskedByte(8) = DataRow.Item("PreferencesCallbackPendant4")
                BitMaskedByte(16) = DataRow.Item("PreferencesCallbackPendant5")
                BitMaskedByte(32) = DataRow.Item("PreferencesCallbackPendant6")
                BitMaskedByte(64) = DataRow.Item("PreferencesCallbackPendant7")
                BitMaskedByte(128) = DataRow.Item("PreferencesCallbackPendant8")
                ProgramData(497) = BitMaskedByte.Data

                BitMaskedByte = New BitVector32(0)
                BitMaskedByte(1) = DataRow.Item("PreferencesCallbackDevice1")
                BitMaskedByte(2) = DataRow.Item("PreferencesCallbackDevice2")
                BitMaskedByte(4) = DataRow.Item("PreferencesCallbackDevice3")
                BitMaskedByte(8) = DataRow.Item("PreferencesCallbackDevice4")
                BitMaskedByte(16) = DataRow.Item("PreferencesCallbackDevice5")
                BitMaskedByte(32) = DataRow.Item("PreferencesCallbackDevice6")
                BitMaskedByte(64) = DataRow.Item("PreferencesCallbackDevice7")
                BitMaskedByte(128) = DataRow.Item("PreferencesCallbackDevice8")
                ProgramData(498) = BitMaskedByte.Data

                BitMaskedByte = New BitVector32(0)
                ' Only five flags exist here, bits 0 to 4, so this byte ranges from 0 to 31. The
                ' main unit's callback uses bit value 16.
                BitMaskedByte(1) = DataRow.Item("PreferencesCallbackInput1")
                BitMaskedByte(2) = DataRow.Item("PreferencesCallbackInput2")
                BitMaskedByte(4) = DataRow.Item("PreferencesCallbackInput3")
                BitMaskedByte(8) = DataRow.Item("PreferencesCallbackInput4")
                BitMaskedByte(16) = DataRow.Item("PreferencesCallbackMainUnit")
                ProgramData(499) = BitMaskedByte.Data

                ProgramData(500) = DataRow.Item("PreferencesPABXTones")
                ProgramData(501) = DataRow.Item("PreferencesPhoneRings")
                ProgramData(502) = DataRow.Item("PreferencesCountryDial")
                ProgramData(503) = DataRow.Item("PreferencesRemoteAccess")
                ProgramData(504) = DataRow.Item("PreferencesRS232BaudRate")
            Else
                ' This block, the timers block and the events block show a dialog before returning
                ' Nothing. The other table failures return silently.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            SQLQueryString = "SELECT * from tblMedicalAlarmV4Timers WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ' Each timer group holds four schedules of three bytes each (day, hour, minute),
                ' so each group spans 12 bytes. System calls use 528 to 539, test calls 540 to 551
                ' and pill reminders 552 to 563. For example, Counter = 2 writes
                ' TimersTestCall3Hour to 541 + 6 = 547.
                For Counter = 0 To 3
                    ProgramData((528 + (Counter * 3))) = DataRow.Item("TimersSystemCall" & (Counter + 1).ToString & "Day")
                    ProgramData((529 + (Counter * 3))) = DataRow.Item("TimersSystemCall" & (Counter + 1).ToString & "Hour")
                    ProgramData((530 + (Counter * 3))) = DataRow.Item("TimersSystemCall" & (Counter + 1).ToString & "Minute")
                    ProgramData((540 + (Counter * 3))) = DataRow.Item("TimersTestCall" & (Counter + 1).ToString & "Day")
                    ProgramData((541 + (Counter * 3))) = DataRow.Item("TimersTestCall" & (Counter + 1).ToString & "Hour")
                    ProgramData((542 + (Counter * 3))) = DataRow.Item("TimersTestCall" & (Counter + 1).ToString & "Minute")
                    ProgramData((552 + (Counter * 3))) = DataRow.Item("TimersPillReminder" & (Counter + 1).ToString & "Day")
                    ProgramData((553 + (Counter * 3))) = DataRow.Item("TimersPillReminder" & (Counter + 1).ToString & "Hour")
                    ProgramData((554 + (Counter * 3))) = DataRow.Item("TimersPillReminder" & (Counter + 1).ToString & "Minute")
                Next Counter

                ' The repeat count and interval follow directly after the last pill-reminder
                ' minute at 563.
                ProgramData(564) = DataRow.Item("TimersSystemRepeat")
                ProgramData(565) = DataRow.Item("TimersSystemInterval")
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            SQLQueryString = "SELECT * from tblMedicalAlarmV4Events WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ' Each event takes a pair of bytes: its setting, then its reports value. The
                ' fifteen pairs run from 732 to 761.
                ProgramData(732) = DataRow.Item("EventsActivate")
                ProgramData(733) = DataRow.Item("EventsActivateReports")
                ProgramData(734) = DataRow.Item("EventsHelpAlarm")
                ProgramData(735) = DataRow.Item("EventsHelpAlarmReports")
                ProgramData(736) = DataRow.Item("EventsCallAlarm")
                ProgramData(737) = DataRow.Item("EventsCallAlarmReports")
                ProgramData(738) = DataRow.Item("EventsAutoExclude")
                ProgramData(739) = DataRow.Item("EventsAutoExcludeReports")
                ProgramData(740) = DataRow.Item("EventsTrouble")
                ProgramData(741) = DataRow.Item("EventsTroubleReports")
                ProgramData(742) = DataRow.Item("EventsLowBattery")
                ProgramData(743) = DataRow.Item("EventsLowBatteryReports")
                ProgramData(744) = DataRow.Item("EventsMainsFail")
                ProgramData(745) = DataRow.Item("EventsMainsFailReports")
                ProgramData(746) = DataRow.Item("EventsLineFail")
                ProgramData(747) = DataRow.Item("EventsLineFailReports")
                ProgramData(748) = DataRow.Item("EventsPortFail")
                ProgramData(749) = DataRow.Item("EventsPortFailReports")
                ProgramData(750) = DataRow.Item("EventsPreAlarm")
                ProgramData(751) = DataRow.Item("EventsPreAlarmReports")
                ProgramData(752) = DataRow.Item("EventsExitDelay")
                ProgramData(753) = DataRow.Item("EventsExitDelayReports")
                ProgramData(754) = DataRow.Item("EventsArm")
                ProgramData(755) = DataRow.Item("EventsArmReports")
                ProgramData(756) = DataRow.Item("EventsPhoneReportFail")
                ProgramData(757) = DataRow.Item("EventsPhoneReportFailReports")
                ProgramData(758) = DataRow.Item("EventsSupervision")
                ProgramData(759) = DataRow.Item("EventsSupervisionReports")
                ProgramData(760) = DataRow.Item("EventsInactivity")
                ProgramData(761) = DataRow.Item("EventsInactivityReports")
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            SQLQueryString = "SELECT * from tblMedicalAlarmV4Radio WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ' There are eight keys and eight detectors. Each has a two-byte ID code: keys use
                ' 288 to 303 and detectors 304 to 319. Next come the key types at 320 to 327,
                ' detector types at 328 to 335, key options at 336 to 343 and detector options at
                ' 344 to 351. For example, Counter = 7 puts RadioDetector8IDCode at 304 + 14 =
                ' 318.
                For Counter = 0 To 7
                    FieldName = "RadioKey" & CStr(Counter + 1) & "IDCode"
                    ' The column is converted with CStr before being handed to
                    ' PlaceRadioCodeStringInMessage. A null column makes CStr throw, which ends in
                    ' the Catch block.
                    DataConversion.PlaceRadioCodeStringInMessage(ProgramData, 288 + (Counter * 2), CStr(DataRow.Item(FieldName)), 2)

                    FieldName = "RadioDetector" & CStr(Counter + 1) & "IDCode"
                    DataConversion.PlaceRadioCodeStringInMessage(ProgramData, 304 + (Counter * 2), CStr(DataRow.Item(FieldName)), 2)

                    FieldName = "RadioKey" & CStr(Counter + 1) & "Type"
                    ProgramData(320 + Counter) = DataRow.Item(FieldName)

                    FieldName = "RadioDetector" & CStr(Counter + 1) & "Type"
                    ProgramData(328 + Counter) = DataRow.Item(FieldName)

                    FieldName = "RadioKey" & CStr(Counter + 1) & "Option"
                    ProgramData(336 + Counter) = DataRow.Item(FieldName)

                    FieldName = "RadioDetector" & CStr(Counter + 1) & "Option"
                    ProgramData(344 + Counter) = DataRow.Item(FieldName)
                Next Counter
            Else
                Return Nothing
            End If

            SQLQueryString = "SELECT * from tblMedicalAlarmV4DaylightSaving WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(CustomerDataTable, SQLQueryString) Then
                DataRow = CustomerDataTable.Rows(0)

                ProgramData(762) = DataRow.Item("DaylightSavingBeginOrdinal")
                ProgramData(763) = DataRow.Item("DaylightSavingBeginDay")
                ' Months are stored one lower than the table value, so March (3) is written as 2.
                ' The subtraction produces an Integer, so a stored month of 0 gives -1, and
                ' assigning that to the byte throws OverflowException.
                ProgramData(764) = CByte(DataRow.Item("DaylightSavingBeginMonth")) - 1
                ProgramData(765) = DataRow.Item("DaylightSavingEndOrdinal")
                ProgramData(766) = DataRow.Item("DaylightSavingEndDay")
                ProgramData(767) = CByte(DataRow.Item("DaylightSavingEndMonth")) - 1
            Else
                Return Nothing
            End If

        Catch Exception As Exception
            ' Every exception inside the Try, including conversion and overflow errors from any
            ' column, shows its message in a dialog. The partly filled buffer is then discarded.
            MsgBox(Exception.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try

        ' This point is reached only after all nine tables have loaded and every value has
        ' converted. Offsets not listed above remain zero.
        Return ProgramData
    End Function

End Class
