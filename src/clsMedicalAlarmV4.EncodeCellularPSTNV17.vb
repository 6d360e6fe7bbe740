' Builds the binary programming image for a medical alarm unit with cellular and PSTN settings. It
' reads one customer's settings from a series of database tables and writes each value at a fixed
' byte offset. The single encoding function runs nine queries in a fixed order: phone, server,
' main settings, cellular, preferences, timers, events, radio and daylight saving. It reuses one
' DataTable and reads only the first row of each result. Text goes through DataConversion helpers,
' numbers go in as single bytes and Boolean groups are packed into bit masks. A query that reports
' no record, or any exception, stops the build and yields Nothing instead of a partial image.
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Returns the filled buffer, or Nothing when a section has no record or a conversion fails, so
    ''' callers must check for Nothing before using the image.
    ''' </summary>
    Private Function EncodeProgramDataCellularPSTNV17(ByVal CustomerProductDetails As MideRex.clsCustomer) As Byte()

        ' The customer ID is concatenated into every query below, so it is converted to text once
        ' here.
        Dim CustomerIDstring As String = CustomerProductDetails.CustomerID.ToString()
        ' The upper bound comes from this class's default indexed property keyed by product model,
        ' so the array holds that value plus one bytes. .NET zero-fills it, so any offset this
        ' method skips, such as an out-of-range port, stays 0.
        Dim TempData As Byte() = New Byte(Me(CustomerProductDetails.ProductModel)) {}

        Dim table As New DataTable()
        Dim Item As DataRow
        Dim Str As String
        Dim i As Integer
        Dim KeyString As String
        ' Reused for the three packed flag bytes in the preferences section; at most the low eight
        ' bits are set, so Data always fits a byte.
        Dim BV32 As Collections.Specialized.BitVector32
        ' Holds port numbers and the line balance so they can be range-checked before being
        ' written, since they may not fit a byte directly.
        Dim SignedInt As Integer

        ' The implicit Object-to-Byte and Object-to-Boolean conversions below throw on DBNull or
        ' on values outside the target range, and such failures land in the Catch.
        Try
            ' The account number takes 12 bytes from offset 60, then six 30-byte phone number
            ' fields run back to back from 72 through 251.
            Str = "SELECT * from tblMedicalAlarmV4Phone WHERE CustomerID = " + CustomerIDstring
            ' A True result is taken as the record existing and only Rows(0) is read; any further
            ' rows for the same customer are ignored.
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)
                'ClientAccountNumber
                DataConversion.PlaceAsciiInBuffer(TempData, 60, Item("ClientAccountNumber").ToString(), 12)
                'PhoneNumber1
                DataConversion.PlaceAsciiInBuffer(TempData, 72, Item("PhoneNumber1").ToString(), 30)
                'PhoneNumber2
                DataConversion.PlaceAsciiInBuffer(TempData, 102, Item("PhoneNumber2").ToString(), 30)
                'PhoneNumber3
                DataConversion.PlaceAsciiInBuffer(TempData, 132, Item("PhoneNumber3").ToString(), 30)
                'PhoneNumber4
                DataConversion.PlaceAsciiInBuffer(TempData, 162, Item("PhoneNumber4").ToString(), 30)
                'PhoneNumber5
                DataConversion.PlaceAsciiInBuffer(TempData, 192, Item("PhoneNumber5").ToString(), 30)
                'PhoneNumber6
                DataConversion.PlaceAsciiInBuffer(TempData, 222, Item("PhoneNumber6").ToString(), 30)
            Else
                ' A missing phone record returns without the message box that the preferences,
                ' timers and events sections show.
                Return Nothing
            End If

            Str = "SELECT * from tblMedicalAlarmV4Server WHERE CustomerID = " + CustomerIDstring
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)
                ' Each server occupies a 40-byte slot: 30 bytes of URL, five bytes not written
                ' here, then a five-character decimal port. Server 1 spans 252 to 291 and server 2
                ' starts at 292.
                DataConversion.PlaceAsciiInBuffer(TempData, 252, Item("Server1URL").ToString(), 30)
                SignedInt = Item("Server1PortNumber")
                ' The port is written as ASCII digits only when it lies in 0 to 65535, which also
                ' keeps it within five characters. An out-of-range value leaves the five port
                ' bytes at zero.
                If SignedInt >= &H0 AndAlso SignedInt <= &HFFFF Then
                    DataConversion.PlaceAsciiInBuffer(TempData, 287, SignedInt.ToString(), 5)
                End If
                DataConversion.PlaceAsciiInBuffer(TempData, 292, Item("Server2URL").ToString(), 30)
                SignedInt = Item("Server2PortNumber")
                If SignedInt >= &H0 AndAlso SignedInt <= &HFFFF Then
                    DataConversion.PlaceAsciiInBuffer(TempData, 327, SignedInt.ToString(), 5)
                End If
                DataConversion.PlaceAsciiInBuffer(TempData, 332, Item("Server3URL").ToString(), 30)
                SignedInt = Item("Server3PortNumber")
                If SignedInt >= &H0 AndAlso SignedInt <= &HFFFF Then
                    DataConversion.PlaceAsciiInBuffer(TempData, 367, SignedInt.ToString(), 5)
                End If
                DataConversion.PlaceAsciiInBuffer(TempData, 372, Item("Server4URL").ToString(), 30)
                SignedInt = Item("Server4PortNumber")
                If SignedInt >= &H0 AndAlso SignedInt <= &HFFFF Then
                    DataConversion.PlaceAsciiInBuffer(TempData, 407, SignedInt.ToString(), 5)
                End If
            Else
                Return Nothing
            End If

            Str = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " + CustomerIDstring
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)
                ' Each column becomes one byte at its fixed offset. The inputs fill 572 to 575,
                ' and the outputs take three bytes each (event, identity, function) from 592 to
                ' 603.
                TempData(572) = Item("Input1")
                TempData(573) = Item("Input2")
                TempData(574) = Item("Input3")
                TempData(575) = Item("Input4")

                TempData(592) = Item("Output1Event")
                TempData(593) = Item("Output1Identity")
                TempData(594) = Item("Output1Function")

                TempData(595) = Item("Output2Event")
                TempData(596) = Item("Output2Identity")
                TempData(597) = Item("Output2Function")

                TempData(598) = Item("Output3Event")
                TempData(599) = Item("Output3Identity")
                TempData(600) = Item("Output3Function")

                TempData(601) = Item("OutputRadioEvent")
                TempData(602) = Item("OutputRadioIdentity")
                TempData(603) = Item("OutputRadioFunction")

                ' Light, listen, microphone and speaker settings occupy 632 to 635, with the line
                ' balance at 636 filled further down.
                TempData(632) = Item("SystemLightDim")
                TempData(633) = Item("SystemListenPin")

                'SystemSensitivity
                TempData(634) = Item("SystemMicrophoneSensitivity")
                'SystemVolume
                TempData(635) = Item("SystemSpeakerVolume")
                'SystemLineLevel
                TempData(637) = Item("SystemLineInLevel")
                ' The DTMF, tone and modem line-in levels sit at 639 to 641, leaving 638 for the
                ' general line-out level written next.
                TempData(639) = Item("SystemLineInLevelDTMF")
                TempData(640) = Item("SystemLineInLevelTone")
                TempData(641) = Item("SystemLineInLevelModem")

                TempData(638) = Item("SystemLineOutLevel")
                TempData(642) = Item("SystemLineOutLevelDTMF")
                TempData(643) = Item("SystemLineOutLevelTone")
                TempData(644) = Item("SystemLineOutLevelModem")

                'SystemBalance
                SignedInt = Item("SystemLineBalance")
                ' Values 0 to 127 pass through unchanged. Values above 127 are reduced by 1000 and
                ' raised by 0x80, so 1000 becomes 0x80 and 1127 becomes 0xFF. Other values above
                ' 127, such as 200, give a negative number (-672) that CByte rejects, and the
                ' handler returns Nothing.
                If SignedInt > &H7F Then
                    SignedInt = SignedInt - 1000 + &H80
                End If
                TempData(636) = CByte(SignedInt)


                ' The report timing bytes 645 to 648 follow directly after the last line-out level
                ' at 644.
                TempData(645) = Item("SystemReportPreTime")
                TempData(646) = Item("SystemReportToneTime")
                TempData(647) = Item("SystemReportQuiteTime")
                TempData(648) = Item("SystemReportBetweenTime")

                ' The report settings form a contiguous run from 708 to 718.
                TempData(708) = Item("ReportPrimaryPhoneStartHour")
                TempData(709) = Item("ReportPrimaryPhoneStopHour")
                TempData(710) = Item("ReportSecondaryPhoneStartHour")
                TempData(711) = Item("ReportSecondaryPhoneStopHour")
                TempData(712) = Item("ReportMode")
                TempData(713) = Item("ReportManualTest")
                TempData(714) = Item("ReportAutoTest")
                TempData(715) = Item("ReportMainsFailDelay")
                TempData(716) = Item("ReportMainsFailRepeat")
                TempData(717) = Item("ReportLowBatteryMainUnit")
                TempData(718) = Item("ReportLowBatteryDetectors")

                ' Melody slots are 32 bytes each: a tempo byte, then the tune text with a 30-byte
                ' width, leaving one byte unwritten. Doorbell 1 uses 728 to 759, and the ring
                ' tune's slot starts at 824.
                DataConversion.PlaceAsciiInBuffer(TempData, 729, Item("MelodyDoorbell1Tune").ToString(), 30)
                DataConversion.PlaceAsciiInBuffer(TempData, 761, Item("MelodyDoorbell2Tune").ToString(), 30)

                DataConversion.PlaceAsciiInBuffer(TempData, 793, Item("MelodyDoorbell3Tune").ToString(), 30)
                DataConversion.PlaceAsciiInBuffer(TempData, 825, Item("MelodyRingTune").ToString(), 30)


                ' The tempos go at the first byte of each slot, just before the tune text written
                ' above.
                TempData(728) = Item("MelodyDoorbell1Tempo")
                TempData(760) = Item("MelodyDoorbell2Tempo")
                TempData(792) = Item("MelodyDoorbell3Tempo")
                TempData(824) = Item("MelodyRingTempo")

            Else
                Return Nothing
            End If

            Str = "SELECT * from tblMedicalAlarmV4Cellular WHERE CustomerID = " + CustomerIDstring
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)

                ' The APN takes 20 bytes from 906 and ends where the poll time byte at 926 begins.
                ' The remaining cellular audio and network settings follow one byte each up to
                ' 934.
                DataConversion.PlaceAsciiInBuffer(TempData, 906, Item("CellularAPN").ToString(), 20)
                TempData(926) = Item("CellularPollTime")

                TempData(927) = Item("CellularMode")
                TempData(928) = Item("CellularInLevel")
                TempData(929) = Item("CellularInAttenuation")
                TempData(930) = Item("CellularOutLevel")
                TempData(931) = Item("CellularOutAttenuation")
                TempData(932) = Item("CellularSidetoneGain")
                TempData(933) = Item("CellularNetworkAMR")
                TempData(934) = Item("CellularNetworkRate")

            Else
                Return Nothing
            End If

            Str = "SELECT * from tblMedicalAlarmV4Preferences WHERE CustomerID = " + CustomerIDstring
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)

                ' The preference bytes run from 612 to 620. The packed callback masks sit at 621
                ' to 623, and further single-byte options at 624 to 628.
                TempData(612) = Item("PreferencesUnitButtons")
                TempData(613) = Item("PreferencesUnitButtonsChannel")
                TempData(614) = Item("PreferencesExitTime")
                TempData(615) = Item("PreferencesPreAlarmTime")
                TempData(616) = Item("PreferencesLockout")
                TempData(617) = Item("PreferencesSupervision")
                TempData(618) = Item("PreferencesInactivityTimer")
                TempData(619) = Item("PreferencesPhonePriority")
                TempData(620) = Item("PreferencesAnswerCall")


                ' Each Boolean column sets one bit, with pendant n at bit n-1. For example,
                ' pendants 1 and 3 enabled and the rest off gives 1 + 4 = 5 in byte 621.
                BV32 = New Collections.Specialized.BitVector32(0)
                BV32(1 << 0) = Item("PreferencesCallbackPendant1")
                BV32(1 << 1) = Item("PreferencesCallbackPendant2")
                BV32(1 << 2) = Item("PreferencesCallbackPendant3")
                BV32(1 << 3) = Item("PreferencesCallbackPendant4")
                BV32(1 << 4) = Item("PreferencesCallbackPendant5")
                BV32(1 << 5) = Item("PreferencesCallbackPendant6")
                BV32(1 << 6) = Item("PreferencesCallbackPendant7")
                BV32(1 << 7) = Item("PreferencesCallbackPendant8")
                TempData(621) = BV32.Data

                ' Devices 1 to 8 use the same bit layout in byte 622.
                BV32 = New Collections.Specialized.BitVector32(0)
                BV32(1 << 0) = Item("PreferencesCallbackDevice1")
                BV32(1 << 1) = Item("PreferencesCallbackDevice2")
                BV32(1 << 2) = Item("PreferencesCallbackDevice3")
                BV32(1 << 3) = Item("PreferencesCallbackDevice4")
                BV32(1 << 4) = Item("PreferencesCallbackDevice5")
                BV32(1 << 5) = Item("PreferencesCallbackDevice6")
                BV32(1 << 6) = Item("PreferencesCallbackDevice7")
                BV32(1 << 7) = Item("PreferencesCallbackDevice8")
                TempData(622) = BV32.Data

                ' Only five bits are used here: inputs 1 to 4 in bits 0 to 3 and the main unit in
                ' bit 4, so the byte ranges from 0 to 31.
                BV32 = New Collections.Specialized.BitVector32(0)
                BV32(1 << 0) = Item("PreferencesCallbackInput1")
                BV32(1 << 1) = Item("PreferencesCallbackInput2")
                BV32(1 << 2) = Item("PreferencesCallbackInput3")
                BV32(1 << 3) = Item("PreferencesCallbackInput4")
                BV32(1 << 4) = Item("PreferencesCallbackMainUnit")
                TempData(623) = BV32.Data


                TempData(624) = Item("PreferencesPABXTones")
                TempData(625) = Item("PreferencesPhoneRings")
                TempData(626) = Item("PreferencesCountryDial")
                TempData(627) = Item("PreferencesRemoteAccess")
                TempData(628) = Item("PreferencesRS232BaudRate")

            Else
                ' This section and the next two show an error to the user before returning
                ' Nothing.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            Str = "SELECT * from tblMedicalAlarmV4Timers WHERE CustomerID = " + CustomerIDstring
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)

                ' Three tables of four entries, each entry three bytes (day, hour, minute): system
                ' calls from 652, test calls from 664 and pill reminders from 676. For i = 2 the
                ' column names end in 3, and the system call entry lands at 658, 659 and 660.
                For i = 0 To 3
                    TempData(652 + (i * 3)) = Item("TimersSystemCall" + (i + 1).ToString() + "Day")
                    TempData(653 + (i * 3)) = Item("TimersSystemCall" + (i + 1).ToString() + "Hour")
                    TempData(654 + (i * 3)) = Item("TimersSystemCall" + (i + 1).ToString() + "Minute")

                    TempData(664 + (i * 3)) = Item("TimersTestCall" + (i + 1).ToString() + "Day")
                    TempData(665 + (i * 3)) = Item("TimersTestCall" + (i + 1).ToString() + "Hour")
                    TempData(666 + (i * 3)) = Item("TimersTestCall" + (i + 1).ToString() + "Minute")


                    TempData(676 + (i * 3)) = Item("TimersPillReminder" + (i + 1).ToString() + "Day")
                    TempData(677 + (i * 3)) = Item("TimersPillReminder" + (i + 1).ToString() + "Hour")
                    TempData(678 + (i * 3)) = Item("TimersPillReminder" + (i + 1).ToString() + "Minute")
                Next

                ' These follow directly after the last pill reminder minute at 687.
                TempData(688) = Item("TimersSystemRepeat")
                TempData(689) = Item("TimersSystemInterval")

            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If


            Str = "SELECT * from tblMedicalAlarmV4Events WHERE CustomerID = " + CustomerIDstring
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)


                ' Each event takes two bytes, its setting then its report setting, in pairs from
                ' 856 to 885.
                TempData(856) = Item("EventsActivate")
                TempData(857) = Item("EventsActivateReports")

                TempData(858) = Item("EventsHelpAlarm")
                TempData(859) = Item("EventsHelpAlarmReports")

                TempData(860) = Item("EventsCallAlarm")
                TempData(861) = Item("EventsCallAlarmReports")

                TempData(862) = Item("EventsAutoExclude")
                TempData(863) = Item("EventsAutoExcludeReports")

                TempData(864) = Item("EventsTrouble")
                TempData(865) = Item("EventsTroubleReports")

                TempData(866) = Item("EventsLowBattery")
                TempData(867) = Item("EventsLowBatteryReports")

                TempData(868) = Item("EventsMainsFail")
                TempData(869) = Item("EventsMainsFailReports")

                TempData(870) = Item("EventsLineFail")
                TempData(871) = Item("EventsLineFailReports")

                TempData(872) = Item("EventsPortFail")
                TempData(873) = Item("EventsPortFailReports")

                TempData(874) = Item("EventsPreAlarm")
                TempData(875) = Item("EventsPreAlarmReports")

                TempData(876) = Item("EventsExitDelay")
                TempData(877) = Item("EventsExitDelayReports")

                TempData(878) = Item("EventsArm")
                TempData(879) = Item("EventsArmReports")

                TempData(880) = Item("EventsPhoneReportFail")
                TempData(881) = Item("EventsPhoneReportFailReports")

                TempData(882) = Item("EventsSupervision")
                TempData(883) = Item("EventsSupervisionReports")
                TempData(884) = Item("EventsInactivity")
                TempData(885) = Item("EventsInactivityReports")


            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            ' A missing radio record, like a missing daylight saving record, returns Nothing
            ' without a message.
            Str = "SELECT * from tblMedicalAlarmV4Radio WHERE CustomerID = " + CustomerIDstring
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)

                ' Eight keys and eight detectors. The ID codes are two bytes each, with keys at
                ' 412 to 427 and detectors at 428 to 443. Types and options take one byte each at
                ' 444, 452, 460 and 468 plus the index. For i = 7, RadioKey8IDCode goes to 426 and
                ' RadioDetector8Option to 475.
                For i = 0 To 7

                    KeyString = "RadioKey" + (i + 1).ToString() + "IDCode"
                    ' The column value is passed as is, with a width of 2 that matches the
                    ' two-byte stride of the ID code table.
                    DataConversion.PlaceRadioCodeStringInMessage(TempData, 412 + (i * 2), Item(KeyString), 2)

                    KeyString = "RadioDetector" + (i + 1).ToString() + "IDCode"
                    DataConversion.PlaceRadioCodeStringInMessage(TempData, 428 + (i * 2), Item(KeyString), 2)

                    KeyString = "RadioKey" + (i + 1).ToString() + "Type"
                    TempData(444 + (i)) = Item(KeyString)

                    KeyString = "RadioDetector" + (i + 1).ToString() + "Type"
                    TempData(452 + (i)) = Item(KeyString)

                    KeyString = "RadioKey" + (i + 1).ToString() + "Option"
                    TempData(460 + (i)) = Item(KeyString)

                    KeyString = "RadioDetector" + (i + 1).ToString() + "Option"
                    TempData(468 + (i)) = Item(KeyString)

                Next

            Else
                Return Nothing
            End If


            Str = "SELECT * from tblMedicalAlarmV4DaylightSaving WHERE CustomerID = " + CustomerIDstring
            If clsDatabase.FillDataTable(table, Str) = True Then
                'we have our record
                Item = table.Rows(0)

                ' The ordinal and day are copied as stored.
                TempData(886) = Item("DaylightSavingBeginOrdinal")
                TempData(887) = Item("DaylightSavingBeginDay")
                ' The month is written one lower than stored, so 3 becomes 2. A stored 0 would
                ' give -1, raise an overflow and end in the Catch returning Nothing.
                TempData(888) = CByte(Item("DaylightSavingBeginMonth")) - 1

                TempData(889) = Item("DaylightSavingEndOrdinal")
                TempData(890) = Item("DaylightSavingEndDay")
                TempData(891) = CByte(Item("DaylightSavingEndMonth")) - 1

            Else
                Return Nothing
            End If

            ' Reached only when all nine sections found a record and every conversion succeeded.
            Return TempData

        Catch ex As Exception
            ' Any exception, including conversion overflows and missing columns, is shown to the
            ' user, and the partly filled buffer is discarded.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try

    End Function

End Class
