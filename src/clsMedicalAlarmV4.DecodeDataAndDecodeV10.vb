Option Strict Off
Option Explicit On

Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix


    ''' <summary>
    ''' Within this file this constant's only use is as the identifier passed for EventsAutoExclude
    ''' in DecodeProgramDataV10. Its value of 22 sits in the 16..45 run of event identifiers there,
    ''' so changing this constant also changes the identifier that field uses.
    ''' </summary>
    Private Const LATEST_VERSION As Integer = 22

    ' The following public sub is part of the interface Agreed by both clmedicalalarm and clsConfiternRSS
    Friend Sub DecodeData(CustomerProductDetails As clsCustomer, ProductDataType As LorroTix.ProductDataTypes, Data As Object) Implements ILorroTix.UpdateProductData
        ' Routes each kind of product data to its decoder, and a ProductDataType that matches no
        ' Case is ignored. Data arrives as Object and, with Option Strict Off, is converted at run
        ' time to the parameter type the chosen decoder declares. A payload of the wrong shape
        ' therefore fails inside the call, not at compile time.
        Select Case ProductDataType
            Case LorroTix.ProductDataTypes.EventsHistoryData
                DecodeEventHistoryDataV21(CustomerProductDetails, Data)

            ' Program options pick a decoder by model family and firmware version, both read from
            ' Globals.cCustomer rather than the CustomerProductDetails argument. Cellular models
            ' step down through thresholds 19, 17, 16 and 14, so version 18 uses the V17 decoder
            ' and version 13 uses V10. Other models use V21 from version 21 and V10 below it, so a
            ' non-cellular version 20 also lands in V10.
            Case LorroTix.ProductDataTypes.ProgramOptionsData
                If IsCellular(Globals.cCustomer.ProductModel) Then
                    If Globals.cCustomer.Version >= 19 Then
                        DecodeProgramDataCellularPSTNV19(CustomerProductDetails, Data)
                    ElseIf Globals.cCustomer.Version >= 17 Then
                        DecodeProgramDataCellularPSTNV17(CustomerProductDetails, Data)
                    ElseIf Globals.cCustomer.Version >= 16 Then
                        DecodeProgramDataCellularV16(CustomerProductDetails, Data)
                    ElseIf Globals.cCustomer.Version >= 14 Then
                        DecodeProgramDataCellularV14(CustomerProductDetails, Data)
                    Else
                        DecodeProgramDataV10(CustomerProductDetails, Data)
                    End If
                ElseIf Globals.cCustomer.Version >= 21 Then
                    DecodeProgramDataV21(CustomerProductDetails, Data)
                Else
                    ' DecodeProgramDataV10 checks the model again through CustomerProductDetails,
                    ' adding the cellular-only fields and the cellular table only when that model
                    ' is cellular.
                    DecodeProgramDataV10(CustomerProductDetails, Data)
                End If

            Case LorroTix.ProductDataTypes.ProductTime
                ' Time arrives as a list of byte arrays, and only the first array is decoded.
                ' DirectCast throws InvalidCastException if Data is not a List(Of Byte()), and an
                ' empty list makes time(0) throw.
                Dim time = DirectCast(Data, List(Of Byte()))
                DecodeProductTimeV1(CustomerProductDetails, time(0))

            Case LorroTix.ProductDataTypes.ProductStatus
                DecodeStatusDataV1(CustomerProductDetails, Data)

        End Select
    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------
    ' Decoders
    '------------------------------------------------------------------------------------------------------------------------------------------

    Public Sub DecodeProductTimeV1(CustomerProductDetails As clsCustomer, ProductData() As Byte)
        Dim year, month, day, hours, minutes, seconds, DaysInMonth As Integer


        ' Reads six bytes in the order year offset from 2000, month, day, hour, minute, second; a
        ' shorter array makes the indexing throw. Because a byte is 0..255, the year is always
        ' 2000..2255, inside the range Date.DaysInMonth accepts.
        year = ProductData(0) + 2000
        month = ProductData(1)
        day = ProductData(2)
        hours = ProductData(3)
        minutes = ProductData(4)
        seconds = ProductData(5)

        ' Out-of-range fields are replaced rather than rejected, so a corrupt clock still yields a
        ' Date instead of an exception from the constructor. A month of 0 or 13 becomes January,
        ' and an hour of 25 becomes midnight.
        If month < 1 OrElse month > 12 Then month = 1
        If hours > 23 Then hours = 0
        If minutes > 59 Then minutes = 0
        If seconds > 59 Then seconds = 0

        ' The month must be corrected before this call, since DaysInMonth throws for months
        ' outside 1..12. The day is then clamped to the real month length, leap years included:
        ' bytes 24, 2, 30, 25, 61, 10 give 2024-02-29 00:00:10, with day 30 clamped to 29 and the
        ' hour and minute reset to 0.
        DaysInMonth = Date.DaysInMonth(year, month)
        If day < 1 Then day = 1
        If day > DaysInMonth Then day = DaysInMonth

        ' The decoded time is only kept in ProductTime; this decoder writes nothing to the
        ' database.
        ProductTime = New Date(year, month, day, hours, minutes, seconds)

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------------------------------------------------
    ' Decode data objects
    '------------------------------------------------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------------------------------------------------

    '****** COMPLETED *****
    Private Sub DecodeProgramDataV10(CustomerProductDetails As clsCustomer, ProductData() As Byte)
        'This decodes the Data selected on the Program Data Nodes
        Dim SQL As String
        Dim dtDataTable As New DataTable
        Dim drCurrentRow As DataRow
        Dim loop1 As Integer
        Dim strString As String, tableString As String
        Dim bitString As String
        Dim errorOccurred As Boolean
        Dim SQLList As New List(Of String)
        Dim strCustomerID As String
        ' The encoder wraps the raw program image so each getNewSQL call can read its field by
        ' byte offset, and the one instance is shared by every table section below.
        Dim decSQL As New SLSQLEncoder(ProductData)
        ' Create the SQL for the clients database update

        CheckData.ResetItemsChanged(260)
        strCustomerID = CustomerProductDetails.CustomerID.ToString
        ' Each section below follows the same pattern: read the customer's existing row, start an
        ' UPDATE, append one fragment per field, strip the final separator and queue the
        ' statement. Each fragment takes its value from ProductData at the given hex offset, along
        ' with a numeric identifier and the current row. Nothing is written until every section
        ' has been queued.
        Try
            'Process the Options Data
            tableString = "tblMedicalAlarmV4"
            SQL = "SELECT * from " & tableString & " WHERE CustomerID = " & strCustomerID

            ' A failed read sets errorOccurred and skips only this table, while the other tables
            ' are still queued and written. If the query succeeds but returns no row, Rows(0)
            ' throws and the Catch below abandons every queued statement.
            If clsDatabase.FillDataTable(dtDataTable, SQL) Then
                drCurrentRow = dtDataTable.Rows(0)
                SQL = "UPDATE " & tableString & " SET "

                ' The arguments are the column, the byte offset into ProductData, the field's
                ' identifier and the current row. Input1..Input4 occupy four consecutive bytes
                ' from 0x19C.
                SQL &= decSQL.getNewSQLByte("Input1", &H19C, 46, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Input2", &H19D, 47, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Input3", &H19E, 48, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Input4", &H19F, 49, drCurrentRow)

                ' The three outputs and the radio output each take three consecutive bytes (event,
                ' identity, function), running 0x1B0..0x1BB with identifiers 50..61.
                SQL &= decSQL.getNewSQLByte("Output1Event", &H1B0, 50, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Output1Identity", &H1B1, 51, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Output1Function", &H1B2, 52, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Output2Event", &H1B3, 53, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Output2Identity", &H1B4, 54, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Output2Function", &H1B5, 55, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Output3Event", &H1B6, 56, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Output3Identity", &H1B7, 57, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("Output3Function", &H1B8, 58, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("OutputRadioEvent", &H1B9, 59, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("OutputRadioIdentity", &H1BA, 60, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("OutputRadioFunction", &H1BB, 61, drCurrentRow)

                SQL &= decSQL.getNewSQLByte("SystemLightDim", &H1D8, 199, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemListenPin", &H1D9, 200, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemMicrophoneSensitivity", &H1DA, 201, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemSpeakerVolume", &H1DB, 202, drCurrentRow)
                ' Line balance at 0x1DC is the one field in this group read through its own
                ' getNewSQLLineBalance call instead of the plain byte reader.
                SQL &= decSQL.getNewSQLLineBalance("SystemLineBalance", &H1DC, 203, drCurrentRow)

                ' Column order here does not follow byte order. 0x1DE is SystemLineOutLevel in the
                ' next group, so this group reads 0x1DD and then 0x1DF..0x1E1; each column is tied
                ' to its offset, not to its position in the statement.
                SQL &= decSQL.getNewSQLByte("SystemLineInLevel", &H1DD, 205, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemLineInLevelDTMF", &H1DF, 206, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemLineInLevelTone", &H1E0, 207, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemLineInLevelModem", &H1E1, 208, drCurrentRow)

                SQL &= decSQL.getNewSQLByte("SystemLineOutLevel", &H1DE, 204, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemLineOutLevelDTMF", &H1E2, 209, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemLineOutLevelTone", &H1E3, 210, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("SystemLineOutLevelModem", &H1E4, 211, drCurrentRow)
                ' The three report timing bytes 0x1E5..0x1E7 are written only for cellular models,
                ' so for other models these columns keep their stored values.
                If IsCellular(CustomerProductDetails.ProductModel) Then
                    SQL &= decSQL.getNewSQLByte("SystemReportToneTime", &H1E5, 213, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("SystemReportQuiteTime", &H1E6, 214, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("SystemReportBetweenTime", &H1E7, 215, drCurrentRow)

                End If


                ' Phone start and stop hours at 0x224..0x227 use identifiers 113..116, and the
                ' report group continues at 0x228 with identifier 118.
                SQL &= decSQL.getNewSQLByte("ReportPrimaryPhoneStartHour", &H224, 113, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("ReportPrimaryPhoneStopHour", &H225, 114, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("ReportSecondaryPhoneStartHour", &H226, 115, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("ReportSecondaryPhoneStopHour", &H227, 116, drCurrentRow)

                SQL &= decSQL.getNewSQLByte("ReportManualTest", &H228, 118, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("ReportAutoTest", &H229, 119, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("ReportMainsFailDelay", &H22A, 120, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("ReportMainsFailRepeat", &H22B, 121, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("ReportLowBatteryMainUnit", &H22C, 122, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("ReportLowBatteryDetectors", &H22D, 123, drCurrentRow)

                ' Each melody is a 32-byte block starting at 0x238: one tempo byte, then a
                ' 30-character tune string. Tune n therefore starts at 0x239 + (n-1)*0x20, so
                ' Doorbell3's tune is at 0x279 and its tempo at 0x278.
                SQL &= decSQL.getNewSQLString("MelodyDoorbell1Tune", &H239, 30, 66, drCurrentRow)
                SQL &= decSQL.getNewSQLString("MelodyDoorbell2Tune", &H259, 30, 67, drCurrentRow)
                SQL &= decSQL.getNewSQLString("MelodyDoorbell3Tune", &H279, 30, 68, drCurrentRow)
                SQL &= decSQL.getNewSQLString("MelodyRingTune", &H299, 30, 69, drCurrentRow)

                SQL &= decSQL.getNewSQLByte("MelodyDoorbell1Tempo", &H238, 62, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("MelodyDoorbell2Tempo", &H258, 63, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("MelodyDoorbell3Tempo", &H278, 64, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("MelodyRingTempo", &H298, 65, drCurrentRow)

                ' Strips the trailing separator left by the last fragment. Every section appends
                ' at least one field, so this never cuts into the "SET " text.
                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                SQLList.Add(SQL)
            Else
                errorOccurred = True
            End If

            ' Cellular models also have a separate table holding eight audio and network bytes at
            ' 0x2EA..0x2F1. If a cellular customer has no readable row here, errorOccurred is set
            ' while the other sections continue.
            If IsCellular(CustomerProductDetails.ProductModel) Then
                'Process the Options Data
                tableString = "tblMedicalAlarmV4Cellular"
                SQL = "SELECT * from " & tableString & " WHERE CustomerID = " & strCustomerID

                If clsDatabase.FillDataTable(dtDataTable, SQL) Then
                    drCurrentRow = dtDataTable.Rows(0)
                    SQL = "UPDATE " & tableString & " SET "

                    SQL &= decSQL.getNewSQLByte("CellularMode", &H2EA, 2, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("CellularInLevel", &H2EB, 3, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("CellularInAttenuation", &H2EC, 4, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("CellularOutLevel", &H2ED, 5, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("CellularOutAttenuation", &H2EE, 6, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("CellularSidetoneGain", &H2EF, 7, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("CellularNetworkAMR", &H2F0, 8, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("CellularNetworkRate", &H2F1, 9, drCurrentRow)

                    SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                    SQLList.Add(SQL)
                Else
                    errorOccurred = True
                End If
            End If

            'Process the Phone Data
            tableString = "tblMedicalAlarmV4Phone"
            SQL = "SELECT * from " & tableString & " WHERE CustomerID = " & strCustomerID

            ' The phone fields form one contiguous run: a 12-byte account number at 0x3C, then six
            ' 30-byte numbers at 0x48, 0x66, 0x84, 0xA2, 0xC0 and 0xDE, each 0x1E past the last.
            ' The run ends at 0xFC, where the radio IDs begin.
            If clsDatabase.FillDataTable(dtDataTable, SQL) Then
                drCurrentRow = dtDataTable.Rows(0)
                SQL = "UPDATE " & tableString & " SET "
                With drCurrentRow
                    SQL &= decSQL.getNewSQLString("ClientAccountNumber", &H3C, 12, 106, drCurrentRow)

                    ' The phone numbers are built inline. getAsciiPhoneNoString extracts 30 bytes,
                    ' and CheckString receives that text, the stored value and an identifier from
                    ' 107..112; its result is quoted into the fragment. The fragment ends with ",
                    ' " like the decoder fragments, so the final Remove still works.
                    SQL &= "PhoneNumber1 = '" &
                        CheckString(getAsciiPhoneNoString(ProductData, &H48, 30), .Item("PhoneNumber1"), 107) & "', "
                    SQL &= "PhoneNumber2 = '" &
                        CheckString(getAsciiPhoneNoString(ProductData, &H66, 30), .Item("PhoneNumber2"), 108) & "', "
                    SQL &= "PhoneNumber3 = '" &
                        CheckString(getAsciiPhoneNoString(ProductData, &H84, 30), .Item("PhoneNumber3"), 109) & "', "
                    SQL &= "PhoneNumber4 = '" &
                        CheckString(getAsciiPhoneNoString(ProductData, &HA2, 30), .Item("PhoneNumber4"), 110) & "', "
                    SQL &= "PhoneNumber5 = '" &
                        CheckString(getAsciiPhoneNoString(ProductData, &HC0, 30), .Item("PhoneNumber5"), 111) & "', "
                    SQL &= "PhoneNumber6 = '" &
                        CheckString(getAsciiPhoneNoString(ProductData, &HDE, 30), .Item("PhoneNumber6"), 112) & "', "
                End With

                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                SQLList.Add(SQL)
            Else
                errorOccurred = True
            End If

            'Process the Timers Data
            tableString = "tblMedicalAlarmV4Timers"
            SQL = "SELECT * from " & tableString & " WHERE CustomerID = " & strCustomerID

            If clsDatabase.FillDataTable(dtDataTable, SQL) Then
                drCurrentRow = dtDataTable.Rows(0)
                SQL = "UPDATE " & tableString & " SET "
                ' Twelve three-byte entries (day, hour, minute) run from 0x1EC: system calls at
                ' 0x1EC..0x1F7, test calls at 0x1F8..0x203 and pill reminders at 0x204..0x20F. For
                ' loop1 = 2, the system-call day is at 0x1F2, the test-call day at 0x1FE with
                ' identifier 0xEF, and the pill day at 0x20A with identifier 0xFB.
                For loop1 = 0 To 3
                    ' System-call identifiers come from getSystemCallOption. Test and pill
                    ' identifiers instead step by 3 from 0xE9 and 0xF5, matching the byte stride.
                    SQL &= decSQL.getNewSQLByte("TimersSystemCall" & (loop1 + 1).ToString & "Day",
                                                &H1EC + loop1 * 3, getSystemCallOption(loop1 + 1, "Day"), drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("TimersSystemCall" & (loop1 + 1).ToString & "Hour",
                                                &H1ED + loop1 * 3, getSystemCallOption(loop1 + 1, "Hour"), drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("TimersSystemCall" & (loop1 + 1).ToString & "Minute",
                                                &H1EE + loop1 * 3, getSystemCallOption(loop1 + 1, "Minute"), drCurrentRow)

                    SQL &= decSQL.getNewSQLByte("TimersTestCall" & (loop1 + 1).ToString & "Day",
                                                &H1F8 + loop1 * 3, &HE9 + loop1 * 3, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("TimersTestCall" & (loop1 + 1).ToString & "Hour",
                                                &H1F9 + loop1 * 3, &HEA + loop1 * 3, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("TimersTestCall" & (loop1 + 1).ToString & "Minute",
                                                &H1FA + loop1 * 3, &HEB + loop1 * 3, drCurrentRow)

                    SQL &= decSQL.getNewSQLByte("TimersPillReminder" & (loop1 + 1).ToString & "Day",
                                                &H204 + loop1 * 3, &HF5 + loop1 * 3, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("TimersPillReminder" & (loop1 + 1).ToString & "Hour",
                                                &H205 + loop1 * 3, &HF6 + loop1 * 3, drCurrentRow)
                    SQL &= decSQL.getNewSQLByte("TimersPillReminder" & (loop1 + 1).ToString & "Minute",
                                                &H206 + loop1 * 3, &HF7 + loop1 * 3, drCurrentRow)
                Next
                ' Repeat and interval sit directly after the last pill reminder byte at 0x20F.
                SQL &= decSQL.getNewSQLByte("TimersSystemRepeat", &H210, &H101, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("TimersSystemInterval", &H211, &H102, drCurrentRow)

                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                SQLList.Add(SQL)
            Else
                errorOccurred = True
            End If

            'Process the Events Data
            tableString = "tblMedicalAlarmV4Events"
            SQL = "SELECT * from " & tableString & " WHERE CustomerID = " & strCustomerID

            If clsDatabase.FillDataTable(dtDataTable, SQL) Then
                drCurrentRow = dtDataTable.Rows(0)
                SQL = "UPDATE " & tableString & " SET "

                ' Each event has a setting byte followed by a reports byte, spanning 0x2B8..0x2D5,
                ' with identifiers counting from 16 to 45 alongside them.
                SQL &= decSQL.getNewSQLByte("EventsActivate", &H2B8, 16, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsActivateReports", &H2B9, 17, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsHelpAlarm", &H2BA, 18, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsHelpAlarmReports", &H2BB, 19, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsCallAlarm", &H2BC, 20, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsCallAlarmReports", &H2BD, 21, drCurrentRow)
                ' This field and EventsTrouble take their identifiers from the LATEST_VERSION and
                ' LATEST_VERSION_CELLULAR constants rather than from literals. Editing either
                ' constant therefore also changes these fields.
                SQL &= decSQL.getNewSQLByte("EventsAutoExclude", &H2BE, LATEST_VERSION, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsAutoExcludeReports", &H2BF, 23, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsTrouble", &H2C0, LATEST_VERSION_CELLULAR, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsTroubleReports", &H2C1, 25, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsLowBattery", &H2C2, 26, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsLowBatteryReports", &H2C3, 27, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsMainsFail", &H2C4, 28, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsMainsFailReports", &H2C5, 29, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsLineFail", &H2C6, 30, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsLineFailReports", &H2C7, 31, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsPortFail", &H2C8, 32, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsPortFailReports", &H2C9, 33, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsPreAlarm", &H2CA, 34, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsPreAlarmReports", &H2CB, 35, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsExitDelay", &H2CC, 36, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsExitDelayReports", &H2CD, 37, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsArm", &H2CE, 38, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsArmReports", &H2CF, 39, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsPhoneReportFail", &H2D0, 40, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsPhoneReportFailReports", &H2D1, 41, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsSupervision", &H2D2, 42, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsSupervisionReports", &H2D3, 43, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsInactivity", &H2D4, 44, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("EventsInactivityReports", &H2D5, 45, drCurrentRow)

                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                SQLList.Add(SQL)
            Else
                errorOccurred = True
            End If

            'Process the Preferences Data
            tableString = "tblMedicalAlarmV4Preferences"
            SQL = "SELECT * from " & tableString & " WHERE CustomerID = " & strCustomerID

            If clsDatabase.FillDataTable(dtDataTable, SQL) Then
                drCurrentRow = dtDataTable.Rows(0)
                SQL = "UPDATE " & tableString & " SET "

                ' Preferences bytes run from 0x1C4 to 0x1D4. The identifiers do not follow offset
                ' order (Lockout at 0x1C8 uses 82, PABXTones at 0x1D0 uses 83), so each offset and
                ' identifier pair must be kept together.
                SQL &= decSQL.getNewSQLByte("PreferencesUnitButtons", &H1C4, 70, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesUnitButtonsChannel", &H1C5, 71, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesExitTime", &H1C6, 72, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesPreAlarmTime", &H1C7, 73, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesLockout", &H1C8, 82, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesSupervision", &H1C9, 74, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesInactivityTimer", &H1CA, 75, drCurrentRow)

                SQL &= decSQL.getNewSQLByte("PreferencesPhonePriority", &H1CB, 77, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesAnswerCall", &H1CC, 78, drCurrentRow)
                ' The callback flags are packed bits, and the third argument picks the bit. The
                ' eight pendant flags share byte 0x1CD, the eight device flags share 0x1CE, and
                ' four inputs plus the main unit use bits 0..4 of 0x1CF.
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackPendant1", &H1CD, 0, 84, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackPendant2", &H1CD, 1, 85, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackPendant3", &H1CD, 2, 86, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackPendant4", &H1CD, 3, 87, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackPendant5", &H1CD, 4, 88, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackPendant6", &H1CD, 5, 89, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackPendant7", &H1CD, 6, 90, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackPendant8", &H1CD, 7, 91, drCurrentRow)

                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackDevice1", &H1CE, 0, 92, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackDevice2", &H1CE, 1, 93, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackDevice3", &H1CE, 2, 94, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackDevice4", &H1CE, 3, 95, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackDevice5", &H1CE, 4, 96, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackDevice6", &H1CE, 5, 97, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackDevice7", &H1CE, 6, 98, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackDevice8", &H1CE, 7, 99, drCurrentRow)

                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackInput1", &H1CF, 0, 100, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackInput2", &H1CF, 1, 101, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackInput3", &H1CF, 2, 102, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackInput4", &H1CF, 3, 103, drCurrentRow)
                SQL &= decSQL.getNewSQLBoolean("PreferencesCallbackMainUnit", &H1CF, 4, 104, drCurrentRow)

                SQL &= decSQL.getNewSQLByte("PreferencesPABXTones", &H1D0, 83, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesPhoneRings", &H1D1, 79, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesCountryDial", &H1D2, 80, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("PreferencesRemoteAccess", &H1D3, 81, drCurrentRow)

                SQL &= decSQL.getNewSQLByte("PreferencesRS232BaudRate", &H1D4, 105, drCurrentRow)

                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                SQLList.Add(SQL)
            Else
                errorOccurred = True
            End If


            'Process the Radio Data
            tableString = "tblMedicalAlarmV4Radio"
            SQL = "SELECT * from " & tableString & " WHERE CustomerID = " & strCustomerID

            If clsDatabase.FillDataTable(dtDataTable, SQL) Then
                drCurrentRow = dtDataTable.Rows(0)
                SQL = "UPDATE " & tableString & " SET "
                With drCurrentRow
                    ' For key n, the ID is two bytes at 0xFC + (n-1)*2 and the detector ID is two
                    ' bytes at 0x10C + (n-1)*2. Type and option bytes follow in blocks of eight:
                    ' key types at 0x11C, detector types at 0x124, key options at 0x12C and
                    ' detector options at 0x134. For n = 3, the key ID is at 0x100 with identifier
                    ' 0x8D and the detector ID at 0x110 with identifier 0xA5.
                    For loop1 = 1 To 8
                        strString = "RadioKey" & loop1 & "IDCode"
                        bitString = getHexString(ProductData, &HFC + (loop1 - 1) * 2, 2)

                        ' A two-byte ID that reads as "0000" is written as an empty string instead
                        ' of the hex text. It then goes through CheckString the same way the phone
                        ' numbers do.
                        If bitString = "0000" Then bitString = ""
                        SQL &= strString & " = '" & CheckString(bitString, .Item(strString), &H8B + loop1 - 1) & "', "

                        strString = "RadioDetector" & loop1 & "IDCode"
                        bitString = getHexString(ProductData, &H10C + (loop1 - 1) * 2, 2)

                        If bitString = "0000" Then bitString = ""
                        SQL &= strString & " = '" & CheckString(bitString, .Item(strString), &HA3 + loop1 - 1) & "', "

                        SQL &= decSQL.getNewSQLByte("RadioKey" & loop1 & "Type", &H11C + loop1 - 1, &H9B + loop1 - 1,
                                                    drCurrentRow)
                        SQL &= decSQL.getNewSQLByte("RadioDetector" & loop1 & "Type", &H124 + loop1 - 1, &HB3 + loop1 - 1,
                                                    drCurrentRow)

                        SQL &= decSQL.getNewSQLByte("RadioKey" & loop1 & "Option", &H12C + loop1 - 1, &H93 + loop1 - 1,
                                                    drCurrentRow)
                        SQL &= decSQL.getNewSQLByte("RadioDetector" & loop1 & "Option", &H134 + loop1 - 1, &HAB + loop1 - 1,
                                                    drCurrentRow)

                    Next
                End With

                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                SQLList.Add(SQL)
            Else
                errorOccurred = True
            End If

            ' Daylight saving uses two three-byte groups: begin ordinal, day and month at
            ' 0x2D6..0x2D8, and the end values at 0x2D9..0x2DB.
            tableString = "tblMedicalAlarmV4DaylightSaving"
            SQL = "SELECT * from " & tableString & " WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(dtDataTable, SQL) Then
                drCurrentRow = dtDataTable.Rows(0)
                SQL = "UPDATE " & tableString & " SET "
#Disable Warning BC42016 ' Conversion from 'Integer' to 'Byte' might lose the data range
                SQL &= decSQL.getNewSQLByte("DaylightSavingBeginOrdinal", &H2D6, 10, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("DaylightSavingEndOrdinal", &H2D9, 13, drCurrentRow)
#Enable Warning BC42016 ' Conversion from 'Integer' to 'Byte' might lose the data range
                ' The month columns use a getNewSQLByte overload with an extra leading argument,
                ' so their argument order differs from the neighbouring calls.
                SQL &= decSQL.getNewSQLByte("DaylightSavingBeginMonth", 1, &H2D8, 12, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("DaylightSavingEndMonth", 1, &H2DB, 15, drCurrentRow)
#Disable Warning BC42016 ' Conversion from 'Integer' to 'Byte' might lose the data range
                SQL &= decSQL.getNewSQLByte("DaylightSavingBeginDay", &H2D7, 11, drCurrentRow)
                SQL &= decSQL.getNewSQLByte("DaylightSavingEndDay", &H2DA, 14, drCurrentRow)
#Enable Warning BC42016 ' Conversion from 'Integer' to 'Byte' might lose the data range
                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                SQLList.Add(SQL)
            Else
                errorOccurred = True
            End If

            ' Updating all the row so a stream list is being used
            If Not clsDatabase.ExecuteSQLUpdateStatement(SQLList) Then
                ' Reached when the single call that runs every queued statement reports failure.
                ' Statements for tables that could not be read were never queued, so they are not
                ' part of this batch.
                errorOccurred = True
            End If

            ' One message covers both a failed table read and a failed batch, so the user is not
            ' told which table was affected.
            If errorOccurred Then
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            ' Any exception from a row lookup or a decoder call lands here. If it is raised before
            ' ExecuteSQLUpdateStatement runs, none of the queued statements from this call reach
            ' the database.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub

End Class
