' Builds the version 10 programming image for a medical alarm from the customer's database
' records, and returns it as a byte array or Nothing. Tables are read one at a time: phone,
' system, cellular (cellular models only), preferences, timers, events, radio and daylight saving.
' Each query is keyed by the customer ID, and only its first row is used. Every value is copied to
' a fixed offset: single bytes through CByte, text through PlaceAsciiInBuffer, radio codes through
' PlaceRadioCodeStringInMessage, and flag groups packed with BitVector32. A failed query or any
' exception ends the build with Nothing, so a caller never receives a partly filled image.
Imports System.Collections.Specialized

Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Version 10 data
    ''' </summary>
    Private Function EncodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' The customer ID is turned into text once and appended to the WHERE clause of every query
        ' below.
        Dim CustomerIDString As String = CustomerProductDetails.CustomerID.ToString
        ' VB declares the upper bound here, not the length, so the image holds Me(model) + 1
        ' bytes. Every byte not written below stays zero.
        Dim ProgramData(Me(CustomerProductDetails.ProductModel)) As Byte
        Dim SQL As String
        ' One DataTable and one DataRow variable serve every table read. dr is reassigned after
        ' each query, so each block must finish reading its fields before the next query runs.
        Dim sData As DataTable = New DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim sCode As String
        Dim bv As BitVector32
        Dim t As Integer

        Try
            'Get the telephone data
            SQL = "SELECT * from tblMedicalAlarmV4Phone WHERE CustomerID = " & CustomerIDString
            ' A failed phone query returns Nothing without a message, unlike the preferences,
            ' timers and events queries further down.
            If Not clsDatabase.FillDataTable(sData, SQL) Then Return Nothing
            ' Only the first matching row is used. If the query returns no rows, Rows(0) throws
            ' and the Catch below returns Nothing.
            dr = sData.Rows(0)

            ' The account number fills 12 bytes at 60..71. The six phone numbers follow in
            ' back-to-back 30-byte slots from 72..101 through 222..251, so slot n starts at 72 +
            ' (n - 1) * 30; for example, phone 4 starts at 72 + 90 = 162.
            DataConversion.PlaceAsciiInBuffer(ProgramData, 60, dr("ClientAccountNumber").ToString, 12)
            DataConversion.PlaceAsciiInBuffer(ProgramData, 72, dr("PhoneNumber1").ToString, 30)          'Telephone 1
            DataConversion.PlaceAsciiInBuffer(ProgramData, 102, dr("PhoneNumber2").ToString, 30)
            DataConversion.PlaceAsciiInBuffer(ProgramData, 132, dr("PhoneNumber3").ToString, 30)
            DataConversion.PlaceAsciiInBuffer(ProgramData, 162, dr("PhoneNumber4").ToString, 30)
            DataConversion.PlaceAsciiInBuffer(ProgramData, 192, dr("PhoneNumber5").ToString, 30)
            DataConversion.PlaceAsciiInBuffer(ProgramData, 222, dr("PhoneNumber6").ToString, 30)         'telephone 6

            'Get the system data
            SQL = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " & CustomerIDString
            If Not clsDatabase.FillDataTable(sData, SQL) Then Return Nothing
            dr = sData.Rows(0)

            ' Each CByte accepts only 0..255. A larger, negative or null column value throws, and
            ' the whole build returns Nothing through the Catch.
            ProgramData(412) = CByte(dr("Input1")) ' PGM Input 1
            ProgramData(413) = CByte(dr("Input2")) ' PGM Input 2
            ProgramData(414) = CByte(dr("Input3")) ' PGM Input 3
            ProgramData(415) = CByte(dr("Input4")) ' PGM Input 4

            ProgramData(432) = CByte(dr("Output1Event"))     ' PGM Out 1 event
            ProgramData(433) = CByte(dr("Output1Identity"))  ' PGM Out 1 identity
            ProgramData(434) = CByte(dr("Output1Function"))  ' PGM Out 1 function
            ProgramData(435) = CByte(dr("Output2Event"))     ' PGM Out 2 event
            ProgramData(436) = CByte(dr("Output2Identity"))  ' PGM Out 2 identity
            ProgramData(437) = CByte(dr("Output2Function"))  ' PGM Out 2 function
            ProgramData(438) = CByte(dr("Output3Event"))     ' PGM Out 3 event
            ProgramData(439) = CByte(dr("Output3Identity"))  ' PGM Out 3 identity
            ProgramData(440) = CByte(dr("Output3Function"))  ' PGM Out 3 function
            ProgramData(441) = CByte(dr("OutputRadioEvent"))     ' PGM Out 4 event
            ProgramData(442) = CByte(dr("OutputRadioIdentity"))  ' PGM Out 4 identity
            ProgramData(443) = CByte(dr("OutputRadioFunction"))  ' PGM Out 4 function

            ' System settings sit at 472..484. Byte 478 (line-out level) is written after the
            ' line-in group, which changes nothing because each offset here is written once.
            ProgramData(472) = CByte(dr("SystemLightDim"))                   ' system 
            ProgramData(473) = CByte(dr("SystemListenPin"))
            ProgramData(474) = CByte(dr("SystemMicrophoneSensitivity"))
            ProgramData(475) = CByte(dr("SystemSpeakerVolume"))
            ProgramData(477) = CByte(dr("SystemLineInLevel"))
            ProgramData(479) = CByte(dr("SystemLineInLevelDTMF"))
            ProgramData(480) = CByte(dr("SystemLineInLevelTone"))
            ProgramData(481) = CByte(dr("SystemLineInLevelModem"))
            ProgramData(478) = CByte(dr("SystemLineOutLevel"))
            ProgramData(482) = CByte(dr("SystemLineOutLevelDTMF"))
            ProgramData(483) = CByte(dr("SystemLineOutLevelTone"))
            ProgramData(484) = CByte(dr("SystemLineOutLevelModem"))

            ' Line balance values up to 127 are stored as they are. Larger values are mapped by
            ' subtracting 1000 and adding 128, so 1005 becomes 133 and 1000 becomes 128. A value
            ' from 128 to 999 goes negative, CByte throws, and the build ends in the Catch.
            t = CInt(dr("SystemLineBalance"))
            If t > 127 Then t = t - 1000 + 128
            ProgramData(476) = CByte(t)

            ' The three report timing bytes 485..487 are written only for cellular models; for
            ' other models they stay zero.
            If IsCellular(CustomerProductDetails.ProductModel) Then
                ProgramData(485) = CByte(dr("SystemReportToneTime"))
                ProgramData(486) = CByte(dr("SystemReportQuiteTime"))
                ProgramData(487) = CByte(dr("SystemReportBetweenTime"))
            End If

            ProgramData(548) = CByte(dr("ReportPrimaryPhoneStartHour"))         ' report
            ProgramData(549) = CByte(dr("ReportPrimaryPhoneStopHour"))
            ProgramData(550) = CByte(dr("ReportSecondaryPhoneStartHour"))
            ProgramData(551) = CByte(dr("ReportSecondaryPhoneStopHour"))
            ProgramData(552) = CByte(dr("ReportManualTest"))
            ProgramData(553) = CByte(dr("ReportAutoTest"))
            ProgramData(554) = CByte(dr("ReportMainsFailDelay"))
            ProgramData(555) = CByte(dr("ReportMainsFailRepeat"))
            ProgramData(556) = CByte(dr("ReportLowBatteryMainUnit"))
            ProgramData(557) = CByte(dr("ReportLowBatteryDetectors"))

            ' Each melody slot is 32 bytes: a tempo byte followed by a 30-byte tune. For example,
            ' tempo 1 is at 568, tune 1 at 569..598, and tempo 2 at 600. Byte 599, and the
            ' matching last byte of each later slot, is never written and stays zero.
            DataConversion.PlaceAsciiInBuffer(ProgramData, 569, dr("MelodyDoorbell1Tune").ToString, 30)         'Tune 1
            DataConversion.PlaceAsciiInBuffer(ProgramData, 601, dr("MelodyDoorbell2Tune").ToString, 30)         'Tune 2
            DataConversion.PlaceAsciiInBuffer(ProgramData, 633, dr("MelodyDoorbell3Tune").ToString, 30)         'Tune 3
            DataConversion.PlaceAsciiInBuffer(ProgramData, 665, dr("MelodyRingTune").ToString, 30)         'Tune 4
            ProgramData(568) = CByte(dr("MelodyDoorbell1Tempo"))         'Tempo 1
            ProgramData(600) = CByte(dr("MelodyDoorbell2Tempo"))         'Tempo 2
            ProgramData(632) = CByte(dr("MelodyDoorbell3Tempo"))         'Tempo 3
            ProgramData(664) = CByte(dr("MelodyRingTempo"))         'Tempo 4

            'Get the cellular Data
            If IsCellular(CustomerProductDetails.ProductModel) Then
                ' The cellular table is queried only for cellular models, so non-cellular images
                ' keep bytes 746..753 at zero and need no cellular row.
                SQL = "SELECT * from tblMedicalAlarmV4Cellular WHERE CustomerID = " & CustomerIDString
                If Not clsDatabase.FillDataTable(sData, SQL) Then Return Nothing
                dr = sData.Rows(0)

                ProgramData(746) = CByte(dr("CellularMode"))
                ProgramData(747) = CByte(dr("CellularInLevel"))
                ProgramData(748) = CByte(dr("CellularInAttenuation"))
                ProgramData(749) = CByte(dr("CellularOutLevel"))
                ProgramData(750) = CByte(dr("CellularOutAttenuation"))
                ProgramData(751) = CByte(dr("CellularSidetoneGain"))
                ProgramData(752) = CByte(dr("CellularNetworkAMR"))
                ProgramData(753) = CByte(dr("CellularNetworkRate"))
            End If

            'Get the Preference Data
            SQL = "SELECT * from tblMedicalAlarmV4Preferences WHERE CustomerID = " & CustomerIDString
            ' Failures of the preferences, timers and events queries show a message box before
            ' returning Nothing; the other query failures return silently.
            If Not clsDatabase.FillDataTable(sData, SQL) Then
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return Nothing
            End If
            dr = sData.Rows(0)

            ProgramData(452) = CByte(dr("PreferencesUnitButtons"))
            ProgramData(453) = CByte(dr("PreferencesUnitButtonsChannel"))
            ProgramData(454) = CByte(dr("PreferencesExitTime"))
            ProgramData(455) = CByte(dr("PreferencesPreAlarmTime"))
            ProgramData(456) = CByte(dr("PreferencesLockout"))
            ProgramData(457) = CByte(dr("PreferencesSupervision"))
            ProgramData(458) = CByte(dr("PreferencesInactivityTimer"))
            ProgramData(459) = CByte(dr("PreferencesPhonePriority"))
            ProgramData(460) = CByte(dr("PreferencesAnswerCall"))

            ' Each flag group packs up to eight booleans into one byte, and the mask passed to
            ' Item is the bit's value. For example, pendants 1 and 3 set with the rest clear gives
            ' 1 + 4 = 5. bv.Data never exceeds 255 here, so CByte cannot overflow.
            bv = New BitVector32(0)
            bv.Item(1) = CBool(dr("PreferencesCallbackPendant1"))
            bv.Item(2) = CBool(dr("PreferencesCallbackPendant2"))
            bv.Item(4) = CBool(dr("PreferencesCallbackPendant3"))
            bv.Item(8) = CBool(dr("PreferencesCallbackPendant4"))
            bv.Item(16) = CBool(dr("PreferencesCallbackPendant5"))
            bv.Item(32) = CBool(dr("PreferencesCallbackPendant6"))
            bv.Item(64) = CBool(dr("PreferencesCallbackPendant7"))
            bv.Item(128) = CBool(dr("PreferencesCallbackPendant8"))
            ProgramData(461) = CByte(bv.Data)

            bv = New BitVector32(0)
            bv.Item(1) = CBool(dr("PreferencesCallbackDevice1"))                   ' device callups
            bv.Item(2) = CBool(dr("PreferencesCallbackDevice2"))
            bv.Item(4) = CBool(dr("PreferencesCallbackDevice3"))
            bv.Item(8) = CBool(dr("PreferencesCallbackDevice4"))
            bv.Item(16) = CBool(dr("PreferencesCallbackDevice5"))
            bv.Item(32) = CBool(dr("PreferencesCallbackDevice6"))
            bv.Item(64) = CBool(dr("PreferencesCallbackDevice7"))
            bv.Item(128) = CBool(dr("PreferencesCallbackDevice8"))
            ProgramData(462) = CByte(bv.Data)

            ' Only five flags go into byte 463, so its value ranges from 0 to 31 and the bits
            ' worth 32, 64 and 128 stay clear.
            bv = New BitVector32(0)
            bv.Item(1) = CBool(dr("PreferencesCallbackInput1"))
            bv.Item(2) = CBool(dr("PreferencesCallbackInput2"))
            bv.Item(4) = CBool(dr("PreferencesCallbackInput3"))
            bv.Item(8) = CBool(dr("PreferencesCallbackInput4"))
            bv.Item(16) = CBool(dr("PreferencesCallbackMainUnit"))
            ProgramData(463) = CByte(bv.Data)

            ProgramData(464) = CByte(dr("PreferencesPABXTones"))
            ProgramData(465) = CByte(dr("PreferencesPhoneRings"))
            ProgramData(466) = CByte(dr("PreferencesCountryDial"))
            ProgramData(467) = CByte(dr("PreferencesRemoteAccess"))
            ProgramData(468) = CByte(dr("PreferencesRS232BaudRate"))

            'Get the Timers Data
            SQL = "SELECT * from tblMedicalAlarmV4Timers WHERE CustomerID = " & CustomerIDString
            If Not clsDatabase.FillDataTable(sData, SQL) Then
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return Nothing
            End If
            dr = sData.Rows(0)

            ' Setup system reporting codes
            For i = 0 To 3
                ' Three schedules of four calls each occupy 12-byte blocks: system calls at
                ' 492..503, test calls at 504..515 and pill reminders at 516..527, with day, hour
                ' and minute in consecutive bytes. For i = 2 (call 3), the system call goes to
                ' 498, 499 and 500, and the column names use i + 1, as in TimersSystemCall3Day.
                ProgramData(492 + i * 3) = CByte(dr("TimersSystemCall" & (i + 1).ToString & "Day"))
                ProgramData(493 + i * 3) = CByte(dr("TimersSystemCall" & (i + 1).ToString & "Hour"))
                ProgramData(494 + i * 3) = CByte(dr("TimersSystemCall" & (i + 1).ToString & "Minute"))
                ProgramData(504 + i * 3) = CByte(dr("TimersTestCall" & (i + 1).ToString & "Day"))
                ProgramData(505 + i * 3) = CByte(dr("TimersTestCall" & (i + 1).ToString & "Hour"))
                ProgramData(506 + i * 3) = CByte(dr("TimersTestCall" & (i + 1).ToString & "Minute"))
                ProgramData(516 + i * 3) = CByte(dr("TimersPillReminder" & (i + 1).ToString & "Day"))
                ProgramData(517 + i * 3) = CByte(dr("TimersPillReminder" & (i + 1).ToString & "Hour"))
                ProgramData(518 + i * 3) = CByte(dr("TimersPillReminder" & (i + 1).ToString & "Minute"))
            Next i
            ' The repeat and interval bytes follow directly after the last pill reminder, at 528
            ' and 529.
            ProgramData(528) = CByte(dr("TimersSystemRepeat"))
            ProgramData(529) = CByte(dr("TimersSystemInterval"))

            'Get the Events Data
            SQL = "SELECT * from tblMedicalAlarmV4Events WHERE CustomerID = " & CustomerIDString
            If Not clsDatabase.FillDataTable(sData, SQL) Then
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return Nothing
            End If
            dr = sData.Rows(0)

            ' Event settings are stored as pairs, with the event byte at an even offset and its
            ' reports byte in the next one, from 696/697 through 724/725.
            ProgramData(696) = CByte(dr("EventsActivate"))
            ProgramData(697) = CByte(dr("EventsActivateReports"))
            ProgramData(698) = CByte(dr("EventsHelpAlarm"))
            ProgramData(699) = CByte(dr("EventsHelpAlarmReports"))
            ProgramData(700) = CByte(dr("EventsCallAlarm"))
            ProgramData(701) = CByte(dr("EventsCallAlarmReports"))
            ProgramData(702) = CByte(dr("EventsAutoExclude"))
            ProgramData(703) = CByte(dr("EventsAutoExcludeReports"))
            ProgramData(704) = CByte(dr("EventsTrouble"))
            ProgramData(705) = CByte(dr("EventsTroubleReports"))
            ProgramData(706) = CByte(dr("EventsLowBattery"))
            ProgramData(707) = CByte(dr("EventsLowBatteryReports"))
            ProgramData(708) = CByte(dr("EventsMainsFail"))
            ProgramData(709) = CByte(dr("EventsMainsFailReports"))
            ProgramData(710) = CByte(dr("EventsLineFail"))
            ProgramData(711) = CByte(dr("EventsLineFailReports"))
            ProgramData(712) = CByte(dr("EventsPortFail"))
            ProgramData(713) = CByte(dr("EventsPortFailReports"))
            ProgramData(714) = CByte(dr("EventsPreAlarm"))
            ProgramData(715) = CByte(dr("EventsPreAlarmReports"))
            ProgramData(716) = CByte(dr("EventsExitDelay"))
            ProgramData(717) = CByte(dr("EventsExitDelayReports"))
            ProgramData(718) = CByte(dr("EventsArm"))
            ProgramData(719) = CByte(dr("EventsArmReports"))
            ProgramData(720) = CByte(dr("EventsPhoneReportFail"))
            ProgramData(721) = CByte(dr("EventsPhoneReportFailReports"))
            ProgramData(722) = CByte(dr("EventsSupervision"))
            ProgramData(723) = CByte(dr("EventsSupervisionReports"))
            ProgramData(724) = CByte(dr("EventsInactivity"))
            ProgramData(725) = CByte(dr("EventsInactivityReports"))

            'Get the Radio Data
            SQL = "SELECT * from tblMedicalAlarmV4Radio WHERE CustomerID = " & CustomerIDString
            If Not clsDatabase.FillDataTable(sData, SQL) Then Return Nothing
            dr = sData.Rows(0)

            ' Eight keys and eight detectors are laid out in parallel tables. Two-byte ID codes go
            ' at 252..267 for keys and 268..283 for detectors. One byte each follows for key types
            ' 284..291, detector types 292..299, key options 300..307 and detector options
            ' 308..315. For i = 3 (device 4), the key code starts at 258, the detector code at
            ' 274, and the key type lands at 287.
            For i = 0 To 7

                sCode = "RadioKey" & (i + 1) & "IDCode"
                ' CStr on the column means a null ID code throws here and the build returns
                ' Nothing.
                DataConversion.PlaceRadioCodeStringInMessage(ProgramData, 252 + i * 2, CStr(dr(sCode)), 2)

                sCode = "RadioDetector" & (i + 1) & "IDCode"
                DataConversion.PlaceRadioCodeStringInMessage(ProgramData, 268 + i * 2, CStr(dr(sCode)), 2)

                sCode = "RadioKey" & (i + 1) & "Type"
                ProgramData(284 + i) = CByte(dr(sCode))

                sCode = "RadioDetector" & (i + 1) & "Type"
                ProgramData(292 + i) = CByte(dr(sCode))

                sCode = "RadioKey" & (i + 1) & "Option"
                ProgramData(300 + i) = CByte(dr(sCode))

                sCode = "RadioDetector" & (i + 1) & "Option"
                ProgramData(308 + i) = CByte(dr(sCode))


            Next i

            'Get the DST Data
            SQL = "SELECT * from tblMedicalAlarmV4DaylightSaving WHERE CustomerID = " & CustomerIDString
            If Not clsDatabase.FillDataTable(sData, SQL) Then Return Nothing
            dr = sData.Rows(0)

            ' Ordinal and day are copied as stored, while months are shifted to start at zero.
            ProgramData(726) = CByte(dr("DaylightSavingBeginOrdinal"))         'count in weeks
            ProgramData(727) = CByte(dr("DaylightSavingBeginDay"))         'day of week
            ' The month is reduced by one, so March (3) is written as 2. A stored month of 0 would
            ' give -1, CByte would throw, and the build would end in the Catch.
            ProgramData(728) = CByte(CByte(dr("DaylightSavingBeginMonth")) - 1)
            ProgramData(729) = CByte(dr("DaylightSavingEndOrdinal"))         'count in weeks
            ProgramData(730) = CByte(dr("DaylightSavingEndDay"))         'day of week
            ProgramData(731) = CByte(CByte(dr("DaylightSavingEndMonth")) - 1)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try

        ' Reached only when every query succeeded and every value converted.
        Return ProgramData

    End Function

End Class
