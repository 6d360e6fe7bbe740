' Decodes the byte buffers uploaded from an alarm unit and writes them into the customer's rows of
' the tblMedicalAlarmV4 tables. For program data, each table section first reads the customer's
' current row with a SELECT. It then builds one UPDATE from fragments produced by an SLSQLEncoder
' wrapped around the same buffer, or by hand where a field needs extra handling, and queues it.
' The whole list is sent in one call at the end. Status data follows the same pattern for a single
' table, using fixed bit masks and 32-bit values at fixed offsets. Event history is replaced
' wholesale: all rows for the customer are deleted, then one numbered row is inserted per event.
' Every statement is keyed on the customer's numeric ID, and failures in the two decode methods
' are reported through a single message box.
Imports MideRex.CheckData
Imports MideRex.clsDatabase
Imports MideRex.DataConversion
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ' Product Constants and Enums

#Region "CELLULAR PRODUCTS UPLOAD"

#Region "Program Data"

    ''' <summary>
    ''' Turns one program-data buffer into up to nine UPDATE statements, one for each table section
    ''' below. Each section follows the same recipe: SELECT the customer's row, start "UPDATE table
    ''' SET ", append one fragment per column, cut the trailing separator, append the WHERE clause
    ''' and queue the result. Sections do not depend on each other, so they can be reordered, added
    ''' or removed one at a time, provided each keeps that recipe.
    ''' </summary>
    Private Sub DecodeProgramDataCellularPSTNV19(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)

        ' One DataTable instance is handed to FillDataTable in every section, and the row taken
        ' from it is used only within that same section.
        Dim SQLTable As New DataTable
        Dim SQLRow As DataRow
        Dim i As Integer
        ' KeyValue and KeyString are used only by the radio section, to hold the column name and
        ' the decoded hex ID for the current key or detector.
        Dim KeyValue As String
        Dim KeyString As String
        ' Collects the UPDATE for every section whose row was found. Nothing reaches the database
        ' until the final ExecuteSQLUpdateStatement call, so an exception part way through leaves
        ' every table untouched.
        Dim SQLList As New List(Of String)
        Dim SQLQuery As String
        Dim sqlQueryTable As String
        Dim CustomerID As String
        Dim oSQLEncoder As SLSQLEncoder

        ' Built once over ProductData, so every getNewSQL* call reads its offsets from this same
        ' buffer. The hand-built phone and radio fragments read ProductData directly instead.
        oSQLEncoder = New SLSQLEncoder(ProductData)

        ' Called once, before any value is decoded or compared. The argument is above 258, the
        ' highest index passed to any comparison below.
        ResetItemsChanged(260)

        ' Starts False. Any section whose SELECT finds no row sets it, and so does a failed final
        ' update. It is tested once at the end, so one message covers any number of failures.
        Dim bNoData As Boolean

        ' Appended unquoted to every SELECT and UPDATE below, so each WHERE clause compares
        ' against a number.
        CustomerID = CustomerProductDetails.CustomerID.ToString

        Try

            'tblMedicalAlarmV4Phone V7
            'Setting                                            Offset  Offset  Index
            '                                                   (BCD)   (ASCII)
            'ClientAccountNumber String(12)                             60      106
            'PhoneNumber1  String(30)                           36      72      107
            'PhoneNumber2  String(30)                           66      102     108
            'PhoneNumber3  String(30)                           96      132     109
            'PhoneNumber4  String(30)                           126     162     110
            'PhoneNumber5  String(30)                           156     192     111
            'PhoneNumber6  String(30)                           186     222     112

            sqlQueryTable = "tblMedicalAlarmV4Phone"
            ' The whole current row is fetched so that the encoder calls and CheckString can see
            ' the stored value of each column alongside the decoded one.
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            ' If no row comes back, this section queues nothing and sets bNoData. The later
            ' sections still run, so a missing row in one table does not stop the others from
            ' being updated.
            If FillDataTable(SQLTable, SQLQuery) Then
                ' Only the first row is read for the stored values, although the UPDATE's WHERE
                ' clause applies to every row with this CustomerID.
                SQLRow = SQLTable.Rows(0)
                ' The SET clause grows by one fragment per column, each ending in a comma and a
                ' space. The strip before the WHERE clause depends on that ending.
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                With SQLRow
                    ' Reads 12 characters from ASCII offset 60, so the account number ends at 71,
                    ' just before PhoneNumber1 at 72. Only the ASCII offset column of the table
                    ' above is used; the BCD offsets are not read anywhere here.
                    SQLQuery += oSQLEncoder.getNewSQLString("ClientAccountNumber", 60, 12, 106, SQLRow)
                    ' Phone fragments are built by hand. getAsciiPhoneNoString takes 30
                    ' characters, and CheckString receives the decoded text, the stored column and
                    ' the field's index. Single quotes are then doubled so the result can sit
                    ' inside a quoted SQL literal. CStr on a DBNull column raises an
                    ' InvalidCastException, which ends in the Catch with nothing written.
                    SQLQuery += "PhoneNumber1 = '" & CheckString(getAsciiPhoneNoString(ProductData, 72, 30), CStr(.Item("PhoneNumber1")), 107).Replace("'", "''") & "', "
                    ' Each number starts 30 bytes after the one before: PhoneNumber n sits at 72 +
                    ' 30(n − 1) with index 106 + n. For n = 4 that gives offset 162 and index 110,
                    ' matching the table.
                    SQLQuery += "PhoneNumber2 = '" & CheckString(getAsciiPhoneNoString(ProductData, 102, 30), CStr(.Item("PhoneNumber2")), 108).Replace("'", "''") & "', "
                    SQLQuery += "PhoneNumber3 = '" & CheckString(getAsciiPhoneNoString(ProductData, 132, 30), CStr(.Item("PhoneNumber3")), 109).Replace("'", "''") & "', "
                    SQLQuery += "PhoneNumber4 = '" & CheckString(getAsciiPhoneNoString(ProductData, 162, 30), CStr(.Item("PhoneNumber4")), 110).Replace("'", "''") & "', "
                    SQLQuery += "PhoneNumber5 = '" & CheckString(getAsciiPhoneNoString(ProductData, 192, 30), CStr(.Item("PhoneNumber5")), 111).Replace("'", "''") & "', "
                    SQLQuery += "PhoneNumber6 = '" & CheckString(getAsciiPhoneNoString(ProductData, 222, 30), CStr(.Item("PhoneNumber6")), 112).Replace("'", "''") & "', "
                End With

                ' Remove drops the last two characters, the ", " left by the PhoneNumber6
                ' fragment, before the WHERE clause is appended. Every section below ends the same
                ' way.
                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                ' Only queued here; the statement runs with the rest of the list at the end.
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If


            '---------------------------------------------------------------------------------


            'tblMedicalAlarmV4Server
            'Setting                                            Offset  Offset  Index
            '                                                   (BCD)   (ASCII)
            'Server1URL  String(30)                             126     252     187
            'Server1PortNumber    UShort(5)                     143     287     189
            'Server2URL  String(30)                             146     292     190
            'Server2PortNumber  UShort(5)                       163     327     192
            'Server3URL  String(30)                             166     332     193
            'Server3PortNumber  UShort(5)                       183     367     195
            'Server4URL  String(30)                             186     372     196
            'Server4PortNumber   UShort(5)                      203     407     198


            sqlQueryTable = "tblMedicalAlarmV4Server"
            ' Server section: four URL and port pairs read from the ASCII area of the buffer.
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                With SQLRow
                    ' URL n is 30 characters at 252 + 40(n − 1), and port n is five ASCII
                    ' characters at 287 + 40(n − 1), read by getNewSQLIntegerAscii. Indexes step
                    ' by 3: URLs use 187, 190, 193, 196 and ports use 189, 192, 195, 198. For
                    ' server 3 that gives offsets 332 and 367 with indexes 193 and 195.
                    SQLQuery += oSQLEncoder.getNewSQLString("Server1URL", 252, 30, 187, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLIntegerAscii("Server1PortNumber", 287, 5, 189, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLString("Server2URL", 292, 30, 190, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLIntegerAscii("Server2PortNumber", 327, 5, 192, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLString("Server3URL", 332, 30, 193, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLIntegerAscii("Server3PortNumber", 367, 5, 195, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLString("Server4URL", 372, 30, 196, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLIntegerAscii("Server4PortNumber", 407, 5, 198, SQLRow)

                End With


                ' The trailing separator cut here comes from the Server4PortNumber fragment.
                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If

            '---------------------------------------------------------------------------------


            'tblMedicalAlarmV4

            'Setting                                Offset  Index
            'Input1 byte(1)                         604     46
            'Input2 byte(1)                         605     47
            'Input3 byte(1)                         606     48
            'Input4 byte(1)                         607     49
            'Output1Event  byte(1)                  624     50
            'Output1Identity byte(1)                625     51
            'Output1Function byte(1)                626     52
            'Output2Event byte(1)                   627     53
            'Output2Identity byte(1)                628     54
            'Output2Function byte(1)                629     55
            'Output3Event byte(1)                   630     56
            'Output3Identity byte(1)                631     57
            ' Output3Function byte(1)                632     58
            ' OutputRadioEvent byte(1)               633     59
            ' OutputRadioIdentity byte(1)            634     60
            ' OutputRadioFunction byte(1)            635     61
            ' SystemLightDim byte(1)                 664     199
            ' SystemListenPin byte(1)                665     200
            ' SystemMicrophoneSensitivity byte(1)    666     201
            ' SystemSpeakerVolume byte(1)            667     202
            ' SystemLineBalance byte(1)              668     203
            ' SystemLineOutLevel byte(1)             670     204
            ' MelodyDoorbell1 String(30)             761     66
            ' MelodyDoorbell2                        793     67
            ' MelodyDoorbell3                        825     68
            ' MelodyRing                             857     69
            ' MelodyDoorbell1Tempo byte(1)           760     62
            ' MelodyDoorbell2Tempo byte(1)           792     63
            ' MelodyDoorbell3Tempo byte(1)           824     64
            ' MelodyRingTempo byte(1)                856     65

            sqlQueryTable = "tblMedicalAlarmV4"
            ' The main table section covers inputs, outputs, system levels, report settings, the
            ' version-gated serial and SMS settings, and melodies.
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                With SQLRow
                    ' Input n is a single byte at 603 + n with index 45 + n. getNewSQLByte takes
                    ' the column, the byte offset, the index and the current row.
                    SQLQuery += oSQLEncoder.getNewSQLByte("Input1", 604, 46, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Input2", 605, 47, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Input3", 606, 48, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Input4", 607, 49, SQLRow)

                    ' Each output uses three consecutive bytes (event, identity, function)
                    ' starting at 624, and the radio output is the fourth triple at 633 to 635.
                    ' Indexes 50 to 61 run in the same order, so output 2's function is offset
                    ' 629, index 55.
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output1Event", 624, 50, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output1Identity", 625, 51, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output1Function", 626, 52, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output2Event", 627, 53, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output2Identity", 628, 54, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output2Function", 629, 55, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output3Event", 630, 56, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output3Identity", 631, 57, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("Output3Function", 632, 58, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("OutputRadioEvent", 633, 59, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("OutputRadioIdentity", 634, 60, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("OutputRadioFunction", 635, 61, SQLRow)

                    ' The system block covers offsets 664 to 681 with indexes 199 to 216, except
                    ' SystemLineOutLevel, whose index is 204. The fragments are not in offset
                    ' order (670 comes after 673). Order within a SET clause does not change the
                    ' result, so lines can be regrouped freely.
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLightDim", 664, 199, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemListenPin", 665, 200, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemMicrophoneSensitivity", 666, 201, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemSpeakerVolume", 667, 202, SQLRow)
                    ' Byte 668 goes through getNewSQLLineBalance instead of getNewSQLByte, so this
                    ' column is encoded differently from its neighbours.
                    SQLQuery += oSQLEncoder.getNewSQLLineBalance("SystemLineBalance", 668, 203, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLineInLevel", 669, 205, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLineInLevelDTMF", 671, 206, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLineInLevelTone", 672, 207, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLineInLevelModem", 673, 208, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLineOutLevel", 670, 204, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLineOutLevelDTMF", 674, 209, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLineOutLevelTone", 675, 210, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemLineOutLevelModem", 676, 211, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemReportPreTime", 677, 212, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemReportToneTime", 678, 213, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemReportQuiteTime", 679, 214, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemReportBetweenTime", 680, 215, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("SystemRadioRepeater", 681, 216, SQLRow)

                    ' Report settings are eleven single bytes at 740 to 750, where index = offset
                    ' − 627. For example, 740 maps to 113 and 750 maps to 123.
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportPrimaryPhoneStartHour", 740, 113, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportPrimaryPhoneStopHour", 741, 114, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportSecondaryPhoneStartHour", 742, 115, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportSecondaryPhoneStopHour", 743, 116, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportMode", 744, 117, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportManualTest", 745, 118, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportAutoTest", 746, 119, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportMainsFailDelay", 747, 120, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportMainsFailRepeat", 748, 121, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportLowBatteryMainUnit", 749, 122, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("ReportLowBatteryDetectors", 750, 123, SQLRow)


                    'Cellular V21
                    If CustomerProductDetails.Version >= LATEST_VERSION_CELLULAR Then
                        ' Reached only when the unit's Version is at least
                        ' LATEST_VERSION_CELLULAR. For older units these columns get no fragment
                        ' and keep their stored values. getNewSQLBoolean takes a byte offset plus
                        ' a bit number; here bits 0, 1, 2 and 7 of byte 752 are read. The indexes
                        ' do not follow bit order: bit 0 maps to 127 and bit 1 maps to 126.
                        SQLQuery += oSQLEncoder.getNewSQLByte("ReportRS232Tx", 751, 124, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLBoolean("ReportRS232TxZenritroIncludeAddressByte", 752, 0, 127, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLBoolean("ReportRS232TxZenritroHeader", 752, 1, 126, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLBoolean("ReportRS232TxZenritroIncludeTimeStamp", 752, 2, 128, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLBoolean("ReportRS232TxZenritroAsciiFormat", 752, 7, 129, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("ReportRS232TxPoll", 753, 130, SQLRow)
                        ' The SMS block mirrors the serial block three bytes later: mode at 754,
                        ' flag bits 0, 1, 2 and 7 at 755 (indexes 134, 133, 135, 136), and poll at
                        ' 756. A response byte at 757 follows.
                        SQLQuery += oSQLEncoder.getNewSQLByte("ReportSMSTx", 754, 131, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeAddressByte", 755, 0, 134, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLBoolean("ReportSMSTxZenritroHeader", 755, 1, 133, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeTimeStamp", 755, 2, 135, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLBoolean("ReportSMSTxZenritroAsciiFormat", 755, 7, 136, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("ReportSMSTxPoll", 756, 137, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("ReportSMSResponse", 757, 138, SQLRow)
                    End If


                    ' Tunes are 30-character strings at a 32-byte stride: 761, 793, 825 and 857,
                    ' with indexes 66 to 69. Each tempo byte sits immediately before its tune
                    ' (760, 792, 824, 856) with indexes 62 to 65.
                    SQLQuery += oSQLEncoder.getNewSQLString("MelodyDoorbell1Tune", 761, 30, 66, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLString("MelodyDoorbell2Tune", 793, 30, 67, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLString("MelodyDoorbell3Tune", 825, 30, 68, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLString("MelodyRingTune", 857, 30, 69, SQLRow)

                    SQLQuery += oSQLEncoder.getNewSQLByte("MelodyDoorbell1Tempo", 760, 62, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("MelodyDoorbell2Tempo", 792, 63, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("MelodyDoorbell3Tempo", 824, 64, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("MelodyRingTempo", 856, 65, SQLRow)

                End With

                ' The separator removed here is the one after MelodyRingTempo, or after whichever
                ' fragment comes last if these lines are reordered.
                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If

            '---------------------------------------------------------------------------------


            'tblMedicalAlarmV4Cellular


            'Setting                                Offset  Index

            'CellularAPN(20)                        938     0
            'CellularPollTime                       958     1
            'CellularMode                           959     2
            'CellularInLevel	                        960	    3
            'CellularInAttenuation	                961	    4
            'CellularOutLevel	                        962	    5
            'CellularOutAttenuation	                963	    6
            'CellularSidetoneGain	                    964	    7
            'CellularNetworkAMR	                      965	    8
            'CellularNetworkRate	                    966	    9

            sqlQueryTable = "tblMedicalAlarmV4Cellular"
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                With SQLRow
                    ' The APN is 20 characters at 938 to 957. The nine single-byte settings follow
                    ' at 958 to 966, each with index = offset − 957, so CellularNetworkRate at 966
                    ' gets index 9.
                    SQLQuery += oSQLEncoder.getNewSQLString("CellularAPN", 938, 20, 0, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularPollTime", 958, 1, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularMode", 959, 2, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularInLevel", 960, 3, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularInAttenuation", 961, 4, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularOutLevel", 962, 5, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularOutAttenuation", 963, 6, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularSidetoneGain", 964, 7, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularNetworkAMR", 965, 8, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("CellularNetworkRate", 966, 9, SQLRow)

                End With

                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If


            '---------------------------------------------------------------------------------


            'tblMedicalAlarmV4Timers
            'Setting                                            Offset  Index
            'TimersSystemCall1Day      byte(1)                   684    218
            'TimersSystemCall1Hour     byte(1)                   685    219
            'TimersSystemCall1Minute   byte(1)                   686    220
            'TimersSystemCall2Day      byte(1)                   687    221
            'TimersSystemCall2Hour     byte(1)                   688    223
            'TimersSystemCall2Minute   byte(1)                   689    224
            'TimersSystemCall3Day      byte(1)                   690    226
            'TimersSystemCall3Hour     byte(1)                   691    227
            'TimersSystemCall3Minute   byte(1)                   692    228
            'TimersSystemCall4Day      byte(1)                   693    230
            'TimersSystemCall4Hour     byte(1)                   694    231
            'TimersSystemCall4Minute   byte(1)                   695    232
            'TimersTestCall1Day       byte(1)                   696    233
            'TimersTestCall1Hour      byte(1)                   697    234
            'TimersTestCall1Minute    byte(1)                   698    235
            'TimersTestCall2Day       byte(1)                   699    236
            'TimersTestCall2Hour      byte(1)                   700    237
            'TimersTestCall2Minute    byte(1)                   701    238
            'TimersTestCall3Day       byte(1)                   702    239
            'TimersTestCall3Hour      byte(1)                   703    240
            'TimersTestCall3Minute    byte(1)                   704    241
            'TimersTestCall4Day       byte(1)                   705    242
            'TimersTestCall4Hour      byte(1)                   706    243
            'TimersTestCall4Minute    byte(1)                   707    244
            'TimersPillReminder1Day      byte(1)                708    245
            'TimersPillReminder1Hour     byte(1)                709    246
            'TimersPillReminder1Minute                          710    247
            'TimersPillReminder2Day      byte(1)                711    248
            'TimersPillReminder2Hour     byte(1)                712    249
            'TimersPillReminder2Minute                          713    250
            'TimersPillReminder3Day      byte(1)                714    251
            'TimersPillReminder3Hour     byte(1)                715    252
            'TimersPillReminder3Minute                          716    253
            'TimersPillReminder4Day      byte(1)                717    254
            'TimersPillReminder4Hour     byte(1)                718    255
            'TimersPillReminder4Minute                          719    256
            'TimersSystemRepeat     byte(1)                      720    257
            'TimersSystemInterval    byte(1)                     721    258


            sqlQueryTable = "tblMedicalAlarmV4Timers"
            ' Timers section: three kinds of day/hour/minute timers, four of each, built in a
            ' loop, plus two trailing bytes.
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                With SQLRow
                    ' Each timer is three bytes (day, hour, minute), with four timers of each
                    ' kind, so slot i adds 3i to the offset. For i = 2, system call 3 reads 690 to
                    ' 692 into indexes 226 to 228. Test calls start at 696 with index 233, and pill
                    ' reminders start at 708 with index 245.
                    For i = 0 To 3
                        ' Offsets for system calls still step by 3, but their indexes come from
                        ' getSystemCallOption. In the layout the system-call indexes skip values
                        ' (221 then 223, 224 then 226), so no fixed i * 3 stride fits them.
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Day", 684 + (i * 3), getSystemCallOption(i + 1, "Day"), SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Hour", 685 + (i * 3), getSystemCallOption(i + 1, "Hour"), SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersSystemCall" & (i + 1).ToString & "Minute", 686 + (i * 3), getSystemCallOption(i + 1, "Minute"), SQLRow)
                        ' Test-call indexes are contiguous, starting at 233 + 3i. For i = 3, test
                        ' call 4's day is at offset 705 with index 242, and its minute is at 707
                        ' with index 244.
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Day", 696 + (i * 3), 233 + (i * 3), SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Hour", 697 + (i * 3), 234 + (i * 3), SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersTestCall" & (i + 1).ToString & "Minute", 698 + (i * 3), 235 + (i * 3), SQLRow)
                        ' Pill reminders start at 708 with index 245. For i = 3, reminder 4's
                        ' minute is at 710 + 9 = 719 with index 256, the last slot the loop fills.
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Day", 708 + (i * 3), 245 + (i * 3), SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Hour", 709 + (i * 3), 246 + (i * 3), SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("TimersPillReminder" & (i + 1).ToString & "Minute", 710 + (i * 3), 247 + (i * 3), SQLRow)
                    Next
                    ' These two bytes follow directly after the last pill reminder (720, 721).
                    ' Their indexes, 257 and 258, are the highest used anywhere in this method.
                    SQLQuery += oSQLEncoder.getNewSQLByte("TimersSystemRepeat", 720, 257, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("TimersSystemInterval", 721, 258, SQLRow)

                End With

                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If

            '---------------------------------------------------------------------------------------------------------


            'tblMedicalAlarmV4Events
            'Setting                        Offset  
            'EventsActivate	                888	16	
            'EventsActivateReports	          889	17	
            'EventsHelpAlarm	                 890	18	
            'EventsHelpAlarmReports	          891	19	
            'EventsCallAlarm	                892	20	
            'EventsCallAlarmReports	          893	21	
            'EventsAutoExclude	              894	22	
            'EventsAutoExcludeReports	       895	23	
            'EventsTrouble	                  896	24	
            'EventsTroubleReports	          897	25	
            'EventsLowBattery	              898	26	
            'EventsLowBatteryReports	      899	27	
            'EventsMainsFail	              900	28	
            'EventsMainsFailReports	        901	29	
            'EventsLineFail	                902	30	
            'EventsLineFailReports	         903	31	
            'EventsPortFail	                904	32	
            'EventsPortFailReports	          905	33	
            'EventsPreAlarm	                906	34	
            'EventsPreAlarmReports	          907	35	
            'EventsExitDelay	              908	36	
            'EventsExitDelayReports	        909	37	
            'EventsArm	                     910	38	
            'EventsArmReports	              911	39	
            'EventsPhoneReportFail	          912	40	
            'EventsPhoneReportFailReports	  913	41	
            'EventsSupervision	              914	42	
            'EventsSupervisionReports	      915	43	
            'EventsInactivity	              916	44	
            'EventsInactivityReports	      917	45	

            sqlQueryTable = "tblMedicalAlarmV4Events"
            ' Events section: fifteen event bytes, each followed by its own report byte.
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                With SQLRow
                    ' Across the whole block, index = offset − 872: 888 maps to 16, and
                    ' EventsInactivityReports at 917 maps to 45. Each event is at an even offset
                    ' and its report setting is the next byte.
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsActivate", 888, 16, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsActivateReports", 889, 17, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsHelpAlarm", 890, 18, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsHelpAlarmReports", 891, 19, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsCallAlarm", 892, 20, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsCallAlarmReports", 893, 21, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsAutoExclude", 894, 22, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsAutoExcludeReports", 895, 23, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsTrouble", 896, 24, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsTroubleReports", 897, 25, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsLowBattery", 898, 26, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsLowBatteryReports", 899, 27, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsMainsFail", 900, 28, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsMainsFailReports", 901, 29, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsLineFail", 902, 30, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsLineFailReports", 903, 31, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsPortFail", 904, 32, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsPortFailReports", 905, 33, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsPreAlarm", 906, 34, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsPreAlarmReports", 907, 35, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsExitDelay", 908, 36, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsExitDelayReports", 909, 37, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsArm", 910, 38, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsArmReports", 911, 39, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsPhoneReportFail", 912, 40, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsPhoneReportFailReports", 913, 41, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsSupervision", 914, 42, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsSupervisionReports", 915, 43, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsInactivity", 916, 44, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("EventsInactivityReports", 917, 45, SQLRow)

                End With

                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If

            '---------------------------------------------------------------------------------------------------------

            'tblMedicalAlarmV4Preferences
            'Setting	                                      Offset	Index
            'PreferencesUnitButtons	                          644	    70	
            'PreferencesUnitButtonsChannel	                  645	    71	
            'PreferencesExitTime	                            646	    72	
            'PreferencesPreAlarmTime	                        647	    73	
            'PreferencesSupervision	                          649	    74	
            'PreferencesInactivityTimer	                      650	    75	
            'PreferencesPhonePriority	                        651	    77	
            'PreferencesAnswerCall	                          652	    78	
            'PreferencesPhoneRings	                          657  	79	
            'PreferencesCountryDial	                        658	    80	
            'PreferencesRemoteAccess	                        659	    81	
            'PreferencesLockout	                            648	    82	
            'PreferencesPABXTones	                          656	    83	
            'PreferencesCallbackPendant1	                    653	    84	
            'PreferencesCallbackPendant2	                    653	    85	
            'PreferencesCallbackPendant3	                    653	    86	
            'PreferencesCallbackPendant4	                    653	    87	
            'PreferencesCallbackPendant5	                    653	    88	
            'PreferencesCallbackPendant6	                    653	    89	
            'PreferencesCallbackPendant7	                    653	    90	
            'PreferencesCallbackPendant8	                    653	    91	
            'PreferencesCallbackDevice1	                    654	    92	
            'PreferencesCallbackDevice2	                    654	    93	
            'PreferencesCallbackDevice3	                    654	    94	
            'PreferencesCallbackDevice4	                    654	    95	
            'PreferencesCallbackDevice5	                    654	    96	
            'PreferencesCallbackDevice6	                    654	    97	
            'PreferencesCallbackDevice7	                    654	    98	
            'PreferencesCallbackDevice8	                    654	    99	
            'PreferencesCallbackInput1	                    655	    100	
            'PreferencesCallbackInput2	                    655	    101	
            'PreferencesCallbackInput3	                    655	    102	
            'PreferencesCallbackInput4	                    655	    103	
            'PreferencesCallbackMainUnit	                  655	    104	
            'PreferencesRS232BaudRate      byte(1)	          660	105         

            sqlQueryTable = "tblMedicalAlarmV4Preferences"
            ' Preferences section: single bytes from 644 to 660 and three bitfield bytes at 653 to
            ' 655.
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                With SQLRow
                    ' Fragments follow ascending offset, while indexes do not. For example,
                    ' PreferencesLockout at 648 uses index 82, and PreferencesPhonePriority at 651
                    ' uses 77.
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesUnitButtons", 644, 70, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesUnitButtonsChannel", 645, 71, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesExitTime", 646, 72, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesPreAlarmTime", 647, 73, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesLockout", 648, 82, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesSupervision", 649, 74, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesInactivityTimer", 650, 75, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesPhonePriority", 651, 77, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesAnswerCall", 652, 78, SQLRow)

                    ' Byte 653 holds pendants 1 to 8 in bits 0 to 7 (indexes 84 to 91). Byte 654
                    ' holds devices 1 to 8 in the same way (92 to 99). Byte 655 uses only bits 0
                    ' to 4, for inputs 1 to 4 and the main unit (100 to 104); its bits 5 to 7 are
                    ' not read.
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackPendant1", 653, 0, 84, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackPendant2", 653, 1, 85, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackPendant3", 653, 2, 86, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackPendant4", 653, 3, 87, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackPendant5", 653, 4, 88, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackPendant6", 653, 5, 89, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackPendant7", 653, 6, 90, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackPendant8", 653, 7, 91, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackDevice1", 654, 0, 92, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackDevice2", 654, 1, 93, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackDevice3", 654, 2, 94, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackDevice4", 654, 3, 95, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackDevice5", 654, 4, 96, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackDevice6", 654, 5, 97, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackDevice7", 654, 6, 98, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackDevice8", 654, 7, 99, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackInput1", 655, 0, 100, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackInput2", 655, 1, 101, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackInput3", 655, 2, 102, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackInput4", 655, 3, 103, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLBoolean("PreferencesCallbackMainUnit", 655, 4, 104, SQLRow)

                    ' These five bytes at 656 to 660 come after the bitfield bytes, but their
                    ' indexes (83, 79, 80, 81, 105) are scattered.
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesPABXTones", 656, 83, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesPhoneRings", 657, 79, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesCountryDial", 658, 80, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesRemoteAccess", 659, 81, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("PreferencesRS232BaudRate", 660, 105, SQLRow)

                End With

                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If


            '---------------------------------------------------------------------------------------------------------

            ' tblMedicalAlarmV4Radio

            'RadioKey1IDCode String(4)                       412    139
            'RadioKey2IDCode String(4)                       416    140
            'RadioKey3IDCode String(4)                       420    141
            'RadioKey4IDCode String(4)                       424    142
            'RadioKey5IDCode String(4)                       428    143
            'RadioKey6IDCode String(4)                       432    144
            'RadioKey7IDCode String(4)                       436    145
            'RadioKey8IDCode String(4)                       440    146
            'RadioDetector1IDCode String(4)                  444    163
            'RadioDetector2IDCode String(4)                  448    164
            'RadioDetector3IDCode String(4)                  452    165
            'RadioDetector4IDCode String(4)                  456    166
            'RadioDetector5IDCode String(4)                  460    167
            'RadioDetector6IDCode String(4)                  464    168
            'RadioDetector7IDCode String(4)                  468    169
            'RadioDetector8IDCode String(4)                  472    170
            'RadioKey1Type byte(1)                           476    155
            'RadioKey2Type byte(1)                           477    156
            'RadioKey3Type byte(1)                           478    157
            'RadioKey4Type byte(1)                           479    158
            'RadioKey5Type byte(1)                           480    159
            'RadioKey6Type byte(1)                           481    160
            'RadioKey7Type byte(1)                           482    161
            'RadioKey8Type byte(1)                           483    162
            'RadioDetector1Type byte(1)                      484    179
            'RadioDetector2Type byte(1)                      485    180
            'RadioDetector3Type byte(1)                      486    181
            'RadioDetector4Type byte(1)                      487    182
            'RadioDetector5Type byte(1)                      488    183
            'RadioDetector6Type byte(1)                      489    184
            'RadioDetector7Type byte(1)                      490    185
            'RadioDetector8Type byte(1)                      491    186
            'RadioKey1Option byte(1)                         492    147
            'RadioKey2Option byte(1)                         493    148
            'RadioKey3Option byte(1)                         494    149
            'RadioKey4Option byte(1)                         495    150
            'RadioKey5Option byte(1)                         496    151
            'RadioKey6Option byte(1)                         497    152
            'RadioKey7Option byte(1)                         498    153
            'RadioKey8Option byte(1)                         499    154
            'RadioDetector1Option byte(1)                    500    171
            'RadioDetector2Option byte(1)                    501    172
            'RadioDetector3Option byte(1)                    502    173
            'RadioDetector4Option byte(1)                    503    174
            'RadioDetector5Option byte(1)                    504    175
            'RadioDetector6Option byte(1)                    505    176
            'RadioDetector7Option byte(1)                    506    177
            'RadioDetector8Option byte(1)                    507    178

            sqlQueryTable = "tblMedicalAlarmV4Radio"
            ' Radio section: eight keys and eight detectors, each with an ID code, a type byte and
            ' an option byte.
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                ' Each pass adds six fragments, for key i and detector i, so 48 fragments make up
                ' the SET clause. The ID fragments are built by hand because the decoded hex
                ' string is reshaped before comparison.
                For i = 1 To 8


                    With SQLRow
                        'I redid All the next code compacting them into 2 lines because they were the same basically
                        KeyValue = "RadioKey" & i & "IDCode"
                        ' Key i's ID is the four bytes at 412 + 4(i − 1), turned into a hex
                        ' string. For i = 3 that is bytes 420 to 423, compared under index 141.
                        KeyString = getHexString(ProductData, 412 + ((i - 1) * 4), 4)
                        ' The eight-zero check runs on the full string before any truncation. When
                        ' it matches, an empty string is stored. Otherwise, for a model where
                        ' IsTwoWay is False, only the first four characters are kept.
                        If KeyString = "00000000" Then
                            KeyString = ""
                        ElseIf Not IsTwoWay(CustomerProductDetails.ProductModel) Then
                            KeyString = KeyString.Substring(0, 4)
                        End If
                        ' CheckString receives the reshaped ID, the stored column value and index
                        ' 139 + i − 1, which covers 139 to 146 for keys 1 to 8.
                        SQLQuery += KeyValue & " = '" & CheckString(KeyString, CStr(SQLRow.Item(KeyValue)), 139 + i - 1) & "', "

                        KeyValue = "RadioDetector" & i & "IDCode"
                        ' Detector IDs use the same 4-byte stride starting at 444, with indexes
                        ' 163 to 170. The zero and model rules are the same as for keys.
                        KeyString = getHexString(ProductData, 444 + ((i - 1) * 4), 4)
                        If KeyString = "00000000" Then
                            KeyString = ""
                        ElseIf Not IsTwoWay(CustomerProductDetails.ProductModel) Then
                            KeyString = KeyString.Substring(0, 4)
                        End If
                        SQLQuery += KeyValue & " = '" & CheckString(KeyString, CStr(SQLRow.Item(KeyValue)), 163 + i - 1) & "', "


                        ' Type and option bytes form four 8-byte blocks, one byte per device: key
                        ' types at 476, detector types at 484, key options at 492, detector
                        ' options at 500. For i = 8 the offsets are 483, 491, 499, 507, with
                        ' indexes 162, 186, 154, 178.
                        SQLQuery += oSQLEncoder.getNewSQLByte("RadioKey" & i & "Type", 476 + i - 1, 155 + i - 1, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("RadioDetector" & i & "Type", 484 + i - 1, 179 + i - 1, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("RadioKey" & i & "Option", 492 + i - 1, 147 + i - 1, SQLRow)
                        SQLQuery += oSQLEncoder.getNewSQLByte("RadioDetector" & i & "Option", 500 + i - 1, 171 + i - 1, SQLRow)

                    End With

                Next

                ' The last fragment before this strip is detector 8's option, so the ", " removed
                ' is that fragment's.
                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If

            '---------------------------------------------------------------------------------------------------------------
            ' tblMedicalAlarmV4DaylightSaving

            'DaylightSavingBeginOrdinal Byte(1)                     918     10
            'DaylightSavingBeginMonth   Byte(1)                     920     12
            'DaylightSavingBeginDay     Byte(1)                     919     11
            'DaylightSavingEndOrdinal   Byte(1)                     921     13
            'DaylightSavingEndMonth     Byte(1)                     923     15
            'DaylightSavingEndDay       Byte(1)                     922     14


            sqlQueryTable = "tblMedicalAlarmV4DaylightSaving"
            ' DaylightSaving section: a begin triple at 918 to 920 and an end triple at 921 to
            ' 923, each holding ordinal, day and month. Indexes 10 to 15 follow the same order.
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                With SQLRow
                    SQLQuery += oSQLEncoder.getNewSQLByte("DaylightSavingBeginOrdinal", 918, 10, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("DaylightSavingEndOrdinal", 921, 13, SQLRow)
                    'Special Case
                    SQLQuery += oSQLEncoder.getNewSQLByte("DaylightSavingBeginMonth", 1, 920, 12, SQLRow)
                    ' Like the begin-month line above, this call passes an extra leading argument
                    ' of 1 before the offset, so both month columns use a different getNewSQLByte
                    ' overload from every other byte field in this file.
                    SQLQuery += oSQLEncoder.getNewSQLByte("DaylightSavingEndMonth", 1, 923, 15, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("DaylightSavingBeginDay", 919, 11, SQLRow)
                    SQLQuery += oSQLEncoder.getNewSQLByte("DaylightSavingEndDay", 922, 14, SQLRow)
                End With

                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If

            '-----------------------------------------------------------------------------------------------------------------

            If ExecuteSQLUpdateStatement(SQLList) = False Then
                ' A failed batch update raises the same flag as a missing row, so the message
                ' shown afterwards does not say which of the two happened.
                bNoData = True
            End If

            If bNoData Then
                ' Shown at most once per upload, however many sections were skipped.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If

        Catch ex As Exception
            ' Any exception raised while decoding or queuing lands here, and the pending
            ' statements are never sent, because execution happens only after every section has
            ' been built.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub

#End Region

#Region "Status Data"

    ''' <summary>
    ''' Writes one UPDATE to tblMedicalAlarmV4Status from fixed offsets in the status buffer. Unlike
    ''' the program-data path, no encoder or CheckString step is involved: each value goes straight
    ''' from the buffer into the SET clause. The SELECT decides whether the UPDATE is queued at all.
    ''' </summary>
    Private Sub DecodeStatusDataV1(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)

        Dim SQLTable As New DataTable
        Dim SQLRow As DataRow
        Dim SQLList As New List(Of String)
        Dim SQLQuery As String
        Dim sqlQueryTable As String
        Dim CustomerID As String

        ' Set when the status row is missing or the update call reports failure; tested once
        ' before returning.
        Dim bNoData As Boolean

        CustomerID = CustomerProductDetails.CustomerID.ToString

        Try

            sqlQueryTable = "tblMedicalAlarmV4Status"
            SQLQuery = "SELECT * from " & sqlQueryTable & " WHERE CustomerID = " & CustomerID

            ' With no status row, nothing is queued. The empty list is still passed to
            ' ExecuteSQLUpdateStatement, and the failure message follows.
            If FillDataTable(SQLTable, SQLQuery) Then
                SQLRow = SQLTable.Rows(0)
                SQLQuery = "UPDATE " & sqlQueryTable & " SET "

                ' Seventeen consecutive 4-byte values are read by getLitteIndianValue32, starting
                ' at 512. The main unit is at 512, keys 1 to 8 at 516 to 544, and detectors 1 to 8
                ' at 548 to 576, so the last value ends at byte 579.
                SQLQuery += "StatusMainUnit = " & getLitteIndianValue32(ProductData, 512).ToString & ", "

                SQLQuery += "StatusRadioKey1 = " & getLitteIndianValue32(ProductData, 516).ToString & ", "
                SQLQuery += "StatusRadioKey2 = " & getLitteIndianValue32(ProductData, 520).ToString & ", "
                SQLQuery += "StatusRadioKey3 = " & getLitteIndianValue32(ProductData, 524).ToString & ", "
                SQLQuery += "StatusRadioKey4 = " & getLitteIndianValue32(ProductData, 528).ToString & ", "
                SQLQuery += "StatusRadioKey5 = " & getLitteIndianValue32(ProductData, 532).ToString & ", "
                SQLQuery += "StatusRadioKey6 = " & getLitteIndianValue32(ProductData, 536).ToString & ", "
                SQLQuery += "StatusRadioKey7 = " & getLitteIndianValue32(ProductData, 540).ToString & ", "
                SQLQuery += "StatusRadioKey8 = " & getLitteIndianValue32(ProductData, 544).ToString & ", "
                SQLQuery += "StatusRadioDetector1 = " & getLitteIndianValue32(ProductData, 548).ToString & ", "
                SQLQuery += "StatusRadioDetector2 = " & getLitteIndianValue32(ProductData, 552).ToString & ", "
                SQLQuery += "StatusRadioDetector3 = " & getLitteIndianValue32(ProductData, 556).ToString & ", "
                SQLQuery += "StatusRadioDetector4 = " & getLitteIndianValue32(ProductData, 560).ToString & ", "
                SQLQuery += "StatusRadioDetector5 = " & getLitteIndianValue32(ProductData, 564).ToString & ", "
                SQLQuery += "StatusRadioDetector6 = " & getLitteIndianValue32(ProductData, 568).ToString & ", "
                SQLQuery += "StatusRadioDetector7 = " & getLitteIndianValue32(ProductData, 572).ToString & ", "
                SQLQuery += "StatusRadioDetector8 = " & getLitteIndianValue32(ProductData, 576).ToString & ", "

                ' Bits 0 and 1 of byte 596 are written as a number from 0 to 3. Bit 2 is the
                ' separate alarm flag on the next line.
                SQLQuery += "StatusArmed = " & (ProductData(596) And 3).ToString & ", "

                ' Boolean.ToString writes the text True or False into the statement, unquoted, for
                ' this column and the other flag columns below.
                SQLQuery += "StatusAlarm = " & ((ProductData(596) And 4) <> 0).ToString & ", "

                SQLQuery += "StatusMainsFailReported = " & ((ProductData(597) And 1) <> 0).ToString & ", "
                ' For byte 597 = 42 (binary 00101010): bit 0 is clear, so MainsFailReported is
                ' False. 42 And 14 = 10, and 10 / 2 = 5 mains-fail minutes. 42 And 48 = 32, and 32
                ' / 16 = 2 line-fail minutes. Bits 6 and 7 are clear, so both fail flags are
                ' False. The / operator returns a Double, but these masks always divide evenly.
                SQLQuery += "StatusMainsFailMinutes = " & ((ProductData(597) And 14) / 2).ToString & ", "
                SQLQuery += "StatusLineFailMinutes = " & ((ProductData(597) And 48) / 16).ToString & ", "
                SQLQuery += "StatusPortFail = " & ((ProductData(597) And 64) <> 0).ToString & ", "
                SQLQuery += "StatusBatteryFail = " & ((ProductData(597) And 128) <> 0).ToString & ", "

                ' Outputs 1 to 3 are bits 0 to 2 of byte 601; the other bits of that byte are not
                ' read.
                SQLQuery += "StatusOutput1 = " & ((ProductData(601) And 1) <> 0).ToString & ", "
                SQLQuery += "StatusOutput2 = " & ((ProductData(601) And 2) <> 0).ToString & ", "
                SQLQuery += "StatusOutput3 = " & ((ProductData(601) And 4) <> 0).ToString & ", "

                ' Removes the ", " left after StatusOutput3 before the WHERE clause is added.
                SQLQuery = SQLQuery.Remove(SQLQuery.Length - 2) + " WHERE CustomerID = " & CustomerID
                SQLList.Add(SQLQuery)
            Else
                bNoData = True
            End If

            ' Only one statement is ever queued here, but it goes through the same list-based call
            ' as the program-data path.
            If ExecuteSQLUpdateStatement(SQLList) = False Then
                bNoData = True
            End If

            If bNoData Then
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If

        Catch ex As Exception
            ' Any exception, such as an offset past the end of a short buffer, is shown here and
            ' nothing is written.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

        End Try

    End Sub

