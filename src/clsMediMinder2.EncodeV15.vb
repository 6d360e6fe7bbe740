' Packs one customer's stored settings into a fixed-layout byte array by reading a main settings
' row and then a radio row, each selected by customer ID. Single-byte settings go to fixed
' offsets, and text goes in as fixed-width ASCII fields. Groups of Boolean columns are folded into
' bit-flag bytes, and radio ID codes are written as hex-decoded bytes. The array size comes from
' the class's own default indexer, keyed on the customer's model and version. A failed lookup or
' conversion ends the whole build and yields Nothing instead of a partial buffer, so a caller must
' test the result before use.
Partial Public Class clsMediMinder2
    Implements ILorroTix

    ''' <summary>
    ''' Offsets are absolute positions in Message, and many fields sit end to end. Changing one
    ''' width means checking that the next field's start still follows it.
    ''' </summary>
    Private Function EncodeProgramDataV15(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim CmdString As String
        Dim rw As DataRow
        Dim dt As New DataTable
        Dim i As Integer
        Dim strFieldName As String
        ' The ID is turned into text once and spliced into both SELECT statements.
        Dim strCID As String = CustomerProductDetails.CustomerID.ToString
        Dim bTmp As Byte

        ' The indexer result is the highest valid index, so the array holds one more byte than
        ' that value. Every offset below, up to 941, must fit inside it. A new Byte array starts
        ' all zero, so any byte not written stays zero.
        Dim Message(Me(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)) As Byte

        Try
            ' PREPARE CUSTOMER BUFFER
            CmdString = "SELECT * from tblMediMinder2 WHERE CustomerID = " + strCID
            ' The main table must return data before anything is written. On a False result the
            ' method stops at once with Nothing.
            If clsDatabase.FillDataTable(dt, CmdString) = True Then
                ' Only the first row is read. If the call reports success with no rows, Rows(0)
                ' throws and the Catch handles it.
                rw = dt.Rows(0)
                ' CType to Byte throws for a value outside 0 to 255 or a null column, which also
                ' ends in the Catch and a Nothing result.
                Message(472) = CType(rw.Item("Input1"), Byte)
                Message(473) = CType(rw.Item("Input2"), Byte)
                Message(492) = CType(rw.Item("Output1"), Byte)
                Message(493) = CType(rw.Item("Output2"), Byte)
                Message(494) = CType(rw.Item("Output3"), Byte)
                Message(495) = CType(rw.Item("OutputRadio"), Byte)

                ' ToString on a null column gives an empty string, so an empty database value
                ' becomes an empty ASCII field rather than an error.
                DataConversion.PlaceAsciiInBuffer(Message, 60, rw.Item("ClientAccountNumber").ToString, 4)

                ' The four phone numbers are 30-byte slots at 64, 94, 124 (&H7C) and 154, ending
                ' at 184 where the first server URL begins.
                DataConversion.PlaceAsciiInBuffer(Message, 64, rw.Item("PhoneNumber1").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(Message, 94, rw.Item("PhoneNumber2").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(Message, &H7C, rw.Item("PhoneNumber3").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(Message, 154, rw.Item("PhoneNumber4").ToString, 30)
                ' Each server block is 48 bytes: a 43-byte URL, then a 5-byte port. Server 1's URL
                ' runs from 184 to 226, and its port sits at 227 (&HE3), ending just before the
                ' server 2 block at &HE8.
                DataConversion.PlaceAsciiInBuffer(Message, 184, rw.Item("Server1URL").ToString, 43)

                i = CType(rw.Item("Server1PortNumber"), Integer)
                ' A port from 0 to 65535 has at most five digits, so it always fits the 5-byte
                ' slot; for example, 8080 is written as the four characters "8080". A value
                ' outside that range is skipped, and the slot keeps its zero bytes.
                If ((i >= 0) AndAlso (i <= &HFFFF)) Then
                    DataConversion.PlaceAsciiInBuffer(Message, &HE3, i.ToString, 5)
                End If


                ' Servers 2 to 4 repeat the same 48-byte pattern at &HE8, &H118 and &H148. Server
                ' 4's port ends at &H178, the first radio key ID offset.
                DataConversion.PlaceAsciiInBuffer(Message, &HE8, rw.Item("Server2URL").ToString, 43)
                i = CType(rw.Item("Server2PortNumber"), Integer)
                If ((i >= 0) AndAlso (i <= &HFFFF)) Then
                    DataConversion.PlaceAsciiInBuffer(Message, &H113, i.ToString, 5)
                End If

                DataConversion.PlaceAsciiInBuffer(Message, &H118, rw.Item("Server3URL").ToString, 43)
                i = CType(rw.Item("Server3PortNumber"), Integer)
                If ((i >= 0) AndAlso (i <= &HFFFF)) Then
                    DataConversion.PlaceAsciiInBuffer(Message, &H143, i.ToString, 5)
                End If

                DataConversion.PlaceAsciiInBuffer(Message, &H148, rw.Item("Server4URL").ToString, 43)
                i = CType(rw.Item("Server4PortNumber"), Integer)
                If ((i >= 0) AndAlso (i <= &HFFFF)) Then
                    DataConversion.PlaceAsciiInBuffer(Message, &H173, i.ToString, 5)
                End If

                ' The APN (32 bytes at 800, &H320), user (48 bytes at &H340) and password (32
                ' bytes at 880) sit back to back. The 16-byte 4G band at 912 follows, ending at
                ' 928.
                DataConversion.PlaceAsciiInBuffer(Message, 800, rw.Item("CellularSIMAPN").ToString, &H20)
                DataConversion.PlaceAsciiInBuffer(Message, &H340, rw.Item("CellularNetworkUser").ToString, &H30)
                DataConversion.PlaceAsciiInBuffer(Message, 880, rw.Item("CellularNetworkPassword").ToString, &H20)

                DataConversion.PlaceAsciiInBuffer(Message, 912, rw.Item("Cellular4GBand").ToString, 16)

                Message(932) = CType(rw.Item("CellularPollTime"), Byte)
                Message(933) = CType(rw.Item("CellularMode"), Byte)
                Message(934) = CType(rw.Item("CellularTransmitLevel"), Byte)
                Message(935) = CType(rw.Item("CellularReceiveLevel"), Byte)
                Message(936) = CType(rw.Item("CellularSidetoneGain"), Byte)
                Message(937) = CType(rw.Item("CellularNoiseSuppression"), Byte)
                Message(938) = CType(rw.Item("CellularEchoCanceller"), Byte)
                Message(939) = CType(rw.Item("CellularNetworkAMR"), Byte)
                ' Eight Boolean columns become one byte, one bit each from &H01 up to &H80. With
                ' GSM_FR and AMR_FR set and the rest clear, bTmp ends as &H01 Or &H08 = &H09. The
                ' CType back to Byte is needed because Or with an Integer literal gives an
                ' Integer.
                bTmp = &H0
                If (CType(rw.Item("CellularNetworkRateGSM_FR"), Boolean)) Then
                    bTmp = CType((bTmp Or &H1), Byte)
                End If
                If (CType(rw.Item("CellularNetworkRateGSM_EFR"), Boolean)) Then
                    bTmp = CType((bTmp Or &H2), Byte)
                End If
                If (CType(rw.Item("CellularNetworkRateGSM_HR"), Boolean)) Then
                    bTmp = CType((bTmp Or &H4), Byte)
                End If
                If (CType(rw.Item("CellularNetworkRateAMR_FR"), Boolean)) Then
                    bTmp = CType((bTmp Or &H8), Byte)
                End If
                If (CType(rw.Item("CellularNetworkRateAMR_HR"), Boolean)) Then
                    bTmp = CType((bTmp Or &H10), Byte)
                End If
                If (CType(rw.Item("CellularNetworkRateGSM_AMR_WB"), Boolean)) Then
                    bTmp = CType((bTmp Or &H20), Byte)
                End If
                If (CType(rw.Item("CellularNetworkRateUMTS_AMR_NB"), Boolean)) Then
                    bTmp = CType((bTmp Or &H40), Byte)
                End If
                If (CType(rw.Item("CellularNetworkRateUMTS_AMR_WB"), Boolean)) Then
                    bTmp = CType((bTmp Or &H80), Byte)
                End If
                ' The flag byte sits between the AMR byte at 939 and the 3G band at 941.
                Message(940) = bTmp

                Message(941) = CType(rw.Item("Cellular3GBand"), Byte)


                ' Preferences
                Message(512) = CType(rw.Item("PreferencesUnitButtonsFunction"), Byte)
                ' Preferences fill 512 to 530 in order; &H209 is 521, so the hex index keeps the
                ' run unbroken.
                Message(513) = CType(rw.Item("PreferencesUnitButtonsChannel"), Byte)
                Message(514) = CType(rw.Item("PreferencesExitTime"), Byte)
                Message(515) = CType(rw.Item("PreferencesPreAlarmTime"), Byte)
                Message(516) = CType(rw.Item("PreferencesLockout"), Byte)
                Message(517) = CType(rw.Item("PreferencesSupervision"), Byte)
                Message(518) = CType(rw.Item("PreferencesInactivityTimer"), Byte)
                Message(519) = CType(rw.Item("PreferencesInactivityRestore"), Byte)
                Message(520) = CType(rw.Item("PreferencesQuite"), Byte)
                Message(&H209) = CType(rw.Item("PreferencesPhonePriority"), Byte)
                Message(522) = CType(rw.Item("PreferencesAnswerCall"), Byte)
                Message(523) = CType(rw.Item("PreferencesCallbackMainUnit"), Byte)
                Message(524) = CType(rw.Item("PreferencesCallbackPendant"), Byte)
                Message(525) = CType(rw.Item("PreferencesCallbackDetector"), Byte)
                Message(526) = CType(rw.Item("PreferencesCallbackInput"), Byte)
                Message(527) = CType(rw.Item("PreferencesPABXTones"), Byte)
                Message(528) = CType(rw.Item("PreferencesPhoneRings"), Byte)
                Message(529) = CType(rw.Item("PreferencesCountryDial"), Byte)
                Message(530) = CType(rw.Item("PreferencesRemoteAccess"), Byte)

                ' System
                Message(552) = CType(rw.Item("SystemLightDim"), Byte)
                ' System settings occupy 552 to 563, one byte each.
                Message(553) = CType(rw.Item("SystemListenPin"), Byte)
                Message(554) = CType(rw.Item("SystemMicrophoneSensitivity"), Byte)
                Message(555) = CType(rw.Item("SystemSpeakerVolume"), Byte)
                Message(556) = CType(rw.Item("SystemTransmitLevel"), Byte)
                Message(557) = CType(rw.Item("SystemReceiveLevel"), Byte)
                Message(558) = CType(rw.Item("SystemRS232BaudRate"), Byte)
                Message(559) = CType(rw.Item("SystemReportPreTime"), Byte)
                Message(560) = CType(rw.Item("SystemReportToneTime"), Byte)
                Message(561) = CType(rw.Item("SystemReportQuiteTime"), Byte)
                Message(562) = CType(rw.Item("SystemReportBetweenTime"), Byte)
                Message(563) = CType(rw.Item("SystemRadioRepeater"), Byte)

                ' Daylight saving start and end each take an ordinal, day and month, at 780 to 785
                ' (&H30C to &H311).
                Message(780) = CType(rw.Item("DaylightSavingBeginOrdinal"), Byte)
                Message(781) = CType(rw.Item("DaylightSavingBeginDay"), Byte)
                Message(782) = CType(rw.Item("DaylightSavingBeginMonth"), Byte)
                Message(783) = CType(rw.Item("DaylightSavingEndOrdinal"), Byte)
                Message(784) = CType(rw.Item("DaylightSavingEndDay"), Byte)
                Message(785) = CType(rw.Item("DaylightSavingEndMonth"), Byte)

                ' Reports
                Message(632) = CType(rw.Item("ReportMode"), Byte)
                ' Report bytes run from 632 to 647 (&H287 is 647), with two flag bytes at 641 and
                ' 644 built from Boolean columns.
                Message(633) = CType(rw.Item("ReportManualTest"), Byte)
                Message(634) = CType(rw.Item("ReportRestore"), Byte)
                Message(635) = CType(rw.Item("ReportOpenClose"), Byte)
                Message(636) = CType(rw.Item("ReportMainsFailDelay"), Byte)
                Message(637) = CType(rw.Item("ReportMainsFailRepeat"), Byte)
                Message(638) = CType(rw.Item("ReportLowBatteryMainUnit"), Byte)
                Message(639) = CType(rw.Item("ReportLowBatteryDetectors"), Byte)

                Message(640) = CType(rw.Item("ReportRS232Tx"), Byte)

                ' The byte is cleared before bits 0, 1, 2 and 7 are ORed in; bits 3 to 6 are never
                ' set here. With the header and ASCII-format columns true, the result is &H02 Or
                ' &H80 = &H82.
                Message(641) = &H0
                If (CType(rw.Item("ReportRS232TxZenritroIncludeAddressByte"), Boolean)) Then
                    Message(641) = CType((Message(641) Or &H1), Byte)
                End If
                If (CType(rw.Item("ReportRS232TxZenritroHeader"), Boolean)) Then
                    Message(641) = CType((Message(641) Or &H2), Byte)
                End If
                If (CType(rw.Item("ReportRS232TxZenritroIncludeTimeStamp"), Boolean)) Then
                    Message(641) = CType((Message(641) Or &H4), Byte)
                End If
                If (CType(rw.Item("ReportRS232TxZenritroAsciiFormat"), Boolean)) Then
                    Message(641) = CType((Message(641) Or &H80), Byte)
                End If

                Message(642) = CType(rw.Item("ReportRS232TxPoll"), Byte)
                Message(643) = CType(rw.Item("ReportSMSTx"), Byte)

                ' Same scheme as byte 641: bits 0, 1, 2 and 7 come from four Boolean columns, and
                ' bits 3 to 6 stay zero.
                Message(644) = &H0
                If (CType(rw.Item("ReportSMSTxZenritroIncludeAccountByte"), Boolean)) Then
                    Message(644) = CType((Message(644) Or &H1), Byte)
                End If
                If (CType(rw.Item("ReportSMSTxZenritroIncludeZenritroProtocolString"), Boolean)) Then
                    Message(644) = CType((Message(644) Or &H2), Byte)
                End If
                If (CType(rw.Item("ReportSMSTxZenritroIncludeTimeStamp"), Boolean)) Then
                    Message(644) = CType((Message(644) Or &H4), Byte)
                End If
                If (CType(rw.Item("ReportSMSTxZenritroIncludeText"), Boolean)) Then
                    Message(644) = CType((Message(644) Or &H80), Byte)
                End If

                Message(645) = CType(rw.Item("ReportSMSTxPoll"), Byte)
                Message(646) = CType(rw.Item("ReportSMSResponse"), Byte)
                Message(&H287) = CType(rw.Item("ReportCSVIPAuthentication"), Byte)

                ' Each melody uses a 32-byte block: a tempo byte, a 30-byte tune, and one byte
                ' left unwritten. For doorbell 1, the tempo is at &H28C, the tune runs from &H28D
                ' to &H2AA, and the next block starts at &H2AC. The ring tune at 749 is &H2ED,
                ' right after its tempo at &H2EC.
                DataConversion.PlaceAsciiInBuffer(Message, &H28D, rw.Item("MelodyDoorbell1Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(Message, &H2AD, rw.Item("MelodyDoorbell2Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(Message, &H2CD, rw.Item("MelodyDoorbell3Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(Message, 749, rw.Item("MelodyRingTune").ToString, 30)

                Message(&H28C) = CType(rw.Item("MelodyDoorbell1Tempo"), Byte)
                Message(&H2AC) = CType(rw.Item("MelodyDoorbell2Tempo"), Byte)
                Message(&H2CC) = CType(rw.Item("MelodyDoorbell3Tempo"), Byte)
                Message(&H2EC) = CType(rw.Item("MelodyRingTempo"), Byte)

                ' Timers
                Message(&H23C) = CType(rw.Item("TimersSystemCallDay"), Byte)
                ' System calls 1 to 4 take three bytes each (day, hour, minute), from &H23C to
                ' &H247.
                Message(&H23D) = CType(rw.Item("TimersSystemCallHour"), Byte)
                Message(&H23E) = CType(rw.Item("TimersSystemCallMinute"), Byte)

                Message(&H23F) = CType(rw.Item("TimersSystemCall2Day"), Byte)
                Message(&H240) = CType(rw.Item("TimersSystemCall2Hour"), Byte)
                Message(&H241) = CType(rw.Item("TimersSystemCall2Minute"), Byte)

                Message(&H242) = CType(rw.Item("TimersSystemCall3Day"), Byte)
                Message(&H243) = CType(rw.Item("TimersSystemCall3Hour"), Byte)
                Message(&H244) = CType(rw.Item("TimersSystemCall3Minute"), Byte)

                Message(&H245) = CType(rw.Item("TimersSystemCall4Day"), Byte)
                Message(&H246) = CType(rw.Item("TimersSystemCall4Hour"), Byte)
                Message(&H247) = CType(rw.Item("TimersSystemCall4Minute"), Byte)

                ' The test call at &H24B to &H24D and the overdue time at 590 to 592 (&H24E to
                ' &H250) form a continuous run up to the clock byte at &H251.
                Message(&H24B) = CType(rw.Item("TimersTestCallDay"), Byte)
                Message(&H24C) = CType(rw.Item("TimersTestCallHour"), Byte)
                Message(&H24D) = CType(rw.Item("TimersTestCallMinute"), Byte)
                Message(590) = CType(rw.Item("TimersOverdueDay"), Byte)
                Message(591) = CType(rw.Item("TimersOverdueHour"), Byte)
                Message(592) = CType(rw.Item("TimersOverdueMinute"), Byte)

                ' Repeat, interval and away mode fill &H248 to &H24A. The write order differs from
                ' the offset order, but each index is written once, so the order has no effect.
                Message(&H248) = CType(rw.Item("TimersSystemCallRepeat"), Byte)
                Message(&H24A) = CType(rw.Item("TimersSystemCallAwayMode"), Byte)
                Message(&H249) = CType(rw.Item("TimersSystemCallInterval"), Byte)

                Message(&H251) = CType(rw.Item("TimersNetworkClock"), Byte)
                Message(&H252) = CType(rw.Item("TimersSunriseHour"), Byte)
                Message(&H253) = CType(rw.Item("TimersSunsetHour"), Byte)
            Else
                ' Nothing signals that no main row was found; the bytes already prepared are
                ' dropped.
                Return Nothing
            End If

            ' Radio
            CmdString = "SELECT * from tblMediMinder2Radio WHERE CustomerID = " + strCID
            ' The radio table is queried only after the main row succeeded. A missing radio result
            ' also discards the whole buffer.
            If clsDatabase.FillDataTable(dt, CmdString) = True Then
                rw = dt.Rows(0)
                ' There are eight key slots and eight detector slots. For i = 3 (slot 4), the key
                ' ID goes to &H178 + 12 = &H184 and the detector ID to &H1A4, with the options at
                ' &H1CB and &H1D3. Key IDs span &H178 to &H197, and detector IDs span &H198 to
                ' &H1B7.
                For i = 0 To 7
                    strFieldName = "RadioKey" + CStr(i + 1) + "IDCode"
                    ' PadRight to 8 hex characters supplies the 4 bytes requested, so a short code
                    ' such as "1A2B" is sent as "1A2B0000". PadRight does not trim a code longer
                    ' than 8 characters. CStr on a null column throws, which ends in the Catch.
                    DataConversion.PlaceHexStringInMessage(Message, &H178 + i * 4, CStr(rw.Item(strFieldName)).PadRight(8, "0"c), 4)
                    strFieldName = "RadioDetector" + CStr(i + 1) + "IDCode"
                    DataConversion.PlaceHexStringInMessage(Message, &H198 + i * 4, CStr(rw.Item(strFieldName)).PadRight(8, "0"c), 4)
                    strFieldName = "RadioKey" + CStr(i + 1) + "Option"
                    ' Option bytes are one per slot: keys at &H1C8 to &H1CF and detectors at &H1D0
                    ' to &H1D7.
                    Message(&H1C8 + i) = CType(rw.Item(strFieldName), Byte)
                    strFieldName = "RadioDetector" + CStr(i + 1) + "Option"
                    Message(&H1D0 + i) = CType(rw.Item(strFieldName), Byte)
                Next
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' The error text is shown in a modal message box, then Nothing is returned, just as
            ' for the lookup failures.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try

        ' Reached only when both tables were read and every field converted.
        Return Message
    End Function
End Class
