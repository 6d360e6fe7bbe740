' Builds the byte image of a medical alarm's program memory for one customer. It reads the first
' row of seven per-customer tables in turn: phone, settings, preferences, timers, events, radio
' and daylight saving. Each value is written at a fixed offset in a zero-filled buffer sized for
' the product model. The sections share one DataTable and one row variable, and each must load
' before the next runs. Any failed query or thrown exception makes the function return Nothing
' instead of a partial buffer.
Option Explicit On

Imports System.Xml.XPath

Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix


#Region "Encode Program Data"


    ''' <summary>
    ''' Returns the complete buffer, or Nothing if any table query fails or any conversion throws.
    ''' Some failures show a message box and some return silently.
    ''' </summary>
    Private Function EncodeProgramDataV21(ByVal CustomerProductDetails As clsCustomer) As Byte()

        Dim strSQL As String
        Dim drRow As DataRow
        Dim dtTable As New DataTable
        Dim intLoop As Integer
        Dim strField As String
        Dim bv32 As System.Collections.Specialized.BitVector32
        Dim intTempValue As Integer

        Dim strCustomerID As String = CustomerProductDetails.CustomerID.ToString
        Dim bytBuffer() As Byte

        ' ReDim with upper bound n gives n+1 bytes (indices 0 to n), all zero. Any offset not
        ' written below stays 0 in the image sent back.
        ReDim bytBuffer(Me(CustomerProductDetails.ProductModel)) ' Get total memory size for this product 

        'Load phone data
        Try
            ' Each query selects by CustomerID and only Rows(0) is used. If the query succeeds but
            ' returns no rows, Rows(0) throws and the outer Catch returns Nothing.
            strSQL = "SELECT * from tblMedicalAlarmV4Phone WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dtTable, strSQL) = True Then
                drRow = dtTable.Rows(0)
                ' Text fields are packed back to back: the account number takes 60 to 71, then six
                ' 30-byte phone numbers start at 72, 102, 132, 162, 192 and 222. The last one ends
                ' at 251, just before the radio codes at 252.
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 60, drRow.Item("ClientAccountNumber").ToString, 12)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 72, drRow.Item("PhoneNumber1").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 102, drRow.Item("PhoneNumber2").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 132, drRow.Item("PhoneNumber3").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 162, drRow.Item("PhoneNumber4").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 192, drRow.Item("PhoneNumber5").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 222, drRow.Item("PhoneNumber6").ToString, 30)
            Else
                ' This failure returns Nothing without a message, as do the settings, radio and
                ' daylight saving sections.
                Return Nothing
            End If


            'Load system settings
            strSQL = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dtTable, strSQL) = True Then
                drRow = dtTable.Rows(0)
                '****** INPUTS  ********
                bytBuffer(444) = CByte(drRow.Item("Input1"))
                ' CByte throws OverflowException for values outside 0 to 255 and
                ' InvalidCastException for DBNull. The outer Catch turns either into a Nothing
                ' result.
                bytBuffer(445) = CByte(drRow.Item("Input2"))
                bytBuffer(446) = CByte(drRow.Item("Input3"))
                bytBuffer(447) = CByte(drRow.Item("Input4"))

                '****** OUTPUTS  ********
                bytBuffer(464) = CByte(drRow.Item("Output1Event"))
                bytBuffer(465) = CByte(drRow.Item("Output1Identity"))
                bytBuffer(466) = CByte(drRow.Item("Output1Function"))
                bytBuffer(467) = CByte(drRow.Item("Output2Event"))
                bytBuffer(468) = CByte(drRow.Item("Output2Identity"))
                bytBuffer(469) = CByte(drRow.Item("Output2Function"))
                bytBuffer(470) = CByte(drRow.Item("Output3Event"))
                bytBuffer(471) = CByte(drRow.Item("Output3Identity"))
                bytBuffer(472) = CByte(drRow.Item("Output3Function"))
                bytBuffer(473) = CByte(drRow.Item("OutputRadioEvent"))
                bytBuffer(474) = CByte(drRow.Item("OutputRadioIdentity"))
                bytBuffer(475) = CByte(drRow.Item("OutputRadioFunction"))
                '****** SYSTEM SETTINGS  ********
                bytBuffer(504) = CByte(drRow.Item("SystemLightDim"))
                bytBuffer(505) = CByte(drRow.Item("SystemListenPin"))
                bytBuffer(506) = CByte(drRow.Item("SystemMicrophoneSensitivity"))
                bytBuffer(507) = CByte(drRow.Item("SystemSpeakerVolume"))
                ' The line-level bytes are assigned out of offset order (509, 511 to 513, then
                ' 510, 514 to 516). Each offset is written once, so the order of these lines does
                ' not matter.
                bytBuffer(509) = CByte(drRow.Item("SystemLineInLevel"))
                bytBuffer(511) = CByte(drRow.Item("SystemLineInLevelDTMF"))
                bytBuffer(512) = CByte(drRow.Item("SystemLineInLevelTone"))
                bytBuffer(513) = CByte(drRow.Item("SystemLineInLevelModem"))
                bytBuffer(510) = CByte(drRow.Item("SystemLineOutLevel"))
                bytBuffer(514) = CByte(drRow.Item("SystemLineOutLevelDTMF"))
                bytBuffer(515) = CByte(drRow.Item("SystemLineOutLevelTone"))
                bytBuffer(516) = CByte(drRow.Item("SystemLineOutLevelModem"))
                'Special Processing For Balance
                intTempValue = CInt(drRow.Item("SystemLineBalance"))
                ' Balance values from 0 to 127 are stored as they are. A value above 127 is taken
                ' as 1000 plus n and stored as 128 plus n. For example, 1001 becomes 1001 - 1000 +
                ' 128 = 129, and 1127 becomes 255. A value from 128 to 999 goes negative, so CByte
                ' throws and the function returns Nothing.
                If (intTempValue > 127) Then
                    intTempValue = intTempValue - 1000 + 128
                End If
                ' Offset 508 sits between the speaker volume at 507 and the line-in level at 509.
                bytBuffer(508) = CByte(intTempValue)
                bytBuffer(517) = CByte(drRow.Item("SystemReportPreTime"))
                bytBuffer(518) = CByte(drRow.Item("SystemReportToneTime"))
                bytBuffer(519) = CByte(drRow.Item("SystemReportQuiteTime"))
                bytBuffer(520) = CByte(drRow.Item("SystemReportBetweenTime"))

                '****** REPORT SETTINGS  ********
                bytBuffer(580) = CByte(drRow.Item("ReportPrimaryPhoneStartHour"))
                bytBuffer(581) = CByte(drRow.Item("ReportPrimaryPhoneStopHour"))
                bytBuffer(582) = CByte(drRow.Item("ReportSecondaryPhoneStartHour"))
                bytBuffer(583) = CByte(drRow.Item("ReportSecondaryPhoneStopHour"))
                bytBuffer(584) = CByte(drRow.Item("ReportManualTest"))
                bytBuffer(585) = CByte(drRow.Item("ReportAutoTest"))
                bytBuffer(586) = CByte(drRow.Item("ReportMainsFailDelay"))
                bytBuffer(587) = CByte(drRow.Item("ReportMainsFailRepeat"))
                bytBuffer(588) = CByte(drRow.Item("ReportLowBatteryMainUnit"))
                bytBuffer(589) = CByte(drRow.Item("ReportLowBatteryDetectors"))

                '****** MELODY SETTINGS  ********
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 601, drRow.Item("MelodyDoorbell1Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 633, drRow.Item("MelodyDoorbell2Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 665, drRow.Item("MelodyDoorbell3Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytBuffer, 697, drRow.Item("MelodyRingTune").ToString, 30)
                ' The tempo bytes are written after the tune text, but they lie outside the tune
                ' ranges, so nothing overwrites them.
                bytBuffer(600) = CByte(drRow.Item("MelodyDoorbell1Tempo"))
                bytBuffer(632) = CByte(drRow.Item("MelodyDoorbell2Tempo"))
                bytBuffer(664) = CByte(drRow.Item("MelodyDoorbell3Tempo"))
                bytBuffer(696) = CByte(drRow.Item("MelodyRingTempo"))

            Else
                Return Nothing
            End If


            'Load product preferences
            strSQL = "SELECT * from tblMedicalAlarmV4Preferences WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dtTable, strSQL) = True Then
                drRow = dtTable.Rows(0)
                ' Preference bytes fill 484 to 500 in order. Offsets 493 to 495 are built from bit
                ' flags rather than copied from single columns.
                bytBuffer(484) = CByte(drRow.Item("PreferencesUnitButtons"))
                bytBuffer(485) = CByte(drRow.Item("PreferencesUnitButtonsChannel"))
                bytBuffer(486) = CByte(drRow.Item("PreferencesExitTime"))
                bytBuffer(487) = CByte(drRow.Item("PreferencesPreAlarmTime"))
                bytBuffer(488) = CByte(drRow.Item("PreferencesLockout"))
                bytBuffer(489) = CByte(drRow.Item("PreferencesSupervision"))

                bytBuffer(490) = CByte(drRow.Item("PreferencesInactivityTimer"))
                bytBuffer(491) = CByte(drRow.Item("PreferencesPhonePriority"))
                bytBuffer(492) = CByte(drRow.Item("PreferencesAnswerCall"))
                'Do extra work to handle bit coded field items
                bv32 = New System.Collections.Specialized.BitVector32(0)
                ' Each column value is converted implicitly to Boolean and stored under the given
                ' mask. Pendants 1 to 8 map to bits 0 to 7. For example, only pendants 1 and 3
                ' true gives 1 + 4 = 5. Because only the low eight bits are used, Data never
                ' exceeds 255 and CByte cannot overflow.
                bv32.Item(1) = drRow.Item("PreferencesCallbackPendant1")
                bv32.Item(2) = drRow.Item("PreferencesCallbackPendant2")
                bv32.Item(4) = drRow.Item("PreferencesCallbackPendant3")
                bv32.Item(8) = drRow.Item("PreferencesCallbackPendant4")
                bv32.Item(16) = drRow.Item("PreferencesCallbackPendant5")
                bv32.Item(32) = drRow.Item("PreferencesCallbackPendant6")
                bv32.Item(64) = drRow.Item("PreferencesCallbackPendant7")
                bv32.Item(128) = drRow.Item("PreferencesCallbackPendant8")
                bytBuffer(493) = CByte(bv32.Data)
                ' A fresh zero vector is created for each group, so flags from the previous byte
                ' do not carry into the next.
                bv32 = New System.Collections.Specialized.BitVector32(0)
                bv32.Item(1) = drRow.Item("PreferencesCallbackDevice1")
                bv32.Item(2) = drRow.Item("PreferencesCallbackDevice2")
                bv32.Item(4) = drRow.Item("PreferencesCallbackDevice3")
                bv32.Item(8) = drRow.Item("PreferencesCallbackDevice4")
                bv32.Item(16) = drRow.Item("PreferencesCallbackDevice5")
                bv32.Item(32) = drRow.Item("PreferencesCallbackDevice6")
                bv32.Item(64) = drRow.Item("PreferencesCallbackDevice7")
                bv32.Item(128) = drRow.Item("PreferencesCallbackDevice8")
                bytBuffer(494) = CByte(bv32.Data)
                bv32 = New System.Collections.Specialized.BitVector32(0)
                ' Inputs 1 to 4 map to bits 0 to 3 and the main unit to bit 4 (mask 16). A byte
                ' with every flag set is therefore 31.
                bv32.Item(1) = drRow.Item("PreferencesCallbackInput1")
                bv32.Item(2) = drRow.Item("PreferencesCallbackInput2")
                bv32.Item(4) = drRow.Item("PreferencesCallbackInput3")
                bv32.Item(8) = drRow.Item("PreferencesCallbackInput4")
                bv32.Item(16) = drRow.Item("PreferencesCallbackMainUnit")
                bytBuffer(495) = CByte(bv32.Data)

                bytBuffer(496) = CByte(drRow.Item("PreferencesPABXTones"))
                bytBuffer(497) = CByte(drRow.Item("PreferencesPhoneRings"))
                bytBuffer(498) = CByte(drRow.Item("PreferencesCountryDial"))
                bytBuffer(499) = CByte(drRow.Item("PreferencesRemoteAccess"))
                bytBuffer(500) = CByte(drRow.Item("PreferencesRS232BaudRate"))
            Else
                ' This section, the timers and the events all show a message box before returning
                ' Nothing.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            'Load timer data
            strSQL = "SELECT * from tblMedicalAlarmV4Timers WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dtTable, strSQL) = True Then
                drRow = dtTable.Rows(0)

                'Scan for fields. 
                For intLoop = 0 To 3
                    ' Three blocks of four 3-byte entries (day, hour, minute) run back to back:
                    ' system calls at 524 to 535, test calls at 536 to 547 and pill reminders at
                    ' 548 to 559. For example, intLoop = 2 builds the column names with suffix 3,
                    ' so TestCall3Day goes to 536 + 6 = 542.
                    bytBuffer(524 + (intLoop * 3)) = CByte(drRow("TimersSystemCall" & (intLoop + 1).ToString & "Day"))
                    bytBuffer(525 + (intLoop * 3)) = CByte(drRow("TimersSystemCall" & (intLoop + 1).ToString & "Hour"))
                    bytBuffer(526 + (intLoop * 3)) = CByte(drRow("TimersSystemCall" & (intLoop + 1).ToString & "Minute"))

                    bytBuffer(536 + (intLoop * 3)) = CByte(drRow("TimersTestCall" & (intLoop + 1).ToString & "Day"))
                    bytBuffer(537 + (intLoop * 3)) = CByte(drRow("TimersTestCall" & (intLoop + 1).ToString & "Hour"))
                    bytBuffer(538 + (intLoop * 3)) = CByte(drRow("TimersTestCall" & (intLoop + 1).ToString & "Minute"))

                    bytBuffer(548 + (intLoop * 3)) = CByte(drRow("TimersPillReminder" & (intLoop + 1).ToString & "Day"))
                    bytBuffer(549 + (intLoop * 3)) = CByte(drRow("TimersPillReminder" & (intLoop + 1).ToString & "Hour"))
                    bytBuffer(550 + (intLoop * 3)) = CByte(drRow("TimersPillReminder" & (intLoop + 1).ToString & "Minute"))
                Next
                ' These three single bytes follow directly after the last pill reminder entry,
                ' which ends at 559.
                bytBuffer(560) = CByte(drRow("TimersSystemRepeat"))
                bytBuffer(561) = CByte(drRow("TimersSystemInterval"))
                bytBuffer(562) = CByte(drRow("TimersSystemAwayMode"))
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            'Load events data
            strSQL = "SELECT * from tblMedicalAlarmV4Events WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dtTable, strSQL) = True Then
                drRow = dtTable.Rows(0)
                ' Events are stored as pairs from 728 to 757: the event byte at an even offset and
                ' its Reports byte at the next odd one.
                bytBuffer(728) = CByte(drRow.Item("EventsActivate"))
                bytBuffer(729) = CByte(drRow.Item("EventsActivateReports"))
                bytBuffer(730) = CByte(drRow.Item("EventsHelpAlarm"))
                bytBuffer(731) = CByte(drRow.Item("EventsHelpAlarmReports"))
                bytBuffer(732) = CByte(drRow.Item("EventsCallAlarm"))
                bytBuffer(733) = CByte(drRow.Item("EventsCallAlarmReports"))
                bytBuffer(734) = CByte(drRow.Item("EventsAutoExclude"))
                bytBuffer(735) = CByte(drRow.Item("EventsAutoExcludeReports"))
                bytBuffer(736) = CByte(drRow.Item("EventsTrouble"))
                bytBuffer(737) = CByte(drRow.Item("EventsTroubleReports"))
                bytBuffer(738) = CByte(drRow.Item("EventsLowBattery"))
                bytBuffer(739) = CByte(drRow.Item("EventsLowBatteryReports"))
                bytBuffer(740) = CByte(drRow.Item("EventsMainsFail"))
                bytBuffer(741) = CByte(drRow.Item("EventsMainsFailReports"))
                bytBuffer(742) = CByte(drRow.Item("EventsLineFail"))
                bytBuffer(743) = CByte(drRow.Item("EventsLineFailReports"))
                bytBuffer(744) = CByte(drRow.Item("EventsPortFail"))
                bytBuffer(745) = CByte(drRow.Item("EventsPortFailReports"))
                bytBuffer(746) = CByte(drRow.Item("EventsPreAlarm"))
                bytBuffer(747) = CByte(drRow.Item("EventsPreAlarmReports"))
                bytBuffer(748) = CByte(drRow.Item("EventsExitDelay"))
                bytBuffer(749) = CByte(drRow.Item("EventsExitDelayReports"))
                bytBuffer(750) = CByte(drRow.Item("EventsArm"))
                bytBuffer(751) = CByte(drRow.Item("EventsArmReports"))
                bytBuffer(752) = CByte(drRow.Item("EventsPhoneReportFail"))
                bytBuffer(753) = CByte(drRow.Item("EventsPhoneReportFailReports"))
                bytBuffer(754) = CByte(drRow.Item("EventsSupervision"))
                bytBuffer(755) = CByte(drRow.Item("EventsSupervisionReports"))
                bytBuffer(756) = CByte(drRow.Item("EventsInactivity"))
                bytBuffer(757) = CByte(drRow.Item("EventsInactivityReports"))
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            'Load radio data
            strSQL = "SELECT * from tblMedicalAlarmV4Radio WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dtTable, strSQL) = True Then
                drRow = dtTable.Rows(0)

                'Scan for fields. 
                For intLoop = 0 To 7
                    ' The column names are built from the loop index plus one, so the table must
                    ' have columns numbered 1 to 8 for each key and detector attribute.
                    strField = "RadioKey" & CStr(intLoop + 1) & "IDCode"
                    ' Key codes go to 252 + 4i (252 to 283) and detector codes to 284 + 4i (284 to
                    ' 315). The code text is padded on the right with '0' to at least eight
                    ' characters before it is placed in four bytes. For example, "1A2B" becomes
                    ' "1A2B0000". CStr throws on DBNull, which ends in Nothing.
                    DataConversion.PlaceRadioCodeStringInMessage(bytBuffer, 252 + (intLoop * 4), CStr(drRow.Item(strField)).PadRight(8, "0"c), 4)
                    strField = "RadioDetector" & CStr(intLoop + 1) & "IDCode"
                    DataConversion.PlaceRadioCodeStringInMessage(bytBuffer, 284 + (intLoop * 4), CStr(drRow.Item(strField)).PadRight(8, "0"c), 4)
                    strField = "RadioKey" & CStr(intLoop + 1) & "Type"
                    ' Types and options are one byte per device in four 8-byte runs: key types at
                    ' 316, detector types at 324, key options at 332 and detector options at 340.
                    ' Together they fill up to 347.
                    bytBuffer(316 + intLoop) = CByte(drRow.Item(strField))
                    strField = "RadioDetector" & CStr(intLoop + 1) & "Type"
                    bytBuffer(324 + intLoop) = CByte(drRow.Item(strField))
                    strField = "RadioKey" & CStr(intLoop + 1) & "Option"
                    bytBuffer(332 + intLoop) = CByte(drRow.Item(strField))
                    strField = "RadioDetector" & CStr(intLoop + 1) & "Option"
                    bytBuffer(340 + intLoop) = CByte(drRow.Item(strField))
                Next
            Else
                Return Nothing
            End If

            'Load Daylight Saving
            strSQL = "SELECT * from tblMedicalAlarmV4DaylightSaving WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dtTable, strSQL) = True Then
                drRow = dtTable.Rows(0)
                ' The daylight saving begin and end values occupy 758 to 763, after the last
                ' events byte at 757.
                bytBuffer(758) = CByte(drRow.Item("DaylightSavingBeginOrdinal"))
                bytBuffer(759) = CByte(drRow.Item("DaylightSavingBeginDay"))
                ' Months are stored minus one, so 1 to 12 becomes 0 to 11 (for example, March, 3,
                ' is written as 2). A month of 0 gives an Integer -1, which CByte rejects with an
                ' OverflowException, and the function returns Nothing.
                bytBuffer(760) = CByte(CByte(drRow.Item("DaylightSavingBeginMonth")) - 1)
                bytBuffer(761) = CByte(drRow.Item("DaylightSavingEndOrdinal"))
                bytBuffer(762) = CByte(drRow.Item("DaylightSavingEndDay"))
                bytBuffer(763) = CByte(CByte(drRow.Item("DaylightSavingEndMonth")) - 1)
            Else
                Return Nothing
            End If


        Catch ex As Exception
            ' Every exception from any section ends here. The caller cannot tell a conversion
            ' failure from a missing row, because both yield Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try

        ' Reached only when all seven sections have loaded. The result is the filled buffer, with
        ' every offset left unwritten still zero.
        Return bytBuffer

    End Function

#End Region


End Class
