' Builds the byte image that programs a cellular/PSTN medical alarm unit, using one customer's
' settings read from nine database tables. The tables are read in a fixed order: phone, server,
' main settings, cellular, preferences, timers, events, radio and daylight saving. Each query
' fills the same DataTable, and the code reads only its first row, writing each column to a fixed
' offset in one shared buffer. Text fields go through PlaceAsciiInBuffer, radio ID codes through
' PlaceRadioCodeStringInMessage, and everything else is one byte per value. A failed query or any
' exception ends the build and returns Nothing instead of a partial buffer.
Imports System.IO.Ports
Imports System.Collections.Specialized

Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Lowest unit version for which the RS232 and SMS report bytes at offsets 751 to 757 are
    ''' written. The value compared is Globals.cCustomer.Version, not anything on the customer
    ''' passed in; below this version those bytes stay zero.
    ''' </summary>
    Private Const LATEST_VERSION_CELLULAR As Integer = 24
    ''' <summary>
    ''' Encodes supplied Customer object into a byte array.  Uses the most recent settings in the database
    ''' </summary>
    Private Function EncodeProgramDataCellularPSTNV19(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' The ID is joined straight into every SQL string below, so the same text selects the
        ' matching row in each table.
        Dim CustomerID As String = CustomerProductDetails.CustomerID.ToString
        ' A VB array bound is the upper index, so the buffer has one more byte than the value Me
        ' returns for the product model. Every byte starts at zero, so any offset not written
        ' below is sent as zero.
        Dim EncodedCustomer(Me(CustomerProductDetails.ProductModel)) As Byte
        Dim SqlString As String
        ' One DataTable is shared by all nine queries; after each fill, only Rows(0) is read.
        Dim Dt As New DataTable
        Dim Dr As DataRow
        Dim I As Integer
        Dim strFieldName As String
        ' Used to pack eight True/False columns into one byte by mask; a new instance is made for
        ' each byte so that no bits carry over.
        Dim bvData As BitVector32
        Dim intTmp As Integer
        Try
            SqlString = "SELECT * from tblMedicalAlarmV4Phone WHERE CustomerID = " & CustomerID
            ' A False result returns Nothing with no message for this table; only the preferences,
            ' timers and events sections show a message box first.
            If FillDataTable(Dt, SqlString) = True Then
                ' If the query succeeds but returns no rows, Rows(0) throws, and the Catch below
                ' reports the error and returns Nothing.
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' The account number takes 12 bytes (60 to 71). The six phone numbers follow back
                ' to back in 30-byte fields, from 72 up to 251.
                PlaceAsciiInBuffer(EncodedCustomer, 60, Dr("ClientAccountNumber").ToString, 12)
                PlaceAsciiInBuffer(EncodedCustomer, 72, Dr("PhoneNumber1").ToString, 30)
                PlaceAsciiInBuffer(EncodedCustomer, 102, Dr("PhoneNumber2").ToString, 30)
                PlaceAsciiInBuffer(EncodedCustomer, 132, Dr("PhoneNumber3").ToString, 30)
                PlaceAsciiInBuffer(EncodedCustomer, 162, Dr("PhoneNumber4").ToString, 30)
                PlaceAsciiInBuffer(EncodedCustomer, 192, Dr("PhoneNumber5").ToString, 30)
                PlaceAsciiInBuffer(EncodedCustomer, 222, Dr("PhoneNumber6").ToString, 30)
            Else
                Return Nothing
            End If
            SqlString = "SELECT * from tblMedicalAlarmV4Server WHERE CustomerID = " & CustomerID
            If FillDataTable(Dt, SqlString) = True Then
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' Each server block is 40 bytes: a 30-byte URL, then a 5-byte port at URL offset
                ' plus 35. That leaves offsets 282 to 286 (and likewise in the other blocks)
                ' untouched at zero.
                PlaceAsciiInBuffer(EncodedCustomer, 252, Dr("Server1URL").ToString, 30)
                ' The port is written as decimal text, not binary. For example, 8080 becomes
                ' "8080", which is four characters in a five-byte field. A port outside 0 to
                ' 65535, such as 70000, is skipped, so its field stays zero; a null port makes
                ' CInt throw into the Catch.
                intTmp = CInt(Dr("Server1PortNumber"))
                If intTmp >= 0 AndAlso intTmp <= 65535 Then
                    PlaceAsciiInBuffer(EncodedCustomer, 287, intTmp.ToString, 5)
                End If
                ' Server 2 starts 40 bytes after server 1, with the same URL-then-port layout.
                PlaceAsciiInBuffer(EncodedCustomer, 292, Dr("Server2URL").ToString, 30)
                intTmp = CInt(Dr("Server2PortNumber"))
                If intTmp >= 0 AndAlso intTmp <= 65535 Then
                    PlaceAsciiInBuffer(EncodedCustomer, 327, intTmp.ToString, 5)
                End If
                PlaceAsciiInBuffer(EncodedCustomer, 332, Dr("Server3URL").ToString, 30)
                intTmp = CInt(Dr("Server3PortNumber"))
                If intTmp >= 0 AndAlso intTmp <= 65535 Then
                    PlaceAsciiInBuffer(EncodedCustomer, 367, intTmp.ToString, 5)
                End If
                PlaceAsciiInBuffer(EncodedCustomer, 372, Dr("Server4URL").ToString, 30)
                intTmp = CInt(Dr("Server4PortNumber"))
                If intTmp >= 0 AndAlso intTmp <= 65535 Then
                    PlaceAsciiInBuffer(EncodedCustomer, 407, intTmp.ToString, 5)
                End If
            Else
                Return Nothing
            End If
            ' The main settings row supplies inputs, outputs, system levels, reports and melodies,
            ' each at its own offsets.
            SqlString = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " & CustomerID
            If FillDataTable(Dt, SqlString) = True Then
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' The four input settings take single bytes at 604 to 607. Any value outside 0 to
                ' 255 makes CByte throw, which ends in the Catch.
                EncodedCustomer(604) = CByte(Dr("Input1"))
                EncodedCustomer(605) = CByte(Dr("Input2"))
                EncodedCustomer(606) = CByte(Dr("Input3"))
                EncodedCustomer(607) = CByte(Dr("Input4"))
                'Output1 to Output3 and Output Radio
                EncodedCustomer(624) = CByte(Dr("Output1Event"))
                ' Each output uses three consecutive bytes (event, identity, function): outputs 1
                ' to 3 at 624 to 632, and the radio output at 633 to 635.
                EncodedCustomer(625) = CByte(Dr("Output1Identity"))
                EncodedCustomer(626) = CByte(Dr("Output1Function"))
                EncodedCustomer(627) = CByte(Dr("Output2Event"))
                EncodedCustomer(628) = CByte(Dr("Output2Identity"))
                EncodedCustomer(629) = CByte(Dr("Output2Function"))
                EncodedCustomer(630) = CByte(Dr("Output3Event"))
                EncodedCustomer(631) = CByte(Dr("Output3Identity"))
                EncodedCustomer(632) = CByte(Dr("Output3Function"))
                EncodedCustomer(633) = CByte(Dr("OutputRadioEvent"))
                EncodedCustomer(634) = CByte(Dr("OutputRadioIdentity"))
                EncodedCustomer(635) = CByte(Dr("OutputRadioFunction"))
                'System Levels, Timers, Reports
                EncodedCustomer(664) = CByte(Dr("SystemLightDim"))
                EncodedCustomer(665) = CByte(Dr("SystemListenPin"))
                EncodedCustomer(666) = CByte(Dr("SystemMicrophoneSensitivity"))
                EncodedCustomer(667) = CByte(Dr("SystemSpeakerVolume"))
                ' These are written out of address order: line in at 669 and line out at 670, then
                ' the DTMF, tone and modem sub-levels at 671 to 673 (in) and 674 to 676 (out).
                EncodedCustomer(669) = CByte(Dr("SystemLineInLevel"))                           'Line In
                EncodedCustomer(671) = CByte(Dr("SystemLineInLevelDTMF"))
                EncodedCustomer(672) = CByte(Dr("SystemLineInLevelTone"))
                EncodedCustomer(673) = CByte(Dr("SystemLineInLevelModem"))
                EncodedCustomer(670) = CByte(Dr("SystemLineOutLevel"))                          'Line Out
                EncodedCustomer(674) = CByte(Dr("SystemLineOutLevelDTMF"))
                EncodedCustomer(675) = CByte(Dr("SystemLineOutLevelTone"))
                EncodedCustomer(676) = CByte(Dr("SystemLineOutLevelModem"))
                ' Stored values up to 127 are sent unchanged. Larger values are treated as
                ' 1000-based and shifted into the upper byte range: for example, 1005 becomes 1005
                ' - 1000 + 128 = 133. A stored value such as 200 gives -672, which CByte cannot
                ' hold, so the Catch ends the build.
                intTmp = CInt(Dr("SystemLineBalance"))
                If intTmp > 127 Then
                    intTmp = intTmp - 1000 + 128                                                'Line Balance (1000 is the offset value)
                End If
                EncodedCustomer(668) = CByte(intTmp)
                EncodedCustomer(677) = CByte(Dr("SystemReportPreTime"))
                EncodedCustomer(678) = CByte(Dr("SystemReportToneTime"))
                EncodedCustomer(679) = CByte(Dr("SystemReportQuiteTime"))
                EncodedCustomer(680) = CByte(Dr("SystemReportBetweenTime"))
                EncodedCustomer(681) = CByte(Dr("SystemRadioRepeater"))
                ' Report settings run contiguously from 740 to 750. The version-gated bytes that
                ' follow continue the run from 751.
                EncodedCustomer(740) = CByte(Dr("ReportPrimaryPhoneStartHour"))
                EncodedCustomer(741) = CByte(Dr("ReportPrimaryPhoneStopHour"))
                EncodedCustomer(742) = CByte(Dr("ReportSecondaryPhoneStartHour"))
                EncodedCustomer(743) = CByte(Dr("ReportSecondaryPhoneStopHour"))
                EncodedCustomer(744) = CByte(Dr("ReportMode"))
                EncodedCustomer(745) = CByte(Dr("ReportManualTest"))
                EncodedCustomer(746) = CByte(Dr("ReportAutoTest"))
                EncodedCustomer(747) = CByte(Dr("ReportMainsFailDelay"))
                EncodedCustomer(748) = CByte(Dr("ReportMainsFailRepeat"))
                EncodedCustomer(749) = CByte(Dr("ReportLowBatteryMainUnit"))
                EncodedCustomer(750) = CByte(Dr("ReportLowBatteryDetectors"))
                ' On older units the block 751 to 757 is left at zero, and none of its columns are
                ' read.
                If Globals.cCustomer.Version >= LATEST_VERSION_CELLULAR Then
                    EncodedCustomer(751) = CByte(Dr("ReportRS232Tx"))
                    EncodedCustomer(752) = 0
                    ' Byte 752 is a flag set. Include-address sets bit 0, header bit 1, timestamp
                    ' bit 2 and ASCII format bit 7, while bits 3 to 6 stay clear. For example,
                    ' include-address plus ASCII format gives &H81, which is 129.
                    If CBool(Dr.Item("ReportRS232TxZenritroIncludeAddressByte")) = True Then EncodedCustomer(752) = EncodedCustomer(752) Or &H1%
                    If CBool(Dr.Item("ReportRS232TxZenritroHeader")) = True Then EncodedCustomer(752) = EncodedCustomer(752) Or &H2%
                    If CBool(Dr.Item("ReportRS232TxZenritroIncludeTimeStamp")) = True Then EncodedCustomer(752) = EncodedCustomer(752) Or &H4%
                    If CBool(Dr.Item("ReportRS232TxZenritroAsciiFormat")) = True Then EncodedCustomer(752) = EncodedCustomer(752) Or &H80%
                    EncodedCustomer(753) = CByte(Dr("ReportRS232TxPoll"))
                    EncodedCustomer(754) = CByte(Dr("ReportSMSTx"))
                    EncodedCustomer(755) = 0
                    ' Byte 755 uses the same bit layout for SMS as 752 does for RS232.
                    If CBool(Dr.Item("ReportSMSTxZenritroIncludeAddressByte")) = True Then EncodedCustomer(755) = EncodedCustomer(755) Or &H1%
                    If CBool(Dr.Item("ReportSMSTxZenritroHeader")) = True Then EncodedCustomer(755) = EncodedCustomer(755) Or &H2%
                    If CBool(Dr.Item("ReportSMSTxZenritroIncludeTimeStamp")) = True Then EncodedCustomer(755) = EncodedCustomer(755) Or &H4%
                    If CBool(Dr.Item("ReportSMSTxZenritroAsciiFormat")) = True Then EncodedCustomer(755) = EncodedCustomer(755) Or &H80%
                    EncodedCustomer(756) = CByte(Dr("ReportSMSTxPoll"))
                    EncodedCustomer(757) = CByte(Dr("ReportSMSResponse"))
                End If
                ' Each melody is a 32-byte block: one tempo byte, then 30 characters of tune. The
                ' blocks start at 760, 792, 824 and 856, so the last byte of each block (791, 823,
                ' and so on) is never written.
                PlaceAsciiInBuffer(EncodedCustomer, 761, Dr("MelodyDoorbell1Tune").ToString, 30)
                PlaceAsciiInBuffer(EncodedCustomer, 793, Dr("MelodyDoorbell2Tune").ToString, 30)
                PlaceAsciiInBuffer(EncodedCustomer, 825, Dr("MelodyDoorbell3Tune").ToString, 30)
                PlaceAsciiInBuffer(EncodedCustomer, 857, Dr("MelodyRingTune").ToString, 30)
                EncodedCustomer(760) = CByte(Dr("MelodyDoorbell1Tempo"))
                EncodedCustomer(792) = CByte(Dr("MelodyDoorbell2Tempo"))
                EncodedCustomer(824) = CByte(Dr("MelodyDoorbell3Tempo"))
                EncodedCustomer(856) = CByte(Dr("MelodyRingTempo"))
            Else
                Return Nothing
            End If
            SqlString = "SELECT * from tblMedicalAlarmV4Cellular WHERE CustomerID = " & CustomerID
            If FillDataTable(Dt, SqlString) = True Then
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' The APN takes 20 bytes (938 to 957), and the nine cellular settings follow at
                ' 958 to 966.
                PlaceAsciiInBuffer(EncodedCustomer, 938, Dr("CellularAPN").ToString, 20)
                EncodedCustomer(958) = CByte(Dr("CellularPollTime"))
                EncodedCustomer(959) = CByte(Dr("CellularMode"))
                EncodedCustomer(960) = CByte(Dr("CellularInLevel"))
                EncodedCustomer(961) = CByte(Dr("CellularInAttenuation"))
                EncodedCustomer(962) = CByte(Dr("CellularOutLevel"))
                EncodedCustomer(963) = CByte(Dr("CellularOutAttenuation"))
                EncodedCustomer(964) = CByte(Dr("CellularSidetoneGain"))
                EncodedCustomer(965) = CByte(Dr("CellularNetworkAMR"))
                EncodedCustomer(966) = CByte(Dr("CellularNetworkRate"))
            Else
                Return Nothing
            End If

            SqlString = "SELECT * from tblMedicalAlarmV4Preferences WHERE CustomerID = " & CustomerID
            If FillDataTable(Dt, SqlString) = True Then
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' Preference bytes run from 644 to 660 and fill part of the gap between the output
                ' block and the system levels at 664.
                EncodedCustomer(644) = CByte(Dr("PreferencesUnitButtons"))
                EncodedCustomer(645) = CByte(Dr("PreferencesUnitButtonsChannel"))
                EncodedCustomer(646) = CByte(Dr("PreferencesExitTime"))
                EncodedCustomer(647) = CByte(Dr("PreferencesPreAlarmTime"))
                EncodedCustomer(648) = CByte(Dr("PreferencesLockout"))
                EncodedCustomer(649) = CByte(Dr("PreferencesSupervision"))
                EncodedCustomer(650) = CByte(Dr("PreferencesInactivityTimer"))
                EncodedCustomer(651) = CByte(Dr("PreferencesPhonePriority"))
                EncodedCustomer(652) = CByte(Dr("PreferencesAnswerCall"))
                ' BitVector32.Item(mask) sets or clears the bits in mask, so masks 1 to 128 give
                ' bits 0 to 7, and Data never exceeds 255. For example, callback on pendants 1 and
                ' 3 only gives 1 + 4 = 5.
                bvData = New BitVector32(0)
                bvData.Item(1) = CBool(Dr("PreferencesCallbackPendant1"))
                bvData.Item(2) = CBool(Dr("PreferencesCallbackPendant2"))
                bvData.Item(4) = CBool(Dr("PreferencesCallbackPendant3"))
                bvData.Item(8) = CBool(Dr("PreferencesCallbackPendant4"))
                bvData.Item(16) = CBool(Dr("PreferencesCallbackPendant5"))
                bvData.Item(32) = CBool(Dr("PreferencesCallbackPendant6"))
                bvData.Item(64) = CBool(Dr("PreferencesCallbackPendant7"))
                bvData.Item(128) = CBool(Dr("PreferencesCallbackPendant8"))
                EncodedCustomer(653) = CByte(bvData.Data)
                bvData = New BitVector32(0)
                bvData.Item(1) = CBool(Dr("PreferencesCallbackDevice1"))
                bvData.Item(2) = CBool(Dr("PreferencesCallbackDevice2"))
                bvData.Item(4) = CBool(Dr("PreferencesCallbackDevice3"))
                bvData.Item(8) = CBool(Dr("PreferencesCallbackDevice4"))
                bvData.Item(16) = CBool(Dr("PreferencesCallbackDevice5"))
                bvData.Item(32) = CBool(Dr("PreferencesCallbackDevice6"))
                bvData.Item(64) = CBool(Dr("PreferencesCallbackDevice7"))
                bvData.Item(128) = CBool(Dr("PreferencesCallbackDevice8"))
                EncodedCustomer(654) = CByte(bvData.Data)
                ' Only five flags go into this byte: inputs 1 to 4 in bits 0 to 3 and the main
                ' unit in bit 4. Bits 5 to 7 are always zero.
                bvData = New BitVector32(0)
                bvData.Item(1) = CBool(Dr("PreferencesCallbackInput1"))
                bvData.Item(2) = CBool(Dr("PreferencesCallbackInput2"))
                bvData.Item(4) = CBool(Dr("PreferencesCallbackInput3"))
                bvData.Item(8) = CBool(Dr("PreferencesCallbackInput4"))
                bvData.Item(16) = CBool(Dr("PreferencesCallbackMainUnit"))
                EncodedCustomer(655) = CByte(bvData.Data)
                EncodedCustomer(656) = CByte(Dr("PreferencesPABXTones"))
                EncodedCustomer(657) = CByte(Dr("PreferencesPhoneRings"))
                EncodedCustomer(658) = CByte(Dr("PreferencesCountryDial"))
                EncodedCustomer(659) = CByte(Dr("PreferencesRemoteAccess"))
                EncodedCustomer(660) = CByte(Dr("PreferencesRS232BaudRate"))
            Else
                ' Unlike the first four sections, a failed fill here shows a message box before
                ' returning Nothing.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            SqlString = "SELECT * from tblMedicalAlarmV4Timers WHERE CustomerID = " & CustomerID
            If FillDataTable(Dt, SqlString) = True Then
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' This builds three tables of four day/hour/minute triplets each: system calls at
                ' 684 to 695, test calls at 696 to 707 and pill reminders at 708 to 719. For
                ' example, I = 2 reads the "TimersSystemCall3" columns into 690, 691 and 692, and
                ' the "TimersPillReminder3" columns into 714 to 716.
                For I = 0 To 3
                    'System Call 1 day
                    EncodedCustomer(684 + (I * 3)) = CByte(Dr("TimersSystemCall" & (I + 1).ToString & "Day"))
                    'System Call 1 Hour
                    EncodedCustomer(685 + (I * 3)) = CByte(Dr("TimersSystemCall" & (I + 1).ToString & "Hour"))
                    'System Call 1 Min
                    EncodedCustomer(686 + (I * 3)) = CByte(Dr("TimersSystemCall" & (I + 1).ToString & "Minute"))
                    'Test Call 1 day
                    EncodedCustomer(696 + (I * 3)) = CByte(Dr("TimersTestCall" & (I + 1).ToString & "Day"))
                    'Test Call 1 Hour
                    EncodedCustomer(697 + (I * 3)) = CByte(Dr("TimersTestCall" & (I + 1).ToString & "Hour"))
                    'Test Call 1 Min
                    EncodedCustomer(698 + (I * 3)) = CByte(Dr("TimersTestCall" & (I + 1).ToString & "Minute"))
                    'Pill Reminder 1 day
                    EncodedCustomer(708 + (I * 3)) = CByte(Dr("TimersPillReminder" & (I + 1).ToString & "Day"))
                    'Pill Reminder 1 Hour
                    EncodedCustomer(709 + (I * 3)) = CByte(Dr("TimersPillReminder" & (I + 1).ToString & "Hour"))
                    'Pill Reminder 1 Min
                    EncodedCustomer(710 + (I * 3)) = CByte(Dr("TimersPillReminder" & (I + 1).ToString & "Minute"))
                Next
                ' The repeat and interval bytes sit right after the last pill reminder triplet,
                ' which ends at 719.
                EncodedCustomer(720) = CByte(Dr("TimersSystemRepeat"))
                EncodedCustomer(721) = CByte(Dr("TimersSystemInterval"))
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            SqlString = "SELECT * from tblMedicalAlarmV4Events WHERE CustomerID = " & CustomerID
            If FillDataTable(Dt, SqlString) = True Then
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' Events are stored as pairs, with the event setting at an even offset and its
                ' report setting in the next byte. There are fifteen pairs, covering 888 to 917.
                EncodedCustomer(888) = CByte(Dr("EventsActivate"))
                EncodedCustomer(889) = CByte(Dr("EventsActivateReports"))
                EncodedCustomer(890) = CByte(Dr("EventsHelpAlarm"))
                EncodedCustomer(891) = CByte(Dr("EventsHelpAlarmReports"))
                EncodedCustomer(892) = CByte(Dr("EventsCallAlarm"))
                EncodedCustomer(893) = CByte(Dr("EventsCallAlarmReports"))
                EncodedCustomer(894) = CByte(Dr("EventsAutoExclude"))
                EncodedCustomer(895) = CByte(Dr("EventsAutoExcludeReports"))
                EncodedCustomer(896) = CByte(Dr("EventsTrouble"))
                EncodedCustomer(897) = CByte(Dr("EventsTroubleReports"))
                EncodedCustomer(898) = CByte(Dr("EventsLowBattery"))
                EncodedCustomer(899) = CByte(Dr("EventsLowBatteryReports"))
                EncodedCustomer(900) = CByte(Dr("EventsMainsFail"))
                EncodedCustomer(901) = CByte(Dr("EventsMainsFailReports"))
                EncodedCustomer(902) = CByte(Dr("EventsLineFail"))
                EncodedCustomer(903) = CByte(Dr("EventsLineFailReports"))
                EncodedCustomer(904) = CByte(Dr("EventsPortFail"))
                EncodedCustomer(905) = CByte(Dr("EventsPortFailReports"))
                EncodedCustomer(906) = CByte(Dr("EventsPreAlarm"))
                EncodedCustomer(907) = CByte(Dr("EventsPreAlarmReports"))
                EncodedCustomer(908) = CByte(Dr("EventsExitDelay"))
                EncodedCustomer(909) = CByte(Dr("EventsExitDelayReports"))
                EncodedCustomer(910) = CByte(Dr("EventsArm"))
                EncodedCustomer(911) = CByte(Dr("EventsArmReports"))
                EncodedCustomer(912) = CByte(Dr("EventsPhoneReportFail"))
                EncodedCustomer(913) = CByte(Dr("EventsPhoneReportFailReports"))
                EncodedCustomer(914) = CByte(Dr("EventsSupervision"))
                EncodedCustomer(915) = CByte(Dr("EventsSupervisionReports"))
                EncodedCustomer(916) = CByte(Dr("EventsInactivity"))
                EncodedCustomer(917) = CByte(Dr("EventsInactivityReports"))
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            SqlString = "SELECT * from tblMedicalAlarmV4Radio WHERE CustomerID = " & CustomerID
            If FillDataTable(Dt, SqlString) = True Then
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' Handles eight keys and eight detectors. ID codes take 4 bytes each, with keys at
                ' 412 to 443 and detectors at 444 to 475. Then come one byte each for key types
                ' (476 to 483), detector types (484 to 491), key options (492 to 499) and detector
                ' options (500 to 507). For example, I = 7 places key 8's code at 440 and its type
                ' at 483.
                For I = 0 To 7
                    'Radio Pendant Serial Numbers
                    strFieldName = "RadioKey" & CInt(I + 1) & "IDCode"
                    ' The code text is padded on the right with '0' to eight characters before
                    ' being placed in a four-byte field. PadRight never shortens, so longer text
                    ' is passed through as is. A null column makes CStr throw into the Catch.
                    PlaceRadioCodeStringInMessage(EncodedCustomer, 412 + (I * 4), CStr(Dr(strFieldName)).PadRight(8, "0"c), 4)

                    'Radio Detector Serial Numbers
                    strFieldName = "RadioDetector" & CInt(I + 1) & "IDCode"
                    PlaceRadioCodeStringInMessage(EncodedCustomer, 444 + (I * 4), CStr(Dr(strFieldName)).PadRight(8, "0"c), 4)

                    strFieldName = "RadioKey" & CInt(I + 1) & "Type"
                    EncodedCustomer(476 + I) = CByte(Dr(strFieldName))

                    strFieldName = "RadioDetector" & CInt(I + 1) & "Type"
                    EncodedCustomer(484 + I) = CByte(Dr(strFieldName))

                    strFieldName = "RadioKey" & CInt(I + 1) & "Option"
                    EncodedCustomer(492 + I) = CByte(Dr(strFieldName))

                    strFieldName = "RadioDetector" & CInt(I + 1) & "Option"
                    EncodedCustomer(500 + I) = CByte(Dr(strFieldName))

                Next
            Else
                Return Nothing
            End If

            ' This is the last section. Once it succeeds, every table has been read and the buffer
            ' is returned.
            SqlString = "SELECT * from tblMedicalAlarmV4DaylightSaving WHERE CustomerID = " & CustomerID
            If FillDataTable(Dt, SqlString) = True Then
                Dr = Dt.Rows(0)  'Will only ever be one row returned
                ' The ordinal and day bytes are sent as stored. The month is reduced by one, so a
                ' stored 1 (January) goes out as 0.
                EncodedCustomer(918) = CByte(Dr("DaylightSavingBeginOrdinal"))
                EncodedCustomer(919) = CByte(Dr("DaylightSavingBeginDay"))
                ' A stored month of 0 produces -1, which CByte rejects, so the Catch ends the
                ' build.
                EncodedCustomer(920) = CByte(CByte(Dr("DaylightSavingBeginMonth")) - 1)
                EncodedCustomer(921) = CByte(Dr("DaylightSavingEndOrdinal"))
                EncodedCustomer(922) = CByte(Dr("DaylightSavingEndDay"))
                EncodedCustomer(923) = CByte(CByte(Dr("DaylightSavingEndMonth")) - 1)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' Any exception, including a missing row, a null column or a value out of Byte range,
            ' shows its message and discards the partly filled buffer.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try
        ' Reached only when all nine sections succeed.
        Return EncodedCustomer
    End Function

End Class