#End Region

#Region "Event History Data"


    ' Data Message
    ' ProductSer number in Zenritro format (3 Bytes)
    ' EventHistoryData
    '   Total number of events in event history (long)
    '   EventHistory(EventHistoryMaxNumber)
    '     EventHistoryType (1 byte)
    '     EventHistoryIdentity (1 byte)
    '     EventHistoryState (1 byte)

    Private Sub DecodeEventHistoryDataV21Polled(ByVal CustomerProductDetails As clsCustomer, ByVal EventsList As List(Of Byte()))

        ' Replaces the customer's event history: an unconditional DELETE of every history row for
        ' this CustomerID, then one INSERT per entry in EventsList. When the list is empty, the
        ' table is simply left cleared for this customer. There is no Try block, so exceptions
        ' reach the caller, possibly after the DELETE has already run.
        Dim CustomerID As String
        Dim SQLList As List(Of String)
        Dim SQLQuery As String
        Dim currentNumber As Integer
        Dim e As Byte()

        CustomerID = CustomerProductDetails.CustomerID.ToString

        'Clear the event history table for this product
        ExecuteSQLStatement("DELETE from tblMedicalAlarmV4EventHistory WHERE CustomerID = " & CustomerID)

        'Insert the latest stored event history - most recent to oldest
        If EventsList.Count > 0 Then
            ' The inserts are gathered first and sent together after the loop.
            SQLList = New List(Of String)
            ' Each array must have at least three bytes: e(0) is stored as EventHistoryType, e(1)
            ' as EventHistoryIdentity and e(2) as EventHistoryArea. Any extra bytes are ignored,
            ' and a shorter array throws an IndexOutOfRangeException.
            For Each e In EventsList
                ' currentNumber starts at the Integer default of 0 and is incremented before use.
                ' The first list entry is therefore numbered 1 and the last is numbered
                ' EventsList.Count, in list order.
                currentNumber += 1
                ' All five values are numeric and written unquoted. The byte values are written as
                ' decimal text, so a byte of 255 appears as 255.
                SQLQuery = "INSERT INTO tblMedicalAlarmV4EventHistory (CustomerID, EventHistoryNumber, EventHistoryType, EventHistoryIdentity, EventHistoryArea) VALUES (" & CustomerID & ", " & currentNumber.ToString & ", " & e(0).ToString & ", " & e(1).ToString & ", " & e(2).ToString & ")"
                SQLList.Add(SQLQuery)
            Next

            ' Runs every queued INSERT in one call, only after the whole list has been turned into
            ' statements.
            ExecuteSQLStatements(SQLList)
        End If

    End Sub

#End Region


#End Region

End Class
