' Builds a version-10 programming image for a device. The buffer's length comes from the class's
' default indexed property for the customer's product model and version. It is filled at fixed
' offsets from the customer's rows in tblMediMinder2 and tblMediMinder2Radio. The main row
' supplies single-byte settings, packed flag bytes and fixed-width ASCII fields, and the radio row
' then supplies eight key IDs and eight detector IDs with their option bytes. A buffer is returned
' only when both queries succeed; a failed query or any exception yields Nothing, and bytes never
' written stay zero.
Partial Public Class clsMediMinder2 : Implements ILorroTix


  ''' <summary>
  ''' Takes only CustomerID, ProductModel and Version from the customer object; every setting
  ''' written into the buffer comes from the database rows.
  ''' </summary>
  Private Function EncodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer) As Byte()

    Dim MyMemDBDataSet As New DataTable
    Dim CustomerDetailsDataRow As DataRow
    Dim i As Integer
    Dim SqlCmd As String
    Dim Key As String
    Dim CustomerID As String = CustomerProductDetails.CustomerID.ToString
    Dim BoolByte As Byte
    ' VB array bounds are upper bounds, so the buffer length is one more than the value returned
    ' by Me(model, version); every offset written below, up to 922, must fall inside it.
    Dim ZenritroMsg As Byte() = New Byte(Me(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)) {}


    Try

      ' The ID is concatenated into the SQL text, and only the first row of the result is read.
      SqlCmd = "SELECT * from tblMediMinder2 WHERE CustomerID = " & CustomerID
      ' When this query reports failure the method returns Nothing before the radio query runs.
      If clsDatabase.FillDataTable(MyMemDBDataSet, SqlCmd) Then
        CustomerDetailsDataRow = MyMemDBDataSet.Rows(0)

        ' Each row value is converted implicitly to Byte, so a column value outside 0 to 255 or a
        ' DBNull raises an exception that the Catch turns into a message box and a Nothing result.
        ZenritroMsg(472) = CustomerDetailsDataRow("Input1")
        ZenritroMsg(473) = CustomerDetailsDataRow("Input2")
        ZenritroMsg(492) = CustomerDetailsDataRow("Output1")
        ZenritroMsg(493) = CustomerDetailsDataRow("Output2")
        ZenritroMsg(494) = CustomerDetailsDataRow("Output3")
        ZenritroMsg(495) = CustomerDetailsDataRow("OutputRadio")

        'Programming Codes
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 60, CustomerDetailsDataRow("ClientAccountNumber").ToString, 4)
        ' Phone numbers occupy 30-byte ASCII fields at 64, 94 and 154, with the third at the
        ' offset held in MAX_PACKET_DATA_LENGTH; the 4-byte account number just before fills 60 to
        ' 63.
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 64, CustomerDetailsDataRow("PhoneNumber1").ToString, 30)
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 94, CustomerDetailsDataRow("PhoneNumber2").ToString, 30)
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, MAX_PACKET_DATA_LENGTH, CustomerDetailsDataRow("PhoneNumber3").ToString, 30)
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 154, CustomerDetailsDataRow("PhoneNumber4").ToString, 30)

        ' Each server entry is a 43-byte ASCII URL followed at once by a 5-byte ASCII port, 48
        ' bytes per server: 184 plus 43 puts the port at 227, and the next URL starts at 232.
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 184, CustomerDetailsDataRow("Server1URL").ToString, 43)
        Dim PortNumber As Integer = CustomerDetailsDataRow("Server1PortNumber")
        ' A port outside 0 to 65535 is skipped, leaving its five bytes zero; a port of 8080, for
        ' example, is written as the text "8080" into the 5-byte field at 227.
        If PortNumber >= 0 AndAlso PortNumber <= 65535 Then
          DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 227, PortNumber.ToString, 5)
        End If

        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 232, CustomerDetailsDataRow("Server2URL").ToString, 43)
        PortNumber = CustomerDetailsDataRow("Server2PortNumber")
        If PortNumber >= 0 AndAlso PortNumber <= 65535 Then
          DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 275, PortNumber.ToString, 5)
        End If

        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 280, CustomerDetailsDataRow("Server3URL").ToString, 43)
        PortNumber = CustomerDetailsDataRow("Server3PortNumber")
        If PortNumber >= 0 AndAlso PortNumber <= 65535 Then
          DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 323, PortNumber.ToString, 5)
        End If

        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 328, CustomerDetailsDataRow("Server4URL").ToString, 43)
        PortNumber = CustomerDetailsDataRow("Server4PortNumber")
        If PortNumber >= 0 AndAlso PortNumber <= 65535 Then
          DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 371, PortNumber.ToString, 5)
        End If

        ' APN, user and password fields are 32, 48 and 32 bytes long, so together they run
        ' contiguously from 800 to 911.
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 800, CustomerDetailsDataRow("CellularSIMAPN").ToString, 32)
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 832, CustomerDetailsDataRow("CellularNetworkUser").ToString, 48)
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 880, CustomerDetailsDataRow("CellularNetworkPassword").ToString, 32)
        ZenritroMsg(915) = CustomerDetailsDataRow("CellularPollTime")
        ZenritroMsg(916) = CustomerDetailsDataRow("CellularMode")
        ZenritroMsg(917) = CustomerDetailsDataRow("CellularTransmitLevel")
        ZenritroMsg(918) = CustomerDetailsDataRow("CellularReceiveLevel")
        ZenritroMsg(919) = CustomerDetailsDataRow("CellularSidetoneGain")
        ZenritroMsg(920) = CustomerDetailsDataRow("CellularNoiseSuppression")
        ZenritroMsg(921) = CustomerDetailsDataRow("CellularNetworkAMR")
        ' Each codec-rate checkbox sets one bit of byte 922, from GSM_FR in bit 0 up to
        ' UMTS_AMR_WB in bit 7; with only GSM_FR and AMR_FR ticked the byte is &H1 Or &H8 = &H9.
        BoolByte = &H0
        If CustomerDetailsDataRow("CellularNetworkRateGSM_FR") Then
          BoolByte = BoolByte Or &H1
        End If
        If CustomerDetailsDataRow("CellularNetworkRateGSM_EFR") Then
          BoolByte = BoolByte Or &H2
        End If
        If CustomerDetailsDataRow("CellularNetworkRateGSM_HR") Then
          BoolByte = BoolByte Or &H4
        End If
        If CustomerDetailsDataRow("CellularNetworkRateAMR_FR") Then
          BoolByte = BoolByte Or &H8
        End If
        If CustomerDetailsDataRow("CellularNetworkRateAMR_HR") Then
          BoolByte = BoolByte Or &H10
        End If
        If CustomerDetailsDataRow("CellularNetworkRateGSM_AMR_WB") Then
          BoolByte = BoolByte Or &H20
        End If
        If CustomerDetailsDataRow("CellularNetworkRateUMTS_AMR_NB") Then
          BoolByte = BoolByte Or &H40
        End If
        If CustomerDetailsDataRow("CellularNetworkRateUMTS_AMR_WB") Then
          BoolByte = BoolByte Or &H80
        End If
        ZenritroMsg(922) = BoolByte

        '' - Preferences Settings
        ZenritroMsg(512) = CustomerDetailsDataRow("PreferencesUnitButtonsFunction")
        ' Preference settings fill the contiguous bytes 512 to 530, one column per byte.
        ZenritroMsg(513) = CustomerDetailsDataRow("PreferencesUnitButtonsChannel")
        ZenritroMsg(514) = CustomerDetailsDataRow("PreferencesExitTime")
        ZenritroMsg(515) = CustomerDetailsDataRow("PreferencesPreAlarmTime")
        ZenritroMsg(516) = CustomerDetailsDataRow("PreferencesLockout")
        ZenritroMsg(517) = CustomerDetailsDataRow("PreferencesSupervision")

        ZenritroMsg(518) = CustomerDetailsDataRow("PreferencesInactivityTimer")
        ZenritroMsg(519) = CustomerDetailsDataRow("PreferencesInactivityRestore")
        ZenritroMsg(520) = CustomerDetailsDataRow("PreferencesQuite")
        ZenritroMsg(521) = CustomerDetailsDataRow("PreferencesPhonePriority")
        ZenritroMsg(522) = CustomerDetailsDataRow("PreferencesAnswerCall")
        ZenritroMsg(523) = CustomerDetailsDataRow("PreferencesCallbackMainUnit")
        ZenritroMsg(524) = CustomerDetailsDataRow("PreferencesCallbackPendant")
        ZenritroMsg(525) = CustomerDetailsDataRow("PreferencesCallbackDetector")
        ZenritroMsg(526) = CustomerDetailsDataRow("PreferencesCallbackInput")
        ZenritroMsg(527) = CustomerDetailsDataRow("PreferencesPABXTones")
        ZenritroMsg(528) = CustomerDetailsDataRow("PreferencesPhoneRings")
        ZenritroMsg(529) = CustomerDetailsDataRow("PreferencesCountryDial")
        ZenritroMsg(530) = CustomerDetailsDataRow("PreferencesRemoteAccess")

        ' System Settings
        ZenritroMsg(552) = CustomerDetailsDataRow("SystemLightDim")
        ' System settings fill the contiguous bytes 552 to 563.
        ZenritroMsg(553) = CustomerDetailsDataRow("SystemListenPin")
        ZenritroMsg(554) = CustomerDetailsDataRow("SystemMicrophoneSensitivity")
        ZenritroMsg(555) = CustomerDetailsDataRow("SystemSpeakerVolume")
        ZenritroMsg(556) = CustomerDetailsDataRow("SystemTransmitLevel")
        ZenritroMsg(557) = CustomerDetailsDataRow("SystemReceiveLevel")
        ZenritroMsg(558) = CustomerDetailsDataRow("SystemRS232BaudRate")
        ZenritroMsg(559) = CustomerDetailsDataRow("SystemReportPreTime")
        ZenritroMsg(560) = CustomerDetailsDataRow("SystemReportToneTime")
        ZenritroMsg(561) = CustomerDetailsDataRow("SystemReportQuiteTime")
        ZenritroMsg(562) = CustomerDetailsDataRow("SystemReportBetweenTime")
        ZenritroMsg(563) = CustomerDetailsDataRow("SystemRadioRepeater")

        ' Daylight-saving begin and end each take three bytes (ordinal, day, month) at 780 to 785,
        ' apart from the report block that follows.
        ZenritroMsg(780) = CustomerDetailsDataRow("DaylightSavingBeginOrdinal")
        ZenritroMsg(781) = CustomerDetailsDataRow("DaylightSavingBeginDay")
        ZenritroMsg(782) = CustomerDetailsDataRow("DaylightSavingBeginMonth")
        ZenritroMsg(783) = CustomerDetailsDataRow("DaylightSavingEndOrdinal")
        ZenritroMsg(784) = CustomerDetailsDataRow("DaylightSavingEndDay")
        ZenritroMsg(785) = CustomerDetailsDataRow("DaylightSavingEndMonth")

        ' Report settings fill 632 to 646, where 641 and 644 are flag bytes assembled from several
        ' checkbox columns below.
        ZenritroMsg(632) = CustomerDetailsDataRow("ReportMode")
        ZenritroMsg(633) = CustomerDetailsDataRow("ReportManualTest")
        ZenritroMsg(634) = CustomerDetailsDataRow("ReportRestore")
        ZenritroMsg(635) = CustomerDetailsDataRow("ReportOpenClose")
        ZenritroMsg(636) = CustomerDetailsDataRow("ReportMainsFailDelay")
        ZenritroMsg(637) = CustomerDetailsDataRow("ReportMainsFailRepeat")
        ZenritroMsg(638) = CustomerDetailsDataRow("ReportLowBatteryMainUnit")
        ZenritroMsg(639) = CustomerDetailsDataRow("ReportLowBatteryDetectors")
        ZenritroMsg(640) = CustomerDetailsDataRow("ReportRS232Tx")

        ' Byte 641 is cleared first so the Or steps start from no flags, and bits 3 to 6 are never
        ' set; the address byte plus ASCII format gives 1 Or &H80 = &H81.
        ZenritroMsg(641) = 0
        If CustomerDetailsDataRow("ReportRS232TxZenritroIncludeAddressByte") Then
          ZenritroMsg(641) = ZenritroMsg(641) Or 1
        End If
        If CustomerDetailsDataRow("ReportRS232TxZenritroHeader") Then
          ZenritroMsg(641) = ZenritroMsg(641) Or 2
        End If
        If CustomerDetailsDataRow("ReportRS232TxZenritroIncludeTimeStamp") Then
          ZenritroMsg(641) = ZenritroMsg(641) Or 4
        End If
        If CustomerDetailsDataRow("ReportRS232TxZenritroAsciiFormat") Then
          ZenritroMsg(641) = ZenritroMsg(641) Or &H80
        End If

        ZenritroMsg(642) = CustomerDetailsDataRow("ReportRS232TxPoll")
        ZenritroMsg(643) = CustomerDetailsDataRow("ReportSMSTx")

        ' SMS flags use the same bit positions as 641 (bits 0, 1, 2 and 7); time stamp plus text
        ' gives 4 Or &H80 = &H84.
        ZenritroMsg(644) = 0
        If CustomerDetailsDataRow("ReportSMSTxZenritroIncludeAccountByte") Then
          ZenritroMsg(644) = ZenritroMsg(644) Or 1
        End If
        If CustomerDetailsDataRow("ReportSMSTxZenritroIncludeZenritroProtocolString") Then
          ZenritroMsg(644) = ZenritroMsg(644) Or 2
        End If
        If CustomerDetailsDataRow("ReportSMSTxZenritroIncludeTimeStamp") Then
          ZenritroMsg(644) = ZenritroMsg(644) Or 4
        End If
        If CustomerDetailsDataRow("ReportSMSTxZenritroIncludeText") Then
          ZenritroMsg(644) = ZenritroMsg(644) Or &H80
        End If

        ZenritroMsg(645) = CustomerDetailsDataRow("ReportSMSTxPoll")

        ZenritroMsg(646) = CustomerDetailsDataRow("ReportSMSResponse")

        ' Each melody record spans 32 bytes: a tempo byte (652, 684, 716, 748) and then a 30-byte
        ' tune starting one byte later, so the record's last byte is not written here.
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 653, CustomerDetailsDataRow("MelodyDoorbell1Tune").ToString, 30)
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 685, CustomerDetailsDataRow("MelodyDoorbell2Tune").ToString, 30)
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 717, CustomerDetailsDataRow("MelodyDoorbell3Tune").ToString, 30)
        DataConversion.PlaceAsciiInBuffer(ZenritroMsg, 749, CustomerDetailsDataRow("MelodyRingTune").ToString, 30)
        ZenritroMsg(652) = CustomerDetailsDataRow("MelodyDoorbell1Tempo")
        ZenritroMsg(684) = CustomerDetailsDataRow("MelodyDoorbell2Tempo")
        ZenritroMsg(716) = CustomerDetailsDataRow("MelodyDoorbell3Tempo")
        ZenritroMsg(748) = CustomerDetailsDataRow("MelodyRingTempo")

        '' - Timer Settings
        ZenritroMsg(572) = CustomerDetailsDataRow("TimersSystemCallDay")
        ' Four system-call day/hour/minute triples fill 572 to 583, the test call fills 587 to 589
        ' and the overdue timer 590 to 592; repeat, interval and away mode take 584, 585 and 586.
        ZenritroMsg(573) = CustomerDetailsDataRow("TimersSystemCallHour")
        ZenritroMsg(574) = CustomerDetailsDataRow("TimersSystemCallMinute")

        ZenritroMsg(575) = CustomerDetailsDataRow("TimersSystemCall2Day")
        ZenritroMsg(576) = CustomerDetailsDataRow("TimersSystemCall2Hour")
        ZenritroMsg(577) = CustomerDetailsDataRow("TimersSystemCall2Minute")

        ZenritroMsg(578) = CustomerDetailsDataRow("TimersSystemCall3Day")
        ZenritroMsg(579) = CustomerDetailsDataRow("TimersSystemCall3Hour")
        ZenritroMsg(580) = CustomerDetailsDataRow("TimersSystemCall3Minute")

        ZenritroMsg(581) = CustomerDetailsDataRow("TimersSystemCall4Day")
        ZenritroMsg(582) = CustomerDetailsDataRow("TimersSystemCall4Hour")
        ZenritroMsg(583) = CustomerDetailsDataRow("TimersSystemCall4Minute")

        ZenritroMsg(587) = CustomerDetailsDataRow("TimersTestCallDay")
        ZenritroMsg(588) = CustomerDetailsDataRow("TimersTestCallHour")
        ZenritroMsg(589) = CustomerDetailsDataRow("TimersTestCallMinute")

        ZenritroMsg(590) = CustomerDetailsDataRow("TimersOverdueDay")
        ZenritroMsg(591) = CustomerDetailsDataRow("TimersOverdueHour")
        ZenritroMsg(592) = CustomerDetailsDataRow("TimersOverdueMinute")

        ' These three are written out of offset order, which is harmless because each assignment
        ' targets its own byte.
        ZenritroMsg(584) = CustomerDetailsDataRow("TimersSystemCallRepeat")
        ZenritroMsg(586) = CustomerDetailsDataRow("TimersSystemCallAwayMode")
        ZenritroMsg(585) = CustomerDetailsDataRow("TimersSystemCallInterval")
      Else
        ' A false result from FillDataTable ends the method with Nothing, so no partial buffer is
        ' returned.
        Return Nothing
      End If

      ' Database : tblMediMinder2Radio - Radio 
      SqlCmd = "SELECT * from tblMediMinder2Radio WHERE CustomerID = " & CustomerID
      ' The same DataTable is refilled for the radio query and row 0 is read again; a false result
      ' still returns Nothing even though the main settings were already encoded.
      If clsDatabase.FillDataTable(MyMemDBDataSet, SqlCmd) Then
        CustomerDetailsDataRow = MyMemDBDataSet.Rows(0)
        '' - Radio RF Keys 1 to 8
        For i = 0 To 7
          ' Each ID is a hex string padded on the right with '0' to eight characters, which is
          ' four bytes, so "1A2B" becomes "1A2B0000". Keys occupy &H178 to &H197 and detectors
          ' &H198 to &H1B7, at four bytes per unit (i = 7 gives &H178 + 28 = &H194).
          Key = "RadioKey" & (i + 1) & "IDCode"
          DataConversion.PlaceHexStringInMessage(ZenritroMsg, &H178 + (i * 4), CStr(CustomerDetailsDataRow(Key)).PadRight(8, "0"c), 4)
          ' - Radio RF Detector 1 to 8
          Key = "RadioDetector" & (i + 1) & "IDCode"
          DataConversion.PlaceHexStringInMessage(ZenritroMsg, &H198 + (i * 4), CStr(CustomerDetailsDataRow(Key)).PadRight(8, "0"c), 4)

          Key = "RadioKey" & (i + 1) & "Option"
          ' Option bytes sit at &H1C8 to &H1CF for keys and &H1D0 to &H1D7 for detectors, ending
          ' just before the input bytes at 472 (&H1D8).
          ZenritroMsg(&H1C8 + i) = CustomerDetailsDataRow(Key)

          Key = "RadioDetector" & (i + 1) & "Option"
          ZenritroMsg(&H1D0 + i) = CustomerDetailsDataRow(Key)
        Next

      Else
        Return Nothing
      End If

    Catch ex As Exception
      ' Any exception, including a failed Byte or string conversion, is shown to the user in a
      ' message box, and the caller receives Nothing rather than a partly filled buffer.
      MsgBox(ex.Message, vbCritical, "General Error")
      Return Nothing
    End Try
    ' Reached only when both queries succeeded; offsets that neither query wrote remain zero.
    Return ZenritroMsg

  End Function

End Class
