' Builds the byte image for a clsMediMinder2 customer's programming from two database rows, so
' that the database fields and their fixed EEPROM byte addresses sit side by side in one place.
' EncodeProgramDataV14 sizes a zero-filled buffer and reads the customer's tblMediMinder2 row into
' fixed offsets as single bytes, bit flags or ASCII fields. It then reads the customer's
' tblMediMinder2Radio row and writes eight key and eight detector entries. If either query fails,
' or any conversion throws, it returns Nothing instead of a partly filled buffer.
Partial Public Class clsMediMinder2
    Implements ILorroTix

#Region "Constants"
#End Region

#Region "Methods"

    'Encode methods will create a data structure that may be used and reused by different transmission routines. This allows
    'the decode and encode functions to be in the same source file/class to ensure direct mapping of data between the
    'database and the EEPROM data map.
#Region "Encode Methods"
    ''' <summary>
    ''' Produces the V14 image for one customer: the main settings row is read first, then the radio
    ''' row, and the buffer is returned only if both reads and every conversion succeed; any offset
    ''' not written below stays zero.
    ''' </summary>
    Private Function EncodeProgramDataV14(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim DataBuffer As Byte()
        Dim SQL As String
        Dim CustomerID As String
        Dim myDataTable As New DataTable
        Dim myDataRow As DataRow
        Dim ValueInt As Integer
        Dim FieldName As String
        Dim RateBits As Byte

        CustomerID = CustomerProductDetails.CustomerID.ToString

        ' A VB array sized with ReDim has one more element than the bound given, so the buffer
        ' gets the indexer's value plus one bytes, all starting at zero.
        ReDim DataBuffer(Me(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)) 'minus one plus one as byte zero is not used

        Try
            'Extract from the Database and place in EEPROM Buffer inputs
            SQL = "SELECT * from tblMediMinder2 WHERE CustomerID = " & CustomerID
            ' Only the first returned row is used; if the query reports success but returns no
            ' rows, Rows(0) throws and the Catch below returns Nothing.
            If clsDatabase.FillDataTable(myDataTable, SQL) = True Then
                myDataRow = myDataTable.Rows(0)

                'Inputs
                DataBuffer(472) = CByte(myDataRow("Input1"))
                ' Each CByte throws for a DBNull or for a value outside 0 to 255 (for example
                ' 256), so one bad column makes the whole encode return Nothing through the Catch.
                DataBuffer(473) = CByte(myDataRow("Input2"))

                'Outputs
                DataBuffer(492) = CByte(myDataRow("Output1"))
                DataBuffer(493) = CByte(myDataRow("Output2"))
                DataBuffer(494) = CByte(myDataRow("Output3"))
                DataBuffer(495) = CByte(myDataRow("OutputRadio"))

                'Account data for CSV reporting
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 60, myDataRow("ClientAccountNumber").ToString, 4)
                ' The account and phone fields are laid end to end from offset 60: 60 plus 4 gives
                ' 64, then each phone number takes 30 bytes (64, 94, 124, 154), ending at 183 just
                ' before the server block.
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 64, myDataRow("PhoneNumber1").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 94, myDataRow("PhoneNumber2").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 124, myDataRow("PhoneNumber3").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 154, myDataRow("PhoneNumber4").ToString, 30)

                'Place TCPIP server address information into the data buffer
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 184, myDataRow("Server1URL").ToString, 43) 'Server 1
                ' Each server takes 48 bytes, a 43-byte URL followed by a 5-byte port, so server 1
                ' starts at 184 with its port at 184 + 43 = 227, and server 2 starts at 232; a
                ' port outside 0 to 65535 is skipped and its five bytes stay zero.
                ValueInt = myDataRow("Server1PortNumber")
                If ValueInt >= 0 AndAlso ValueInt <= 65535 Then
                    ' Five characters hold any valid port as decimal text, 65535 being the
                    ' longest.
                    DataConversion.PlaceAsciiInBuffer(DataBuffer, 227, ValueInt.ToString, 5)
                End If
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 232, myDataRow("Server2URL").ToString, 43) 'Server 2
                ValueInt = myDataRow("Server2PortNumber")
                If ValueInt >= 0 AndAlso ValueInt <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(DataBuffer, 275, ValueInt.ToString, 5)
                End If
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 280, myDataRow("Server3URL").ToString, 43) 'Server 3
                ValueInt = myDataRow("Server3PortNumber")
                If ValueInt >= 0 AndAlso ValueInt <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(DataBuffer, 323, ValueInt.ToString, 5)
                End If
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 328, myDataRow("Server4URL").ToString, 43) 'Server 4
                ValueInt = myDataRow("Server4PortNumber")
                If ValueInt >= 0 AndAlso ValueInt <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(DataBuffer, 371, ValueInt.ToString, 5)
                End If

                'Cellular network parameters
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 800, myDataRow("CellularSIMAPN").ToString, 32)
                ' The cellular text fields also run end to end: 800 + 32 = 832, 832 + 48 = 880,
                ' 880 + 32 = 912, and the 16-byte band field ends at 927; bytes 928 to 931 are not
                ' written here.
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 832, myDataRow("CellularNetworkUser").ToString, 48)
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 880, myDataRow("CellularNetworkPassword").ToString, 32)
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 912, myDataRow("Cellular4GBand").ToString, 16)

                DataBuffer(932) = CByte(myDataRow("CellularPollTime"))
                DataBuffer(933) = CByte(myDataRow("CellularMode"))
                DataBuffer(934) = CByte(myDataRow("CellularTransmitLevel"))
                DataBuffer(935) = CByte(myDataRow("CellularReceiveLevel"))
                DataBuffer(936) = CByte(myDataRow("CellularSidetoneGain"))
                DataBuffer(937) = CByte(myDataRow("CellularNoiseSuppression"))
                DataBuffer(938) = CByte(myDataRow("CellularEchoCanceller"))
                DataBuffer(939) = CByte(myDataRow("CellularNetworkAMR"))
                ' RateBits starts at zero so that only the rates flagged true in this row are set;
                ' for example GSM_FR and AMR_FR true with the rest false gives &H01 Or &H08 = &H09
                ' at offset 940.
                RateBits = 0
                If CBool(myDataRow("CellularNetworkRateGSM_FR")) = True Then RateBits = RateBits Or &H1
                If CBool(myDataRow("CellularNetworkRateGSM_EFR")) = True Then RateBits = RateBits Or &H2
                If CBool(myDataRow("CellularNetworkRateGSM_HR")) = True Then RateBits = RateBits Or &H4

                If CBool(myDataRow("CellularNetworkRateAMR_FR")) = True Then RateBits = RateBits Or &H8
                If CBool(myDataRow("CellularNetworkRateAMR_HR")) = True Then RateBits = RateBits Or &H10
                If CBool(myDataRow("CellularNetworkRateGSM_AMR_WB")) = True Then RateBits = RateBits Or &H20
                If CBool(myDataRow("CellularNetworkRateUMTS_AMR_NB")) = True Then RateBits = RateBits Or &H40
                If CBool(myDataRow("CellularNetworkRateUMTS_AMR_WB")) = True Then RateBits = RateBits Or &H80
                DataBuffer(940) = RateBits
                DataBuffer(941) = CByte(myDataRow("Cellular3GBand"))

                'Preferences
                DataBuffer(512) = CByte(myDataRow("PreferencesUnitButtonsFunction"))
                ' Preference bytes occupy the consecutive offsets 512 to 530, one column per byte.
                DataBuffer(513) = CByte(myDataRow("PreferencesUnitButtonsChannel"))
                DataBuffer(514) = CByte(myDataRow("PreferencesExitTime")) 'Use of the "PreferencesExitModeEnable" has been discontinued. The setting of this flag is dynamic in the application.
                DataBuffer(515) = CByte(myDataRow("PreferencesPreAlarmTime"))
                DataBuffer(516) = CByte(myDataRow("PreferencesLockout")) 'Use of full 8 bits 29-10-10
                DataBuffer(517) = CByte(myDataRow("PreferencesSupervision"))
                DataBuffer(518) = CByte(myDataRow("PreferencesInactivityTimer"))
                DataBuffer(519) = CByte(myDataRow("PreferencesInactivityRestore"))
                DataBuffer(520) = CByte(myDataRow("PreferencesQuite"))
                DataBuffer(521) = CByte(myDataRow("PreferencesPhonePriority"))
                DataBuffer(522) = CByte(myDataRow("PreferencesAnswerCall"))
                DataBuffer(523) = CByte(myDataRow("PreferencesCallbackMainUnit"))
                DataBuffer(524) = CByte(myDataRow("PreferencesCallbackPendant"))
                DataBuffer(525) = CByte(myDataRow("PreferencesCallbackDetector"))
                DataBuffer(526) = CByte(myDataRow("PreferencesCallbackInput"))
                DataBuffer(527) = CByte(myDataRow("PreferencesPABXTones"))
                DataBuffer(528) = CByte(myDataRow("PreferencesPhoneRings"))
                DataBuffer(529) = CByte(myDataRow("PreferencesCountryDial"))
                DataBuffer(530) = CByte(myDataRow("PreferencesRemoteAccess"))

                'System Functions
                DataBuffer(552) = CByte(myDataRow("SystemLightDim"))
                ' System function bytes occupy the consecutive offsets 552 to 563.
                DataBuffer(553) = CByte(myDataRow("SystemListenPin"))
                DataBuffer(554) = CByte(myDataRow("SystemMicrophoneSensitivity"))
                DataBuffer(555) = CByte(myDataRow("SystemSpeakerVolume"))
                DataBuffer(556) = CByte(myDataRow("SystemTransmitLevel"))
                DataBuffer(557) = CByte(myDataRow("SystemReceiveLevel"))
                DataBuffer(558) = CByte(myDataRow("SystemRS232BaudRate"))
                DataBuffer(559) = CByte(myDataRow("SystemReportPreTime"))
                DataBuffer(560) = CByte(myDataRow("SystemReportToneTime"))
                DataBuffer(561) = CByte(myDataRow("SystemReportQuiteTime"))
                DataBuffer(562) = CByte(myDataRow("SystemReportBetweenTime"))
                DataBuffer(563) = CByte(myDataRow("SystemRadioRepeater"))

                'Day Light Saving Configuration
                DataBuffer(780) = CByte(myDataRow("DaylightSavingBeginOrdinal")) 'Use of the "DaylightSavingFlags()" has been discontinued. The daylight saving begin and end enables are now enabled by non zero configurations
                ' Daylight saving begin and end settings take three bytes each, ordinal, day and
                ' month, at 780 to 782 and 783 to 785.
                DataBuffer(781) = CByte(myDataRow("DaylightSavingBeginDay"))
                DataBuffer(782) = CByte(myDataRow("DaylightSavingBeginMonth"))
                DataBuffer(783) = CByte(myDataRow("DaylightSavingEndOrdinal"))
                DataBuffer(784) = CByte(myDataRow("DaylightSavingEndDay"))
                DataBuffer(785) = CByte(myDataRow("DaylightSavingEndMonth"))

                'Report Functions
                DataBuffer(632) = CByte(myDataRow("ReportMode"))
                ' Report settings fill the consecutive offsets 632 to 647, with the RS232 and SMS
                ' option bytes at 641 and 644 built as bit masks.
                DataBuffer(633) = CByte(myDataRow("ReportManualTest"))
                DataBuffer(634) = CByte(myDataRow("ReportRestore"))
                DataBuffer(635) = CByte(myDataRow("ReportOpenClose"))
                DataBuffer(636) = CByte(myDataRow("ReportMainsFailDelay"))
                DataBuffer(637) = CByte(myDataRow("ReportMainsFailRepeat"))
                DataBuffer(638) = CByte(myDataRow("ReportLowBatteryMainUnit"))
                DataBuffer(639) = CByte(myDataRow("ReportLowBatteryDetectors"))
                'V1.3.2: deprecate the Lookup coded report modes
                DataBuffer(640) = CByte(myDataRow("ReportRS232Tx"))
                ' The RS232 option byte is cleared first and then ORed, so bits 0, 1, 2 and 7
                ' reflect the four flags and bits 3 to 6 stay clear; header and ASCII format true
                ' alone give &H02 Or &H80 = &H82.
                DataBuffer(641) = 0
                If CBool(myDataRow("ReportRS232TxZenritroIncludeAddressByte")) = True Then DataBuffer(641) = DataBuffer(641) Or &H1
                If CBool(myDataRow("ReportRS232TxZenritroHeader")) = True Then DataBuffer(641) = DataBuffer(641) Or &H2
                If CBool(myDataRow("ReportRS232TxZenritroIncludeTimeStamp")) = True Then DataBuffer(641) = DataBuffer(641) Or &H4
                If CBool(myDataRow("ReportRS232TxZenritroAsciiFormat")) = True Then DataBuffer(641) = DataBuffer(641) Or &H80
                DataBuffer(642) = CByte(myDataRow("ReportRS232TxPoll"))
                'V1.3.2: deprecate the Lookup coded report modes
                DataBuffer(643) = CByte(myDataRow("ReportSMSTx"))
                ' The SMS option byte uses the same bit positions as offset 641: &H01, &H02, &H04
                ' and &H80, with bits 3 to 6 clear.
                DataBuffer(644) = 0
                If CBool(myDataRow("ReportSMSTxZenritroIncludeAccountByte")) = True Then DataBuffer(644) = DataBuffer(644) Or &H1
                If CBool(myDataRow("ReportSMSTxZenritroIncludeZenritroProtocolString")) = True Then DataBuffer(644) = DataBuffer(644) Or &H2
                If CBool(myDataRow("ReportSMSTxZenritroIncludeTimeStamp")) = True Then DataBuffer(644) = DataBuffer(644) Or &H4
                If CBool(myDataRow("ReportSMSTxZenritroIncludeText")) = True Then DataBuffer(644) = DataBuffer(644) Or &H80

                DataBuffer(645) = CByte(myDataRow("ReportSMSTxPoll"))
                DataBuffer(646) = CByte(myDataRow("ReportSMSResponse"))
                DataBuffer(647) = CByte(myDataRow("ReportCSVIPAuthentication"))

                'Tunes
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 653, myDataRow("MelodyDoorbell1Tune").ToString, 30)
                ' Each melody has a 32-byte slot: a tempo byte at 652, 684, 716 or 748 followed by
                ' its 30-character tune text, so tune 1 spans 653 to 682 and byte 683 is not
                ' written.
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 685, myDataRow("MelodyDoorbell2Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 717, myDataRow("MelodyDoorbell3Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(DataBuffer, 749, myDataRow("MelodyRingTune").ToString, 30)
                DataBuffer(652) = CByte(myDataRow("MelodyDoorbell1Tempo"))
                DataBuffer(684) = CByte(myDataRow("MelodyDoorbell2Tempo"))
                DataBuffer(716) = CByte(myDataRow("MelodyDoorbell3Tempo"))
                DataBuffer(748) = CByte(myDataRow("MelodyRingTempo"))

                'Timers
                DataBuffer(572) = CByte(myDataRow("TimersSystemCallDay"))
                ' System call times are day, hour and minute triples at 572, 575, 578 and 581; the
                ' repeat, interval and away mode bytes sit between them and the test call at 584
                ' to 586, and are written out of address order.
                DataBuffer(573) = CByte(myDataRow("TimersSystemCallHour"))
                DataBuffer(574) = CByte(myDataRow("TimersSystemCallMinute"))
                DataBuffer(575) = CByte(myDataRow("TimersSystemCall2Day")) '2nd call
                DataBuffer(576) = CByte(myDataRow("TimersSystemCall2Hour"))
                DataBuffer(577) = CByte(myDataRow("TimersSystemCall2Minute"))
                DataBuffer(578) = CByte(myDataRow("TimersSystemCall3Day")) '3rd call
                DataBuffer(579) = CByte(myDataRow("TimersSystemCall3Hour"))
                DataBuffer(580) = CByte(myDataRow("TimersSystemCall3Minute"))
                DataBuffer(581) = CByte(myDataRow("TimersSystemCall4Day")) '4th call
                DataBuffer(582) = CByte(myDataRow("TimersSystemCall4Hour"))
                DataBuffer(583) = CByte(myDataRow("TimersSystemCall4Minute"))
                DataBuffer(587) = CByte(myDataRow("TimersTestCallDay"))
                DataBuffer(588) = CByte(myDataRow("TimersTestCallHour"))
                DataBuffer(589) = CByte(myDataRow("TimersTestCallMinute"))
                DataBuffer(590) = CByte(myDataRow("TimersOverdueDay"))
                DataBuffer(591) = CByte(myDataRow("TimersOverdueHour"))
                DataBuffer(592) = CByte(myDataRow("TimersOverdueMinute"))
                DataBuffer(584) = CByte(myDataRow("TimersSystemCallRepeat"))
                DataBuffer(586) = CByte(myDataRow("TimersSystemCallAwayMode"))
                DataBuffer(585) = CByte(myDataRow("TimersSystemCallInterval"))
            Else
                EncodeProgramDataV14 = Nothing
                Exit Function
            End If

            'Build the radio keys
            SQL = "SELECT * from tblMediMinder2Radio WHERE CustomerID = " & CustomerID
            ' The radio row is read only after the main row has been encoded, and a failed read
            ' here still discards that work by returning Nothing.
            If clsDatabase.FillDataTable(myDataTable, SQL) = True Then
                myDataRow = myDataTable.Rows(0)
                ' Eight passes place key IDs at &H178 (376) to 407, detector IDs at &H198 (408) to
                ' 439, key options at &H1C8 (456) to 463 and detector options at &H1D0 (464) to
                ' 471; for x = 2, key 3 goes to 384, detector 3 to 416, and their options to 458
                ' and 466.
                For x As Integer = 0 To 7
                    FieldName = "RadioKey" & (x + 1) & "IDCode"
                    ' Each ID is written as 4 bytes from hex text; PadRight fills a short ID with
                    ' trailing zeros to eight characters, so "12AB" becomes "12AB0000", while a
                    ' longer one is passed on unchanged, and CStr throws on a DBNull.
                    DataConversion.PlaceHexStringInMessage(DataBuffer, &H178 + (x * 4), CStr(myDataRow(FieldName)).PadRight(8, "0"c), 4)
                    FieldName = "RadioDetector" & (x + 1) & "IDCode"
                    DataConversion.PlaceHexStringInMessage(DataBuffer, &H198 + (x * 4), CStr(myDataRow(FieldName)).PadRight(8, "0"c), 4)
                    FieldName = "RadioKey" & (x + 1) & "Option"
                    ' The options are separate byte arrays rather than interleaved with the IDs,
                    ' which is why each has its own base address.
                    DataBuffer(&H1C8 + x) = CByte(myDataRow(FieldName)) '8 Options - non contiguous addresses
                    FieldName = "RadioDetector" & (x + 1) & "Option"
                    DataBuffer(&H1D0 + x) = CByte(myDataRow(FieldName)) '8 Options - non contiguous addresses
                Next
            Else
                EncodeProgramDataV14 = Nothing
                Exit Function
            End If

        Catch ex As Exception
            ' Every exception in either read or any conversion ends here: the user sees a message
            ' box and the caller gets Nothing, the same result as a failed query but without a
            ' message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            EncodeProgramDataV14 = Nothing
            Exit Function
        End Try

        ' Reached only when both rows were read and every field converted, so a non-Nothing result
        ' always holds both sections.
        EncodeProgramDataV14 = DataBuffer
    End Function
#End Region

#End Region 'End of Methods
End Class
