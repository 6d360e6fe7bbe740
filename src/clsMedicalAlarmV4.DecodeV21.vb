' Decodes a product's program data bytes into UPDATE statements for one customer across seven
' tblMedicalAlarmV4 tables. For each table it reads the customer's stored row, then builds one SET
' clause from fixed byte offsets in the array. Each field pairs an offset with a CheckData item
' number and the stored row, so the SLSQLEncoder and CheckData calls can compare the decoded value
' with the stored one. The statements are queued in a list and run together only after every table
' has been read. A table whose row cannot be read is left out and flagged, and one message reports
' any failure.
Partial Public Class clsMedicalAlarmV4

#Region "Constants"

#End Region

#Region "Decode"

    ''' <summary>
    ''' The offsets read from ProductData run from 60 up to 763. CustomerProductDetails supplies the
    ''' customer ID used in every WHERE clause, and the product model that decides how radio IDs are
    ''' trimmed. Nothing is returned: the outcome is the queued database writes and, on failure, a
    ''' message box.
    ''' </summary>
    Private Sub DecodeProgramDataV21(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim strSQL As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim strProgramFieldString As String
        Dim strProgramField As String
        Dim sProductArray As New List(Of String)
        Dim encoder As SLSQLEncoder
        Dim CustomerID As String
        ' Starts False and is set only by a failed table read or a failed execute, so those are
        ' the only paths that show the failure message.
        Dim FillError As Boolean
        Dim TableName As String

        ' Every getNewSQL* call below reads its offsets from this same array. The phone and radio
        ' sections also read ProductData directly through DataConversion.
        encoder = New SLSQLEncoder(ProductData)
        ' Called once, before any field is compared. The largest item number passed directly below
        ' is 259 (TimersSystemAwayMode), one less than this count.
        CheckData.ResetItemsChanged(260)

        ' This text goes into both the SELECT and the UPDATE WHERE clause of every table, so each
        ' statement touches only this customer's rows.
        CustomerID = CustomerProductDetails.CustomerID.ToString

        Try

            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////// tblMedicalAlarmV4 /////////////////////////////////////////////
            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            TableName = "tblMedicalAlarmV4"
            ' The same DataTable is filled again for each table. The first row of the result is
            ' taken as the stored values to compare against.
            strSQL = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(dt, strSQL) Then
                ' If the fill reports success but returns no rows, Rows(0) throws and control
                ' jumps to the Catch. Because execution happens only at the end, none of the
                ' queued statements then run.
                dr = dt.Rows(0)

                strSQL = "UPDATE " & TableName & " SET "
                ' The arguments are the column, the byte offset in ProductData, the item number
                ' and the stored row. Inputs use bytes 444 to 447 with items 46 to 49. Outputs use
                ' bytes 464 to 475 with items 50 to 61, so each output item is its offset minus
                ' 414; for example, Output2Event at 467 gives 53.
                strSQL &= encoder.getNewSQLByte("Input1", 444, 46, dr)
                strSQL &= encoder.getNewSQLByte("Input2", 445, 47, dr)
                strSQL &= encoder.getNewSQLByte("Input3", 446, 48, dr)
                strSQL &= encoder.getNewSQLByte("Input4", 447, 49, dr)
                strSQL &= encoder.getNewSQLByte("Output1Event", 464, 50, dr)
                strSQL &= encoder.getNewSQLByte("Output1Identity", 465, 51, dr)
                strSQL &= encoder.getNewSQLByte("Output1Function", 466, 52, dr)
                strSQL &= encoder.getNewSQLByte("Output2Event", 467, 53, dr)
                strSQL &= encoder.getNewSQLByte("Output2Identity", 468, 54, dr)
                strSQL &= encoder.getNewSQLByte("Output2Function", 469, 55, dr)
                strSQL &= encoder.getNewSQLByte("Output3Event", 470, 56, dr)
                strSQL &= encoder.getNewSQLByte("Output3Identity", 471, 57, dr)
                strSQL &= encoder.getNewSQLByte("Output3Function", 472, 58, dr)
                strSQL &= encoder.getNewSQLByte("OutputRadioEvent", 473, 59, dr)
                strSQL &= encoder.getNewSQLByte("OutputRadioIdentity", 474, 60, dr)
                strSQL &= encoder.getNewSQLByte("OutputRadioFunction", 475, 61, dr)
                strSQL &= encoder.getNewSQLByte("SystemLightDim", 504, 199, dr)
                strSQL &= encoder.getNewSQLByte("SystemListenPin", 505, 200, dr)
                strSQL &= encoder.getNewSQLByte("SystemMicrophoneSensitivity", 506, 201, dr)
                strSQL &= encoder.getNewSQLByte("SystemSpeakerVolume", 507, 202, dr)
                ' Line balance goes through getNewSQLLineBalance rather than getNewSQLByte, with
                ' byte 508 and item 203.
                strSQL &= encoder.getNewSQLLineBalance("SystemLineBalance", 508, 203, dr)
                strSQL &= encoder.getNewSQLByte("SystemLineInLevel", 509, 205, dr)
                strSQL &= encoder.getNewSQLByte("SystemLineInLevelDTMF", 511, 206, dr)
                strSQL &= encoder.getNewSQLByte("SystemLineInLevelTone", 512, 207, dr)
                strSQL &= encoder.getNewSQLByte("SystemLineInLevelModem", 513, 208, dr)
                ' Offsets and items do not rise together here. Line-out level reads byte 510 with
                ' item 204, while line-in level reads 509 with item 205, so each pair must be kept
                ' as written rather than derived from its neighbour.
                strSQL &= encoder.getNewSQLByte("SystemLineOutLevel", 510, 204, dr)
                strSQL &= encoder.getNewSQLByte("SystemLineOutLevelDTMF", 514, 209, dr)
                strSQL &= encoder.getNewSQLByte("SystemLineOutLevelTone", 515, 210, dr)
                strSQL &= encoder.getNewSQLByte("SystemLineOutLevelModem", 516, 211, dr)
                strSQL &= encoder.getNewSQLByte("SystemReportPreTime", 517, 212, dr)
                strSQL &= encoder.getNewSQLByte("SystemReportToneTime", 518, 213, dr)
                strSQL &= encoder.getNewSQLByte("SystemReportQuiteTime", 519, 214, dr)
                strSQL &= encoder.getNewSQLByte("SystemReportBetweenTime", 520, 215, dr)
                strSQL &= encoder.getNewSQLByte("ReportPrimaryPhoneStartHour", 580, 113, dr)
                strSQL &= encoder.getNewSQLByte("ReportPrimaryPhoneStopHour", 581, 114, dr)
                strSQL &= encoder.getNewSQLByte("ReportSecondaryPhoneStartHour", 582, 115, dr)
                strSQL &= encoder.getNewSQLByte("ReportSecondaryPhoneStopHour", 583, 116, dr)
                strSQL &= encoder.getNewSQLByte("ReportManualTest", 584, 118, dr)
                strSQL &= encoder.getNewSQLByte("ReportAutoTest", 585, 119, dr)
                strSQL &= encoder.getNewSQLByte("ReportMainsFailDelay", 586, 120, dr)
                strSQL &= encoder.getNewSQLByte("ReportMainsFailRepeat", 587, 121, dr)
                strSQL &= encoder.getNewSQLByte("ReportLowBatteryMainUnit", 588, 122, dr)
                strSQL &= encoder.getNewSQLByte("ReportLowBatteryDetectors", 589, 123, dr)
                ' The string overload adds a length before the item number. Each melody block is
                ' 32 bytes: a tempo byte at 600, 632, 664 or 696, followed by a 30-byte tune. For
                ' example, doorbell 1 has its tempo at 600 and its tune at 601 to 630.
                strSQL &= encoder.getNewSQLString("MelodyDoorbell1Tune", 601, 30, 66, dr)
                strSQL &= encoder.getNewSQLString("MelodyDoorbell2Tune", 633, 30, 67, dr)
                strSQL &= encoder.getNewSQLString("MelodyDoorbell3Tune", 665, 30, 68, dr)
                strSQL &= encoder.getNewSQLString("MelodyRingTune", 697, 30, 69, dr)
                strSQL &= encoder.getNewSQLByte("MelodyDoorbell1Tempo", 600, 62, dr)
                strSQL &= encoder.getNewSQLByte("MelodyDoorbell2Tempo", 632, 63, dr)
                strSQL &= encoder.getNewSQLByte("MelodyDoorbell3Tempo", 664, 64, dr)
                strSQL &= encoder.getNewSQLByte("MelodyRingTempo", 696, 65, dr)
                ' Drops the last two characters, the comma and space after the final assignment.
                ' This relies on every appended fragment ending that way, as the hand-built phone
                ' fragments visibly do.
                strSQL = strSQL.Remove(strSQL.Length - 2)
                strSQL &= " WHERE CustomerID = " & CustomerID
                ' The statement is only queued here; nothing is written until the list is executed
                ' after all seven tables.
                Call sProductArray.Add(strSQL)
            Else
                ' A failed read skips only this table's UPDATE. The method carries on, so the
                ' other tables can still be written.
                FillError = True
            End If

            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////// tblMedicalAlarmV4Phone ////////////////////////////////////////
            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            TableName = "tblMedicalAlarmV4Phone"
            strSQL = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(dt, strSQL) Then
                dr = dt.Rows(0)

                strSQL = "UPDATE " & TableName & " SET "
                ' The account number takes bytes 60 to 71. The six phone numbers follow at 30
                ' bytes each, from 72 up to 251, which is why the radio IDs start at 252.
                strSQL &= encoder.getNewSQLString("ClientAccountNumber", 60, 12, 106, dr)
                ' Phone numbers are built by hand. The 30 decoded bytes go through CheckString
                ' with the stored column and item 107 (108 to 112 for the others), then quotes are
                ' doubled and the result is wrapped in single quotes.
                strSQL = strSQL & "PhoneNumber1 = '" & EscapeSqlText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 72, 30), dr("PhoneNumber1"), 107)) & "', "
                strSQL = strSQL & "PhoneNumber2 = '" & EscapeSqlText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 102, 30), dr("PhoneNumber2"), 108)) & "', "
                strSQL = strSQL & "PhoneNumber3 = '" & EscapeSqlText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 132, 30), dr("PhoneNumber3"), 109)) & "', "
                strSQL = strSQL & "PhoneNumber4 = '" & EscapeSqlText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 162, 30), dr("PhoneNumber4"), 110)) & "', "
                strSQL = strSQL & "PhoneNumber5 = '" & EscapeSqlText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 192, 30), dr("PhoneNumber5"), 111)) & "', "
                strSQL = strSQL & "PhoneNumber6 = '" & EscapeSqlText(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, 222, 30), dr("PhoneNumber6"), 112)) & "', "
                ' Here the final fragment is the hand-built PhoneNumber6 text, whose trailing
                ' comma and space this removes.
                strSQL = strSQL.Remove(strSQL.Length - 2)
                strSQL &= " WHERE CustomerID = " & CustomerID
                Call sProductArray.Add(strSQL)
            Else
                FillError = True
            End If

            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////// tblMedicalAlarmV4Timers ///////////////////////////////////////
            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            TableName = "tblMedicalAlarmV4Timers"
            strSQL = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(dt, strSQL) Then
                dr = dt.Rows(0)

                strSQL = "UPDATE " & TableName & " SET "
                ' Four slots of three bytes each (day, hour, minute). System calls use 524 to 535,
                ' test calls 536 to 547, pill reminders 548 to 559. For example, i = 2 gives
                ' system call offsets 530 to 532 with items 226 to 228. The test-call items start
                ' at 233, so the three blocks do not share one base.
                For i = 0 To 3
                    strSQL &= encoder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Day", 524 + (i * 3), getSystemCallOption(i + 1, "Day"), dr)
                    strSQL &= encoder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Hour", 525 + (i * 3), getSystemCallOption(i + 1, "Hour"), dr)
                    strSQL &= encoder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Minute", 526 + (i * 3), getSystemCallOption(i + 1, "Minute"), dr)

                    ' The test-call items run from 233 to 244; for example, i = 3 gives items 242
                    ' to 244 at bytes 545 to 547.
                    strSQL &= encoder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Day", 536 + (i * 3), 233 + (i * 3), dr)
                    strSQL &= encoder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Hour", 537 + (i * 3), 234 + (i * 3), dr)
                    strSQL &= encoder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Minute", 538 + (i * 3), 235 + (i * 3), dr)

                    ' The pill-reminder items run from 245 to 256; for example, i = 3 gives items
                    ' 254 to 256 at bytes 557 to 559.
                    strSQL &= encoder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Day", 548 + (i * 3), 245 + (i * 3), dr)
                    strSQL &= encoder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Hour", 549 + (i * 3), 246 + (i * 3), dr)
                    strSQL &= encoder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Minute", 550 + (i * 3), 247 + (i * 3), dr)
                Next
                ' These three follow straight on from the last pill reminder. They use bytes 560
                ' to 562, after 559, and items 257 to 259, after 256.
                strSQL &= encoder.getNewSQLByte("TimersSystemRepeat", 560, 257, dr)
                strSQL &= encoder.getNewSQLByte("TimersSystemInterval", 561, 258, dr)
                strSQL &= encoder.getNewSQLByte("TimersSystemAwayMode", 562, 259, dr)
                strSQL = strSQL.Remove(strSQL.Length - 2)
                strSQL &= " WHERE CustomerID = " & CustomerID
                Call sProductArray.Add(strSQL)
            Else
                FillError = True
            End If

            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////// tblMedicalAlarmV4Events ///////////////////////////////////////
            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            TableName = "tblMedicalAlarmV4Events"
            strSQL = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(dt, strSQL) Then
                dr = dt.Rows(0)

                strSQL = "UPDATE " & TableName & " SET "
                ' Each event has a value byte followed by its reports byte, from 728 to 757. The
                ' item number is always the offset minus 712; for example, EventsLineFail at 742
                ' gives item 30.
                strSQL &= encoder.getNewSQLByte("EventsActivate", 728, 16, dr)
                strSQL &= encoder.getNewSQLByte("EventsActivateReports", 729, 17, dr)
                strSQL &= encoder.getNewSQLByte("EventsHelpAlarm", 730, 18, dr)
                strSQL &= encoder.getNewSQLByte("EventsHelpAlarmReports", 731, 19, dr)
                strSQL &= encoder.getNewSQLByte("EventsCallAlarm", 732, 20, dr)
                strSQL &= encoder.getNewSQLByte("EventsCallAlarmReports", 733, 21, dr)
                strSQL &= encoder.getNewSQLByte("EventsAutoExclude", 734, 22, dr)
                strSQL &= encoder.getNewSQLByte("EventsAutoExcludeReports", 735, 23, dr)
                strSQL &= encoder.getNewSQLByte("EventsTrouble", 736, 24, dr)
                strSQL &= encoder.getNewSQLByte("EventsTroubleReports", 737, 25, dr)
                strSQL &= encoder.getNewSQLByte("EventsLowBattery", 738, 26, dr)
                strSQL &= encoder.getNewSQLByte("EventsLowBatteryReports", 739, 27, dr)
                strSQL &= encoder.getNewSQLByte("EventsMainsFail", 740, 28, dr)
                strSQL &= encoder.getNewSQLByte("EventsMainsFailReports", 741, 29, dr)
                strSQL &= encoder.getNewSQLByte("EventsLineFail", 742, 30, dr)
                strSQL &= encoder.getNewSQLByte("EventsLineFailReports", 743, 31, dr)
                strSQL &= encoder.getNewSQLByte("EventsPortFail", 744, 32, dr)
                strSQL &= encoder.getNewSQLByte("EventsPortFailReports", 745, 33, dr)
                strSQL &= encoder.getNewSQLByte("EventsPreAlarm", 746, 34, dr)
                strSQL &= encoder.getNewSQLByte("EventsPreAlarmReports", 747, 35, dr)
                strSQL &= encoder.getNewSQLByte("EventsExitDelay", 748, 36, dr)
                strSQL &= encoder.getNewSQLByte("EventsExitDelayReports", 749, 37, dr)
                strSQL &= encoder.getNewSQLByte("EventsArm", 750, 38, dr)
                strSQL &= encoder.getNewSQLByte("EventsArmReports", 751, 39, dr)
                strSQL &= encoder.getNewSQLByte("EventsPhoneReportFail", 752, 40, dr)
                strSQL &= encoder.getNewSQLByte("EventsPhoneReportFailReports", 753, 41, dr)
                strSQL &= encoder.getNewSQLByte("EventsSupervision", 754, 42, dr)
                strSQL &= encoder.getNewSQLByte("EventsSupervisionReports", 755, 43, dr)
                strSQL &= encoder.getNewSQLByte("EventsInactivity", 756, 44, dr)
                strSQL &= encoder.getNewSQLByte("EventsInactivityReports", 757, 45, dr)

                strSQL = strSQL.Remove(strSQL.Length - 2)
                strSQL &= " WHERE CustomerID = " & CustomerID
                Call sProductArray.Add(strSQL)

            Else
                FillError = True
            End If

            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            '/////////////////////////////////////// tblMedicalAlarmV4Preferences ///////////////////////////////////
            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            TableName = "tblMedicalAlarmV4Preferences"
            strSQL = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(dt, strSQL) Then
                dr = dt.Rows(0)

                strSQL = "UPDATE " & TableName & " SET "
                ' Items do not follow offset order here. PreferencesLockout reads byte 488 with
                ' item 82, while its neighbours at 487 and 489 use items 73 and 74.
                strSQL &= encoder.getNewSQLByte("PreferencesUnitButtons", 484, 70, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesUnitButtonsChannel", 485, 71, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesExitTime", 486, 72, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesPreAlarmTime", 487, 73, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesLockout", 488, 82, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesSupervision", 489, 74, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesInactivityTimer", 490, 75, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesPhonePriority", 491, 77, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesAnswerCall", 492, 78, dr)
                ' The Boolean overload takes a bit number after the byte. Bits 0 to 7 of byte 493
                ' are pendants 1 to 8 with items 84 to 91, and byte 494 gives devices with items
                ' 92 to 99. Byte 495 gives inputs 1 to 4 on bits 0 to 3 and the main unit on bit
                ' 4, with items 100 to 104.
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant1", 493, 0, 84, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant2", 493, 1, 85, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant3", 493, 2, 86, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant4", 493, 3, 87, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant5", 493, 4, 88, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant6", 493, 5, 89, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant7", 493, 6, 90, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackPendant8", 493, 7, 91, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice1", 494, 0, 92, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice2", 494, 1, 93, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice3", 494, 2, 94, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice4", 494, 3, 95, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice5", 494, 4, 96, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice6", 494, 5, 97, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice7", 494, 6, 98, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackDevice8", 494, 7, 99, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackInput1", 495, 0, 100, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackInput2", 495, 1, 101, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackInput3", 495, 2, 102, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackInput4", 495, 3, 103, dr)
                strSQL &= encoder.getNewSQLBoolean("PreferencesCallbackMainUnit", 495, 4, 104, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesPABXTones", 496, 83, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesPhoneRings", 497, 79, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesCountryDial", 498, 80, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesRemoteAccess", 499, 81, dr)
                strSQL &= encoder.getNewSQLByte("PreferencesRS232BaudRate", 500, 105, dr)
                strSQL = strSQL.Remove(strSQL.Length - 2)
                strSQL &= " WHERE CustomerID = " & CustomerID
                Call sProductArray.Add(strSQL)

            Else
                FillError = True
            End If

            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            '/////////////////////////////////////// tblMedicalAlarmV4Radio /////////////////////////////////////////
            '////////////////////////////////////////////////////////////////////////////////////////////////////////

            TableName = "tblMedicalAlarmV4Radio"
            strSQL = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(dt, strSQL) Then
                dr = dt.Rows(0)

                strSQL = "UPDATE " & TableName & " SET "
                ' Per slot, each radio field sits in its own block. Key IDs take 4 bytes each from
                ' 252, and detector IDs take 4 bytes each from 284. Key types start at 316,
                ' detector types at 324, key options at 332 and detector options at 340, one byte
                ' each.
                For i = 1 To 8
                    '///////////////////////////////////////////////////// RadioKeyIDCode
                    strProgramField = "RadioKey" & i & "IDCode"
                    ' For example, i = 3 reads bytes 260 to 263 and later uses item 141.
                    strProgramFieldString = DataConversion.getHexString(ProductData, 252 + ((i - 1) * 4), 4)
                    ' An all-zero ID, which reads as eight zeros, is stored as an empty string
                    ' rather than as zeros.
                    If strProgramFieldString = ("00000000") Then
                        strProgramFieldString = ""
                    Else
                        ' For models that IsTwoWay does not accept, only the first four characters
                        ' of the hex text are kept; for example, 12AB34CD becomes 12AB.
                        If Not IsTwoWay(CustomerProductDetails.ProductModel) Then
                            strProgramFieldString = strProgramFieldString.Substring(0, 4)
                        End If
                    End If
                    ' Key IDs use items 139 to 146. The trimmed or emptied text, not the raw hex,
                    ' is what CheckString compares with the stored column.
                    strSQL &= strProgramField & " = '" & EscapeSqlText(CheckData.CheckString(strProgramFieldString, dr(strProgramField), 139 + (i - 1))) & "', "
                    '///////////////////////////////////////////////////// RadioDetectorIDCode
                    strProgramField = "RadioDetector" & i & "IDCode"
                    strProgramFieldString = DataConversion.getHexString(ProductData, 284 + ((i - 1) * 4), 4)
                    If strProgramFieldString = ("00000000") Then
                        strProgramFieldString = ""
                    Else
                        If Not IsTwoWay(CustomerProductDetails.ProductModel) Then
                            strProgramFieldString = strProgramFieldString.Substring(0, 4)
                        End If
                    End If
                    ' Detector IDs use items 163 to 170 and follow the same zero and trimming
                    ' rules as keys.
                    strSQL &= strProgramField & " = '" & EscapeSqlText(CheckData.CheckString(strProgramFieldString, dr(strProgramField), 163 + (i - 1))) & "', "

                    ' Type items are 155 to 162 for keys and 179 to 186 for detectors.
                    strSQL &= encoder.getNewSQLByte("RadioKey" & i & "Type", 316 + (i - 1), 155 + (i - 1), dr)
                    strSQL &= encoder.getNewSQLByte("RadioDetector" & i & "Type", 324 + (i - 1), 179 + (i - 1), dr)

                    ' Option items are 147 to 154 for keys and 171 to 178 for detectors, so keys
                    ' and detectors each take 24 consecutive items: IDs, then options, then types.
                    strSQL &= encoder.getNewSQLByte("RadioKey" & i & "Option", 332 + (i - 1), 147 + (i - 1), dr)
                    strSQL &= encoder.getNewSQLByte("RadioDetector" & i & "Option", 340 + (i - 1), 171 + (i - 1), dr)
                Next
                strSQL = strSQL.Remove(strSQL.Length - 2)
                strSQL &= " WHERE CustomerID = " & CustomerID
                Call sProductArray.Add(strSQL)

            Else
                FillError = True
            End If

            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            '///////////////////////////////////// tblMedicalAlarmV4DaylightSaving //////////////////////////////////
            '////////////////////////////////////////////////////////////////////////////////////////////////////////
            TableName = "tblMedicalAlarmV4DaylightSaving"
            strSQL = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID

            If clsDatabase.FillDataTable(dt, strSQL) Then
                dr = dt.Rows(0)

                strSQL = "UPDATE " & TableName & " SET "
                ' The begin fields read bytes 758 to 760 with items 10 to 12, and the end fields
                ' read 761 to 763 with items 13 to 15.
                strSQL &= encoder.getNewSQLByte("DaylightSavingBeginOrdinal", 758, 10, dr)
                strSQL &= encoder.getNewSQLByte("DaylightSavingEndOrdinal", 761, 13, dr)

                ' The month calls pass an extra leading argument of 1, so a different
                ' getNewSQLByte overload handles them, with byte 760 and item 12 for begin and 763
                ' and 15 for end.
                strSQL &= encoder.getNewSQLByte("DaylightSavingBeginMonth", 1, 760, 12, dr)
                strSQL &= encoder.getNewSQLByte("DaylightSavingEndMonth", 1, 763, 15, dr)

                strSQL &= encoder.getNewSQLByte("DaylightSavingBeginDay", 759, 11, dr)
                strSQL &= encoder.getNewSQLByte("DaylightSavingEndDay", 762, 14, dr)
                strSQL = strSQL.Remove(strSQL.Length - 2)
                strSQL &= " WHERE CustomerID = " & CustomerID

                Call sProductArray.Add(strSQL)
            Else
                FillError = True
            End If

            ' All queued statements go in one call, so a table skipped after a failed read is
            ' simply absent from the list. A false result is folded into the same flag as a failed
            ' read.
            If Not clsDatabase.ExecuteSQLUpdateStatement(sProductArray) Then
                FillError = True
            End If

            ' Both read failures and execute failures end here, so the message cannot say which
            ' table or step failed.
            If FillError Then
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If

        Catch ex As Exception
            ' Any exception raised while reading rows or building statements lands here, before
            ' the execute call, so nothing is written. It shows its own message instead of the
            ' update failure one.
            MsgBox(ex.Message, vbOKOnly + vbCritical, "General Error")
        End Try

    End Sub

    ''' <summary>
    ''' Shared because it uses no instance state. Convert.ToString turns Nothing or DBNull into an
    ''' empty string, and each single quote is doubled so the value can sit inside a quoted SQL
    ''' literal; for example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

#End Region

End Class
