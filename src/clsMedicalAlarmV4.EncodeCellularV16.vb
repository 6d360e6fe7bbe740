' Builds the cellular programming image for one medical alarm customer as a byte array. It reads
' one row from each of nine per-customer tables and writes each column to a fixed offset in the
' buffer. The tables are read in this order: phone, server, signals, cellular, preferences,
' timers, events, radio and daylight saving. Each section writes its own byte range, so the order
' only decides which failure stops the build first. Text goes through
' DataConversion.PlaceAsciiInBuffer, radio codes go through PlaceRadioCodeStringInMessage, and
' other values are stored as single bytes. A failed query or any exception returns Nothing rather
' than a partly filled buffer.
Imports System.Collections.Specialized

Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Returns the finished buffer, or Nothing if any section cannot be loaded. Callers must test
    ''' for Nothing before sending or saving the result.
    ''' </summary>
    Private Function EncodeProgramDataCellularV16(CustomerProductDetails As clsCustomer) As Byte()
        '
        'Get all of the Cellular data together
        '
        Dim ComString As String
        Dim tempRow As DataRow
        ' One DataTable is reused for every query. Each section reads only Rows(0) of whatever the
        ' latest FillDataTable call left in it.
        Dim tempTable As New DataTable
        Dim tempInteger As Integer
        Dim tempString As String
        ' Used to pack up to eight Boolean callback columns into one byte: each mask 1, 2, 4 … 128
        ' sets one bit.
        Dim tempVector As BitVector32
        ' Kept as an Integer so the stored balance can be remapped before it is narrowed to a
        ' byte.
        Dim tempLineBalance As Integer

        Dim z As Integer

        ' The ID is pasted as text into every WHERE clause below, so all nine tables are matched
        ' on the same value.
        Dim CustomerID As String = CustomerProductDetails.CustomerID.ToString
        ' A VB array bound is an upper index, so this holds Me(ProductModel) + 1 bytes, all
        ' starting at zero. The highest offset written below is 934, so the bound must be at least
        ' 934. Any byte the sections do not write is sent as zero.
        Dim returnData(Me(CustomerProductDetails.ProductModel)) As Byte 'Data length depends on ProductModel

        Try
            'get telephone details
            '---------------------
            '
            'Get telephone data from tblMedicalAlarmV4Phone
            ComString = "SELECT * from tblMedicalAlarmV4Phone WHERE " & _
                        "CustomerID = " & CustomerID
            ' If the query succeeds but returns no rows, Rows(0) throws. The Catch below then
            ' turns that into Nothing, just as a False return does.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into telephone section of command string
                '
                DataConversion.PlaceAsciiInBuffer(returnData, 60, tempRow("ClientAccountNumber").ToString, 12)
                ' Six phone slots of 30 bytes each start at 72 + n * 30. For example, PhoneNumber4
                ' (n = 3) lands at 162 to 191, and the last slot ends at 251, just before the
                ' server block.
                DataConversion.PlaceAsciiInBuffer(returnData, 72 + 0 * 30, tempRow("PhoneNumber1").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(returnData, 72 + 1 * 30, tempRow("PhoneNumber2").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(returnData, 72 + 2 * 30, tempRow("PhoneNumber3").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(returnData, 72 + 3 * 30, tempRow("PhoneNumber4").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(returnData, 72 + 4 * 30, tempRow("PhoneNumber5").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(returnData, 72 + 5 * 30, tempRow("PhoneNumber6").ToString, 30)
            Else
                'abort
                Return Nothing
            End If

            'get server details
            '------------------
            '
            'Get server details from tblMedicalAlarmV4Server
            ComString = "SELECT * from tblMedicalAlarmV4Server WHERE " & _
                        "CustomerID = " & CustomerID
            ' Each server uses a 40-byte stride: a 30-byte URL at 252, 292, 332 or 372, then a
            ' 5-character port 35 bytes after the URL start.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into server section of command string
                '
                DataConversion.PlaceAsciiInBuffer(returnData, 252, tempRow("Server1URL").ToString, 30)
                ' A DBNull port would fail this Integer conversion and jump to the Catch.
                tempInteger = tempRow("Server1PortNumber")
                ' A port outside 0 to 65535 is skipped, so its five bytes stay zero. For example,
                ' 8080 is written as "8080" starting at 287.
                If (tempInteger >= 0) AndAlso (tempInteger <= 65535) Then DataConversion.PlaceAsciiInBuffer(returnData, 287, tempInteger.ToString, 5)
                DataConversion.PlaceAsciiInBuffer(returnData, 292, tempRow("Server2URL").ToString, 30)
                tempInteger = tempRow("Server2PortNumber")
                If (tempInteger >= 0) AndAlso (tempInteger <= 65535) Then DataConversion.PlaceAsciiInBuffer(returnData, 327, tempInteger.ToString, 5)
                DataConversion.PlaceAsciiInBuffer(returnData, 332, tempRow("Server3URL").ToString, 30)
                tempInteger = tempRow("Server3PortNumber")
                If (tempInteger >= 0) AndAlso (tempInteger <= 65535) Then DataConversion.PlaceAsciiInBuffer(returnData, 367, tempInteger.ToString, 5)
                DataConversion.PlaceAsciiInBuffer(returnData, 372, tempRow("Server4URL").ToString, 30)
                tempInteger = tempRow("Server4PortNumber")
                If (tempInteger >= 0) AndAlso (tempInteger <= 65535) Then DataConversion.PlaceAsciiInBuffer(returnData, 407, tempInteger.ToString, 5)
            Else
                'abort
                Return Nothing
            End If

            'get signals details
            '-------------------
            '
            'Get signals data from tblMedicalAlarmV4
            ComString = "SELECT * from tblMedicalAlarmV4 WHERE " & _
                        "CustomerID = " & CustomerID
            ' This signals table also supplies the audio, report and melody settings, not only
            ' inputs and outputs.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into module locations section of command string
                '
                returnData(572) = tempRow("Input1")
                returnData(573) = tempRow("Input2")
                returnData(574) = tempRow("Input3")
                returnData(575) = tempRow("Input4")
                '
                returnData(592) = tempRow("Output1Event")
                returnData(593) = tempRow("Output1Identity")
                returnData(594) = tempRow("Output1Function")
                returnData(595) = tempRow("Output2Event")
                returnData(596) = tempRow("Output2Identity")
                returnData(597) = tempRow("Output2Function")
                returnData(598) = tempRow("Output3Event")
                returnData(599) = tempRow("Output3Identity")
                returnData(600) = tempRow("Output3Function")
                returnData(601) = tempRow("OutputRadioEvent")
                returnData(602) = tempRow("OutputRadioIdentity")
                returnData(603) = tempRow("OutputRadioFunction")
                '
                'Set audio section
                returnData(632) = tempRow("SystemLightDim")
                returnData(633) = tempRow("SystemListenPin")
                returnData(634) = tempRow("SystemMicrophoneSensitivity")
                returnData(635) = tempRow("SystemSpeakerVolume")
                returnData(637) = tempRow("SystemLineInLevel")
                returnData(639) = tempRow("SystemLineInLevelDTMF")
                returnData(640) = tempRow("SystemLineInLevelTone")
                returnData(641) = tempRow("SystemLineInLevelModem")
                returnData(638) = tempRow("SystemLineOutLevel")
                returnData(642) = tempRow("SystemLineOutLevelDTMF")
                returnData(643) = tempRow("SystemLineOutLevelTone")
                returnData(644) = tempRow("SystemLineOutLevelModem")
                tempLineBalance = tempRow("SystemLineBalance")
                ' Stored balances above 127 are shifted so that 1000 maps to 128. For example,
                ' 1005 becomes 1005 - 1000 + 128 = 133, while 0 to 127 pass through unchanged. A
                ' shifted value must still fit in a byte.
                If tempLineBalance > 127 Then
                    tempLineBalance = tempLineBalance - 1000 + 128
                End If
                returnData(636) = tempLineBalance
                '
                'Set report times
                returnData(645) = tempRow("SystemReportToneTime")
                returnData(646) = tempRow("SystemReportQuiteTime")
                returnData(647) = tempRow("SystemReportBetweenTime")
                '
                'Set report controls
                returnData(708) = tempRow("ReportPrimaryPhoneStartHour")
                returnData(709) = tempRow("ReportPrimaryPhoneStopHour")
                returnData(710) = tempRow("ReportSecondaryPhoneStartHour")
                returnData(711) = tempRow("ReportSecondaryPhoneStopHour")
                returnData(712) = tempRow("ReportMode")
                returnData(713) = tempRow("ReportManualTest")
                returnData(714) = tempRow("ReportAutoTest")
                returnData(715) = tempRow("ReportMainsFailDelay")
                returnData(716) = tempRow("ReportMainsFailRepeat")
                returnData(717) = tempRow("ReportLowBatteryMainUnit")
                returnData(718) = tempRow("ReportLowBatteryDetectors")
                '
                'Set melody data
                '
                DataConversion.PlaceAsciiInBuffer(returnData, 729, tempRow("MelodyDoorbell1Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(returnData, 761, tempRow("MelodyDoorbell2Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(returnData, 793, tempRow("MelodyDoorbell3Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(returnData, 825, tempRow("MelodyRingTune").ToString, 30)
                returnData(728) = tempRow("MelodyDoorbell1Tempo")
                returnData(760) = tempRow("MelodyDoorbell2Tempo")
                returnData(792) = tempRow("MelodyDoorbell3Tempo")
                returnData(824) = tempRow("MelodyRingTempo")
            Else
                'abort
                Return Nothing
            End If

            'get cellular details
            '--------------------
            '
            'Get Cellular data from tblMedicalAlarmV4Cellular
            ComString = "SELECT * from tblMedicalAlarmV4Cellular WHERE " & _
                        "CustomerID = " & CustomerID
            ' The cellular block is a 20-byte APN at 906 to 925, then nine single-byte settings at
            ' 926 to 934. Byte 934 is the highest offset this method writes.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into cellular section of command string
                '
                DataConversion.PlaceAsciiInBuffer(returnData, 906, tempRow("CellularAPN").ToString, 20)
                returnData(926) = tempRow("CellularPollTime")
                returnData(927) = tempRow("CellularMode")
                returnData(928) = tempRow("CellularInLevel")
                returnData(929) = tempRow("CellularInAttenuation")
                returnData(930) = tempRow("CellularOutLevel")
                returnData(931) = tempRow("CellularOutAttenuation")
                returnData(932) = tempRow("CellularSidetoneGain")
                returnData(933) = tempRow("CellularNetworkAMR")
                returnData(934) = tempRow("CellularNetworkRate")

            Else
                'abort
                Return Nothing
            End If

            'get preferences (system miscellaneous) details
            '----------------------------------------------
            '
            'Get preferences (system miscellaneous) data from tblMedicalAlarmV4Preferences
            ComString = "SELECT * from tblMedicalAlarmV4Preferences WHERE " & _
                        "CustomerID = " & CustomerID
            ' Unlike the earlier sections, this one and the two after it show a message box before
            ' aborting.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into system miscellaneous section of command string
                '
                returnData(612) = tempRow("PreferencesUnitButtons")
                returnData(613) = tempRow("PreferencesUnitButtonsChannel")
                returnData(614) = tempRow("PreferencesExitTime")
                returnData(615) = tempRow("PreferencesPreAlarmTime")
                returnData(616) = tempRow("PreferencesLockout")
                returnData(617) = tempRow("PreferencesSupervision")
                returnData(618) = tempRow("PreferencesInactivityTimer")
                returnData(619) = tempRow("PreferencesPhonePriority")
                returnData(620) = tempRow("PreferencesAnswerCall")
                '
                tempVector = New BitVector32(0)
                tempVector(1) = tempRow("PreferencesCallbackPendant1")
                tempVector(2) = tempRow("PreferencesCallbackPendant2")
                tempVector(4) = tempRow("PreferencesCallbackPendant3")
                tempVector(8) = tempRow("PreferencesCallbackPendant4")
                tempVector(16) = tempRow("PreferencesCallbackPendant5")
                tempVector(32) = tempRow("PreferencesCallbackPendant6")
                tempVector(64) = tempRow("PreferencesCallbackPendant7")
                tempVector(128) = tempRow("PreferencesCallbackPendant8")
                returnData(621) = tempVector.Data
                '
                tempVector = New BitVector32(0)
                tempVector(1) = tempRow("PreferencesCallbackDevice1")
                tempVector(2) = tempRow("PreferencesCallbackDevice2")
                tempVector(4) = tempRow("PreferencesCallbackDevice3")
                tempVector(8) = tempRow("PreferencesCallbackDevice4")
                tempVector(16) = tempRow("PreferencesCallbackDevice5")
                tempVector(32) = tempRow("PreferencesCallbackDevice6")
                tempVector(64) = tempRow("PreferencesCallbackDevice7")
                tempVector(128) = tempRow("PreferencesCallbackDevice8")
                returnData(622) = tempVector.Data
                '
                tempVector = New BitVector32(0)
                tempVector(1) = tempRow("PreferencesCallbackInput1")
                tempVector(2) = tempRow("PreferencesCallbackInput2")
                tempVector(4) = tempRow("PreferencesCallbackInput3")
                tempVector(8) = tempRow("PreferencesCallbackInput4")
                tempVector(16) = tempRow("PreferencesCallbackMainUnit")
                returnData(623) = tempVector.Data

                ' These bytes, 624 to 628, finish the preferences range that was started at 612.
                returnData(624) = tempRow("PreferencesPABXTones")
                returnData(625) = tempRow("PreferencesPhoneRings")
                returnData(626) = tempRow("PreferencesCountryDial")
                returnData(627) = tempRow("PreferencesRemoteAccess")
                returnData(628) = tempRow("PreferencesRS232BaudRate")
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'abort
                Return Nothing
            End If

            'get timers details
            '------------------
            '
            'Get timers data from tblMedicalAlarmV4Timers
            ComString = "SELECT * from tblMedicalAlarmV4Timers WHERE " & _
                        "CustomerID = " & CustomerID
            ' The loop runs four times. Each pass writes a day, hour and minute triple into three
            ' 12-byte blocks. For example, z = 2 writes the third system call at 658 to 660, the
            ' test call at 670 to 672 and the pill reminder at 682 to 684.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into timers section of command string
                '
                For z = 0 To 3
                    returnData(652 + z * 3) = tempRow("TimersSystemCall" & (z + 1).ToString & "Day")
                    returnData(653 + z * 3) = tempRow("TimersSystemCall" & (z + 1).ToString & "Hour")
                    returnData(654 + z * 3) = tempRow("TimersSystemCall" & (z + 1).ToString & "Minute")
                    returnData(664 + z * 3) = tempRow("TimersTestCall" & (z + 1).ToString & "Day")
                    returnData(665 + z * 3) = tempRow("TimersTestCall" & (z + 1).ToString & "Hour")
                    returnData(666 + z * 3) = tempRow("TimersTestCall" & (z + 1).ToString & "Minute")
                    returnData(676 + z * 3) = tempRow("TimersPillReminder" & (z + 1).ToString & "Day")
                    returnData(677 + z * 3) = tempRow("TimersPillReminder" & (z + 1).ToString & "Hour")
                    returnData(678 + z * 3) = tempRow("TimersPillReminder" & (z + 1).ToString & "Minute")
                Next
                ' The repeat and interval bytes follow directly after the last pill reminder
                ' triple, which ends at 687.
                returnData(688) = tempRow("TimersSystemRepeat")
                returnData(689) = tempRow("TimersSystemInterval")
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'abort
                Return Nothing
            End If

            'get events details
            '------------------
            '
            'Get events data from tblMedicalAlarmV4Events
            ComString = "SELECT * from tblMedicalAlarmV4Events WHERE " & _
                        "CustomerID = " & CustomerID
            ' Fifteen event pairs fill bytes 856 to 885. Each pair is the event setting at an even
            ' offset followed by its reports byte.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into events section of command string
                '
                returnData(856) = tempRow("EventsActivate")
                returnData(857) = tempRow("EventsActivateReports")
                returnData(858) = tempRow("EventsHelpAlarm")
                returnData(859) = tempRow("EventsHelpAlarmReports")
                returnData(860) = tempRow("EventsCallAlarm")
                returnData(861) = tempRow("EventsCallAlarmReports")
                returnData(862) = tempRow("EventsAutoExclude")
                returnData(863) = tempRow("EventsAutoExcludeReports")
                returnData(864) = tempRow("EventsTrouble")
                returnData(865) = tempRow("EventsTroubleReports")
                returnData(866) = tempRow("EventsLowBattery")
                returnData(867) = tempRow("EventsLowBatteryReports")
                returnData(868) = tempRow("EventsMainsFail")
                returnData(869) = tempRow("EventsMainsFailReports")
                returnData(870) = tempRow("EventsLineFail")
                returnData(871) = tempRow("EventsLineFailReports")
                returnData(872) = tempRow("EventsPortFail")
                returnData(873) = tempRow("EventsPortFailReports")
                returnData(874) = tempRow("EventsPreAlarm")
                returnData(875) = tempRow("EventsPreAlarmReports")
                returnData(876) = tempRow("EventsExitDelay")
                returnData(877) = tempRow("EventsExitDelayReports")
                returnData(878) = tempRow("EventsArm")
                returnData(879) = tempRow("EventsArmReports")
                returnData(880) = tempRow("EventsPhoneReportFail")
                returnData(881) = tempRow("EventsPhoneReportFailReports")
                returnData(882) = tempRow("EventsSupervision")
                returnData(883) = tempRow("EventsSupervisionReports")
                returnData(884) = tempRow("EventsInactivity")
                returnData(885) = tempRow("EventsInactivityReports")
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'abort
                Return Nothing
            End If

            'get radio details
            '-----------------
            '
            'Get radio (radio locations) data from tblMedicalAlarmV4Radio
            ComString = "SELECT * from tblMedicalAlarmV4Radio WHERE " & _
                        "CustomerID = " & CustomerID
            ' For each of eight keys and eight detectors, the ID code takes 2 bytes and the type
            ' and option take 1 byte each. Key IDs are at 412 to 427, detector IDs at 428 to 443,
            ' then types at 444 and 452, and options at 460 and 468, each block 8 bytes long.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into radio section of command string
                '
                For z = 0 To 7
                    ' Column names are built from the loop counter, so key 1 reads
                    ' RadioKey1IDCode. A column missing from the table throws and goes to the
                    ' Catch.
                    tempString = "RadioKey" & (z + 1) & "IDCode"
                    ' CType to String throws on DBNull, so an empty ID column also ends the build
                    ' through the Catch.
                    DataConversion.PlaceRadioCodeStringInMessage(returnData, 412 + z * 2, CType(tempRow(tempString), String), 2)
                    tempString = "RadioDetector" & (z + 1) & "IDCode"
                    DataConversion.PlaceRadioCodeStringInMessage(returnData, 428 + z * 2, CType(tempRow(tempString), String), 2)
                    tempString = "RadioKey" & (z + 1) & "Type"
                    returnData(444 + z) = tempRow(tempString)
                    tempString = "RadioDetector" & (z + 1) & "Type"
                    returnData(452 + z) = tempRow(tempString)
                    tempString = "RadioKey" & (z + 1) & "Option"
                    returnData(460 + z) = tempRow(tempString)
                    tempString = "RadioDetector" & (z + 1) & "Option"
                    returnData(468 + z) = tempRow(tempString)
                Next
            Else
                'abort
                Return Nothing
            End If

            'get daylight saving time settings
            '---------------------------------
            '
            'Get daylight saving time data from tblMedicalAlarmV4DaylightSaving
            ComString = "SELECT * from tblMedicalAlarmV4DaylightSaving WHERE " & _
                        "CustomerID = " & CustomerID

            ' Daylight saving fills bytes 886 to 891: ordinal, day and month for the start, then
            ' the same three for the end.
            If clsDatabase.FillDataTable(tempTable, ComString) = True Then
                'Put data directly into variables
                tempRow = tempTable.Rows(0)
                '
                'Put data into daylight saving time section of command string
                '
                returnData(886) = tempRow("DaylightSavingBeginOrdinal")
                returnData(887) = tempRow("DaylightSavingBeginDay")
                ' The stored month is reduced by one, so March (3) is written as 2 and December as
                ' 11. A stored month of 0 gives -1, which cannot be held in a byte and goes to the
                ' Catch.
                returnData(888) = CByte(tempRow("DaylightSavingBeginMonth")) - 1
                returnData(889) = tempRow("DaylightSavingEndOrdinal")
                returnData(890) = tempRow("DaylightSavingEndDay")
                returnData(891) = CByte(tempRow("DaylightSavingEndMonth")) - 1
            Else
                'abort
                Return Nothing
            End If

        Catch ex As Exception
            ' Any exception in the sections above is handled here: a missing row or column, a
            ' DBNull value, or a number out of byte range. The message is shown and Nothing is
            ' returned, so no partly filled buffer escapes.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try

        ' This is reached only when all nine sections loaded. The buffer holds every field written
        ' above, and zeros everywhere else.
        Return returnData
    End Function

End Class
