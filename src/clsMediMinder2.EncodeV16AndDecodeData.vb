' Builds the version 16 program-settings message for a customer's unit and routes incoming product
' data to the matching decoder. EncodeProgramDataV16 reads the customer's rows from tblMediMinder2
' and tblMediMinder2Radio and writes each column into a fixed byte offset of a buffer sized by the
' class's default property. DecodeData is reached through the ILorroTix.UpdateProductData
' implementation. It picks a decoder by data type and by the customer's firmware version;
' DecodeProductTimeV10 clamps a six-byte clock reading into a valid DateTime stored in
' ProductTime.
Option Explicit On

Imports System.Text

Partial Public Class clsMediMinder2
    Implements ILorroTix

    ''' <summary>
    ''' Returns the filled buffer, or Nothing when either table lookup fails or any step throws.
    ''' Offsets that no statement writes stay zero from array creation.
    ''' </summary>
    Private Function EncodeProgramDataV16(ByVal CustomerProductDetails As clsCustomer) As Byte()

        Dim Output As Byte()
        Dim SQL As String
        Dim CustomerID As String = CustomerProductDetails.CustomerID.ToString
        Dim CameraRecordTable As New DataTable()
        Dim CameraRecord As DataRow
        Dim FieldName As String
        Dim X As Integer
        Dim Temp As Byte

        ' The class's default property, given model and version, supplies the upper bound, so the
        ' array holds that value plus one bytes and starts all zero.
        Dim Message(Me(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)) As Byte

        Try
            ' Both queries select by the customer's numeric ID; only the first returned row is
            ' read.
            SQL = "SELECT * from tblMediMinder2 WHERE CustomerID = " + CustomerID
            If clsDatabase.FillDataTable(CameraRecordTable, SQL) Then
                CameraRecord = CameraRecordTable.Rows(0)

                With CameraRecord
                    ' Each CByte conversion throws OverflowException for values above 255 or below
                    ' zero, and InvalidCastException for DBNull. The Catch block turns either into
                    ' a message box and a Nothing result.
                    Message(452) = CByte(CameraRecord.Item("Input1"))
                    Message(453) = CByte(CameraRecord.Item("Input2"))
                    Message(460) = CByte(CameraRecord.Item("Output1"))
                    Message(461) = CByte(CameraRecord.Item("Output2"))
                    Message(462) = CByte(CameraRecord.Item("Output3"))
                    Message(463) = CByte(CameraRecord.Item("OutputRadio"))
                    ' Text fields go in through PlaceAsciiInBuffer with a start offset and a slot
                    ' length. The phone numbers take consecutive 30-byte slots at 44, 74, 104 and
                    ' 134.
                    PlaceAsciiInBuffer(Message, 40, CameraRecord.Item("ClientAccountNumber").ToString, 4)
                    PlaceAsciiInBuffer(Message, 44, CameraRecord.Item("PhoneNumber1").ToString, 30)
                    PlaceAsciiInBuffer(Message, 74, CameraRecord.Item("PhoneNumber2").ToString, 30)
                    PlaceAsciiInBuffer(Message, 104, CameraRecord.Item("PhoneNumber3").ToString, 30)
                    PlaceAsciiInBuffer(Message, 134, CameraRecord.Item("PhoneNumber4").ToString, 30)

                    ' Each server entry is a 43-byte URL slot followed by a 5-byte port slot. For
                    ' example, server 1 uses 164..206 and then 207..211, so server 2 starts at
                    ' 212.
                    PlaceAsciiInBuffer(Message, 164, CameraRecord.Item("Server1URL").ToString, 43)
                    ' With no Option Strict, the column value is converted implicitly to Integer
                    ' here, and the If statement uses it on the next line.
                    X = CameraRecord.Item("Server1PortNumber")
                    ' A port outside 0..65535 is skipped rather than written, so its five bytes
                    ' remain zero. A valid port such as 8080 is written as the text "8080".
                    If X >= 0 AndAlso X <= 65535 Then PlaceAsciiInBuffer(Message, 207, X.ToString, 5)
                    PlaceAsciiInBuffer(Message, 212, CameraRecord.Item("Server2URL").ToString, 43)
                    X = CameraRecord.Item("Server2PortNumber")
                    If X >= 0 AndAlso X <= 65535 Then PlaceAsciiInBuffer(Message, 255, X.ToString, 5)
                    PlaceAsciiInBuffer(Message, 260, CameraRecord.Item("Server3URL").ToString, 43)
                    X = CameraRecord.Item("Server3PortNumber")
                    If X >= 0 AndAlso X <= 65535 Then PlaceAsciiInBuffer(Message, 303, X.ToString, 5)
                    PlaceAsciiInBuffer(Message, 308, CameraRecord.Item("Server4URL").ToString, 43)
                    X = CameraRecord.Item("Server4PortNumber")
                    If X >= 0 AndAlso X <= 65535 Then PlaceAsciiInBuffer(Message, 351, X.ToString, 5)

                    ' 4G Cellular
                    PlaceAsciiInBuffer(Message, 748, CameraRecord.Item("CellularSIMAPN").ToString, 32)
                    ' The SIM identity slots sit after the band text, at 919 and 939, rather than
                    ' beside their APN slots at 748 and 780.
                    PlaceAsciiInBuffer(Message, 919, CameraRecord.Item("CellularSIMIdentity").ToString, 20)
                    PlaceAsciiInBuffer(Message, 780, CameraRecord.Item("CellularSIM2APN").ToString, 32)
                    PlaceAsciiInBuffer(Message, 939, CameraRecord.Item("CellularSIM2Identity").ToString, 20)
                    PlaceAsciiInBuffer(Message, 812, CameraRecord.Item("CellularNetworkUser").ToString, 48)
                    PlaceAsciiInBuffer(Message, 860, CameraRecord.Item("CellularNetworkPassword").ToString, 32)
                    PlaceAsciiInBuffer(Message, 892, CameraRecord.Item("Cellular4GBand").ToString, 16)
                    Message(908) = CByte(CameraRecord.Item("CellularDailyReset"))
                    Message(909) = CByte(CameraRecord.Item("CellularPollTime"))
                    Message(910) = CByte(CameraRecord.Item("CellularMode"))
                    Message(911) = CByte(CameraRecord.Item("CellularTransmitLevel"))
                    Message(912) = CByte(CameraRecord.Item("CellularReceiveLevel"))
                    Message(913) = CByte(CameraRecord.Item("CellularSidetoneGain"))
                    Message(914) = CByte(CameraRecord.Item("CellularNoiseSuppression"))
                    Message(915) = CByte(CameraRecord.Item("CellularEchoCanceller"))
                    Message(916) = CByte(CameraRecord.Item("CellularNetworkAMR"))

                    ' Cellular GSM Rate
                    Temp = 0
                    ' Eight boolean columns are packed into one byte, one bit each, from &H1 to
                    ' &H80. For example, only GSM_FR and AMR_FR set gives &H01 Or &H08 = &H09.
                    If CameraRecord.Item("CellularNetworkRateGSM_FR") Then Temp = CByte(Temp Or &H1)
                    If CameraRecord.Item("CellularNetworkRateGSM_EFR") Then Temp = CByte(Temp Or &H2)
                    If CameraRecord.Item("CellularNetworkRateGSM_HR") Then Temp = CByte(Temp Or &H4)
                    If CameraRecord.Item("CellularNetworkRateAMR_FR") Then Temp = CByte(Temp Or &H8)
                    If CameraRecord.Item("CellularNetworkRateAMR_HR") Then Temp = CByte(Temp Or &H10)
                    If CameraRecord.Item("CellularNetworkRateGSM_AMR_WB") Then Temp = CByte(Temp Or &H20)
                    If CameraRecord.Item("CellularNetworkRateUMTS_AMR_NB") Then Temp = CByte(Temp Or &H40)
                    If CameraRecord.Item("CellularNetworkRateUMTS_AMR_WB") Then Temp = CByte(Temp Or &H80)
                    Message(917) = Temp

                    Message(918) = CByte(CameraRecord.Item("Cellular3GBand"))

                    ' Preferences fill the consecutive bytes 468..486, one column per byte.
                    Message(468) = CByte(CameraRecord.Item("PreferencesUnitButtonsFunction"))
                    Message(469) = CByte(CameraRecord.Item("PreferencesUnitButtonsChannel"))
                    Message(470) = CByte(CameraRecord.Item("PreferencesExitTime"))
                    Message(471) = CByte(CameraRecord.Item("PreferencesPreAlarmTime"))
                    Message(472) = CByte(CameraRecord.Item("PreferencesLockout"))
                    Message(473) = CByte(CameraRecord.Item("PreferencesSupervision"))
                    Message(474) = CByte(CameraRecord.Item("PreferencesInactivityTimer"))
                    Message(475) = CByte(CameraRecord.Item("PreferencesInactivityRestore"))
                    Message(476) = CByte(CameraRecord.Item("PreferencesQuite"))
                    Message(477) = CByte(CameraRecord.Item("PreferencesPhonePriority"))
                    Message(478) = CByte(CameraRecord.Item("PreferencesAnswerCall"))
                    Message(479) = CByte(CameraRecord.Item("PreferencesCallbackMainUnit"))
                    Message(480) = CByte(CameraRecord.Item("PreferencesCallbackPendant"))
                    Message(481) = CByte(CameraRecord.Item("PreferencesCallbackDetector"))
                    Message(482) = CByte(CameraRecord.Item("PreferencesCallbackInput"))
                    Message(483) = CByte(CameraRecord.Item("PreferencesPABXTones"))
                    Message(484) = CByte(CameraRecord.Item("PreferencesPhoneRings"))
                    Message(485) = CByte(CameraRecord.Item("PreferencesCountryDial"))
                    Message(486) = CByte(CameraRecord.Item("PreferencesRemoteAccess"))

                    ' Sytem
                    Message(500) = CByte(CameraRecord.Item("SystemLightDim"))
                    Message(501) = CByte(CameraRecord.Item("SystemListenPin"))
                    Message(502) = CByte(CameraRecord.Item("SystemMicrophoneSensitivity"))
                    Message(503) = CByte(CameraRecord.Item("SystemSpeakerVolume"))
                    Message(504) = CByte(CameraRecord.Item("SystemTransmitLevel"))
                    Message(505) = CByte(CameraRecord.Item("SystemReceiveLevel"))
                    Message(506) = CByte(CameraRecord.Item("SystemRS232BaudRate"))
                    Message(507) = CByte(CameraRecord.Item("SystemReportPreTime"))
                    Message(508) = CByte(CameraRecord.Item("SystemReportToneTime"))
                    Message(509) = CByte(CameraRecord.Item("SystemReportQuiteTime"))
                    Message(510) = CByte(CameraRecord.Item("SystemReportBetweenTime"))
                    Message(511) = CByte(CameraRecord.Item("SystemRadioRepeater"))

                    ' Daylight-saving begin and end rules each take three bytes (ordinal, day,
                    ' month) at 740..742 and 743..745.
                    Message(740) = CByte(CameraRecord.Item("DaylightSavingBeginOrdinal"))
                    Message(741) = CByte(CameraRecord.Item("DaylightSavingBeginDay"))
                    Message(742) = CByte(CameraRecord.Item("DaylightSavingBeginMonth"))
                    Message(743) = CByte(CameraRecord.Item("DaylightSavingEndOrdinal"))
                    Message(744) = CByte(CameraRecord.Item("DaylightSavingEndDay"))
                    Message(745) = CByte(CameraRecord.Item("DaylightSavingEndMonth"))

                    Message(548) = CByte(CameraRecord.Item("ReportMode"))
                    Message(549) = CByte(CameraRecord.Item("ReportManualTest"))
                    Message(550) = CByte(CameraRecord.Item("ReportRestore"))
                    Message(551) = CByte(CameraRecord.Item("ReportOpenClose"))
                    Message(552) = CByte(CameraRecord.Item("ReportMainsFailDelay"))
                    Message(553) = CByte(CameraRecord.Item("ReportMainsFailRepeat"))
                    Message(554) = CByte(CameraRecord.Item("ReportLowBatteryMainUnit"))
                    Message(555) = CByte(CameraRecord.Item("ReportLowBatteryDetectors"))
                    Message(556) = CByte(CameraRecord.Item("ReportRS232Tx"))
                    ' The byte is cleared first and then ORed with up to four flags in bits &H1,
                    ' &H2, &H4 and &H80, so bits &H08 to &H40 are always zero. With the first and
                    ' last flags set, the result is &H81.
                    Message(557) = 0
                    If CameraRecord.Item("ReportRS232TxZenritroIncludeAddressByte") Then Message(557) = CByte(Message(557) Or &H1)
                    If CameraRecord.Item("ReportRS232TxZenritroHeader") Then Message(557) = CByte(Message(557) Or &H2)
                    If CameraRecord.Item("ReportRS232TxZenritroIncludeTimeStamp") Then Message(557) = CByte(Message(557) Or &H4)
                    If CameraRecord.Item("ReportRS232TxZenritroAsciiFormat") Then Message(557) = CByte(Message(557) Or &H80)
                    Message(558) = CByte(CameraRecord.Item("ReportRS232TxPoll"))

                    Message(559) = CByte(CameraRecord.Item("ReportSMSTx"))
                    ' Uses the same packing as byte 557: bits &H1, &H2, &H4 and &H80, with the
                    ' middle bits left clear.
                    Message(560) = 0
                    If CameraRecord.Item("ReportSMSTxZenritroIncludeAccountByte") Then Message(560) = CByte(Message(560) Or &H1)
                    If CameraRecord.Item("ReportSMSTxZenritroIncludeZenritroProtocolString") Then Message(560) = CByte(Message(560) Or &H2)
                    If CameraRecord.Item("ReportSMSTxZenritroIncludeTimeStamp") Then Message(560) = CByte(Message(560) Or &H4)
                    If CameraRecord.Item("ReportSMSTxZenritroIncludeText") Then Message(560) = CByte(Message(560) Or &H80)
                    Message(561) = CByte(CameraRecord.Item("ReportSMSTxPoll"))
                    Message(562) = CByte(CameraRecord.Item("ReportSMSResponse"))
                    Message(563) = CByte(CameraRecord.Item("ReportCSVIPAuthentication"))
                    PlaceAsciiInBuffer(Message, 564, CameraRecord.Item("ReportCameraSnapShotURL").ToString, 48)

                    ' Each melody has a tempo byte directly before its 30-byte tune slot. Doorbell
                    ' 1 uses tempo at 612 and tune at 613..642, and the next entry starts at 644.
                    PlaceAsciiInBuffer(Message, 613, CameraRecord.Item("MelodyDoorbell1Tune").ToString, 30)
                    PlaceAsciiInBuffer(Message, 645, CameraRecord.Item("MelodyDoorbell2Tune").ToString, 30)
                    PlaceAsciiInBuffer(Message, 677, CameraRecord.Item("MelodyDoorbell3Tune").ToString, 30)
                    PlaceAsciiInBuffer(Message, 709, CameraRecord.Item("MelodyRingTune").ToString, 30)
                    Message(612) = CByte(CameraRecord.Item("MelodyDoorbell1Tempo"))
                    Message(644) = CByte(CameraRecord.Item("MelodyDoorbell2Tempo"))
                    Message(676) = CByte(CameraRecord.Item("MelodyDoorbell3Tempo"))
                    Message(708) = CByte(CameraRecord.Item("MelodyRingTempo"))

                    ' The four system-call schedules take three bytes each (day, hour, minute) at
                    ' 516..527. The repeat, interval and away-mode bytes follow at 528..530.
                    Message(516) = CByte(CameraRecord.Item("TimersSystemCallDay"))
                    Message(517) = CByte(CameraRecord.Item("TimersSystemCallHour"))
                    Message(518) = CByte(CameraRecord.Item("TimersSystemCallMinute"))
                    Message(519) = CByte(CameraRecord.Item("TimersSystemCall2Day"))
                    Message(520) = CByte(CameraRecord.Item("TimersSystemCall2Hour"))
                    Message(521) = CByte(CameraRecord.Item("TimersSystemCall2Minute"))
                    Message(522) = CByte(CameraRecord.Item("TimersSystemCall3Day"))
                    Message(523) = CByte(CameraRecord.Item("TimersSystemCall3Hour"))
                    Message(524) = CByte(CameraRecord.Item("TimersSystemCall3Minute"))
                    Message(525) = CByte(CameraRecord.Item("TimersSystemCall4Day"))
                    Message(526) = CByte(CameraRecord.Item("TimersSystemCall4Hour"))
                    Message(527) = CByte(CameraRecord.Item("TimersSystemCall4Minute"))

                    ' Test-call and overdue times each take three bytes (day, hour, minute) at
                    ' 531..533 and 534..536.
                    Message(531) = CByte(CameraRecord.Item("TimersTestCallDay"))
                    Message(532) = CByte(CameraRecord.Item("TimersTestCallHour"))
                    Message(533) = CByte(CameraRecord.Item("TimersTestCallMinute"))
                    Message(534) = CByte(CameraRecord.Item("TimersOverdueDay"))
                    Message(535) = CByte(CameraRecord.Item("TimersOverdueHour"))
                    Message(536) = CByte(CameraRecord.Item("TimersOverdueMinute"))
                    Message(528) = CByte(CameraRecord.Item("TimersSystemCallRepeat"))
                    Message(530) = CByte(CameraRecord.Item("TimersSystemCallAwayMode"))
                    Message(529) = CByte(CameraRecord.Item("TimersSystemCallInterval"))

                    Message(537) = CByte(CameraRecord.Item("TimersNetworkClock"))
                    Message(538) = CByte(CameraRecord.Item("TimersSunriseHour"))
                    Message(539) = CByte(CameraRecord.Item("TimersSunsetHour"))
                End With
            Else
                ' A failed settings lookup aborts the whole message, so no partially built buffer
                ' is ever returned.
                Return Nothing
            End If

            ' The same DataTable object is reused for the radio query. Rows(0) is again taken as
            ' this customer's record.
            SQL = "SELECT * from tblMediMinder2Radio WHERE CustomerID = " + CustomerID
            If clsDatabase.FillDataTable(CameraRecordTable, SQL) Then
                CameraRecord = CameraRecordTable.Rows(0)

                ' Eight keys and eight detectors, with i from 0 to 7. Key IDs occupy 356..387 and
                ' detector IDs 388..419, four bytes each. Key options go to 436..443 and detector
                ' options to 444..451.
                For i As Integer = 0 To 7
                    FieldName = "RadioKey" & i + 1 & "IDCode"
                    ' The ID text is padded on the right with "0" to at least eight characters
                    ' before it goes into the four-byte slot. For example, "1A2B" becomes
                    ' "1A2B0000"; longer text is not shortened here.
                    PlaceHexStringInMessage(Message, 356 + (i * 4), CStr(CameraRecord.Item(FieldName)).PadRight(8, CChar("0")), 4)
                    FieldName = "RadioDetector" & i + 1 & "IDCode"
                    PlaceHexStringInMessage(Message, 388 + (i * 4), CStr(CameraRecord.Item(FieldName)).PadRight(8, CChar("0")), 4)
                    FieldName = "RadioKey" & i + 1 & "Option"
                    Message(436 + i) = CByte(CameraRecord.Item(FieldName))
                    FieldName = "RadioDetector" & i + 1 & "Option"
                    Message(444 + i) = CByte(CameraRecord.Item(FieldName))
                Next
            Else
                Return Nothing
            End If


        Catch ex As Exception
            ' Any exception from the lookups or conversions is shown to the user and yields
            ' Nothing instead of being rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try

        Output = Message
        Return Output
    End Function

    ''' <summary>
    ''' Data must already have the type its case expects: Byte() for events history, program options
    ''' and status, and List(Of Byte()) for product time. CType throws otherwise. Unlisted data
    ''' types fall through and do nothing.
    ''' </summary>
    Friend Sub DecodeData(ByVal CustomerProductDetails As clsCustomer, ByVal ProductDataType As LorroTix.ProductDataTypes, ByVal Data As Object)
        Dim EventHistoryData As String
        Dim History As Xml.XmlNodeList
        Dim XMLDocument As Xml.XmlDocument
        Dim LineNumber As Integer
        Select Case ProductDataType
            Case LorroTix.ProductDataTypes.EventsHistoryData
                ' Version 15 and later send event history as XML text; older versions use the
                ' binary V10 decoder.
                If CustomerProductDetails.Version >= 15 Then
                    ' The bytes are decoded with the platform's default ANSI encoding before
                    ' parsing. LoadXml throws XmlException on malformed text, and nothing in this
                    ' method catches it.
                    EventHistoryData = Encoding.Default.GetString(CType(Data, Byte()))
                    'Split XML
                    XMLDocument = New Xml.XmlDocument
                    XMLDocument.LoadXml(EventHistoryData)
                    History = XMLDocument.GetElementsByTagName("EventHistory")
                    'Extract Elements 
                    If History.Count <> 0 Then
                        ' Line numbers start at 1 and increase only for entries that are passed
                        ' on, so they match the order of EventHistory elements in the document.
                        LineNumber = 1
                        For Each MainNode As Xml.XmlNode In History
                            If MainNode.Name = "EventHistory" Then
                                ' Each entry's text is split at " -> " and then split into at most
                                ' three parts on spaces. For example, "A -> B C D E" gives "B C"
                                ' as the third argument, "A" as the fourth and "D E" as the fifth.
                                ' Text without " -> " or with fewer than three parts after it
                                ' raises IndexOutOfRangeException.
                                Dim Temp() As String = Split(MainNode.InnerText, " -> ", -1, CompareMethod.Text)
                                Dim Temp2() As String = Split(Temp(1), " ", 3)
                                AddEventHistoryXMLData(CustomerProductDetails, LineNumber, Temp2(0) + " " + Temp2(1), Temp(0), Temp2(2))
                                LineNumber += 1
                            End If
                        Next
                    End If
                Else
                    DecodeEventHistoryDataV10(CustomerProductDetails, CType(Data, Byte()))
                End If

            Case LorroTix.ProductDataTypes.ProgramOptionsData
                ' The checks run from the highest threshold down, so each version reaches the
                ' newest decoder its number meets. Versions below 14 go to V10.
                If CustomerProductDetails.Version >= LATEST_VERSION Then
                    DecodeProgramDataV16(CustomerProductDetails, CType(Data, Byte()))
                ElseIf CustomerProductDetails.Version >= 15 Then
                    DecodeProgramDataV15(CustomerProductDetails, CType(Data, Byte()))
                ElseIf CustomerProductDetails.Version >= 14 Then
                    DecodeProgramDataV14(CustomerProductDetails, CType(Data, Byte()))
                Else
                    DecodeProgramDataV10(CustomerProductDetails, CType(Data, Byte()))
                End If

            Case LorroTix.ProductDataTypes.ProductTime
                ' Only the first byte array in the list is decoded; any further elements are
                ' ignored.
                DecodeProductTimeV10(CustomerProductDetails, CType(Data, List(Of Byte()))(0))

            Case LorroTix.ProductDataTypes.ProductStatus
                DecodeStatusDataV10(CustomerProductDetails, CType(Data, Byte()))
        End Select
    End Sub

    ''' <summary>
    ''' This is the interface entry point; all work is done by DecodeData.
    ''' </summary>
    Private Sub UpdateProductData(ByVal CustomerProductDetails As clsCustomer, ByVal ProductDataType As LorroTix.ProductDataTypes, ByVal Data As Object) Implements ILorroTix.UpdateProductData
        DecodeData(CustomerProductDetails, ProductDataType, Data)
    End Sub

    ''' <summary>
    ''' Expects at least six bytes: year offset from 2000, month, day, hour, minute and second.
    ''' </summary>
    Public Sub DecodeProductTimeV10(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData As Byte())
        Dim Year As Integer, Month As Integer, Day As Integer, Hour As Integer, Minute As Integer, Second As Integer
        Dim DaysInMonth As Integer

        ' Because a byte is 0..255, the year always falls within 2000..2255, so Date.DaysInMonth
        ' below never receives an invalid year.
        Year = ProductData(0) + 2000
        Month = ProductData(1)
        Day = ProductData(2)
        Hour = ProductData(3)
        Minute = ProductData(4)
        Second = ProductData(5)

        ' Out-of-range parts are forced into range so the DateTime constructor cannot throw. Month
        ' 13 becomes 1, day 31 with month 4 becomes 30, and hour 24, minute 60 or second 60 become
        ' 0.
        If Month < 1 OrElse Month > 12 Then Month = 1
        DaysInMonth = Date.DaysInMonth(Year, Month)
        If Day < 1 Then Day = 1
        If Day > DaysInMonth Then Day = DaysInMonth
        If Hour > 23 Then Hour = 0
        If Minute > 59 Then Minute = 0
        If Second > 59 Then Second = 0

        ' The result is stored in the ProductTime member rather than returned.
        ProductTime = New DateTime(Year, Month, Day, Hour, Minute, Second)
    End Sub

End Class
