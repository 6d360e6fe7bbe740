' Nested enums give byte addresses for a medical alarm unit's configuration memory, one enum per
' memory layout, plus a separate map of status addresses. Each member's value is the address of
' the first byte of a field, so code that reads or writes a field picks the enum that matches the
' unit and then uses the same member name. The three full layouts share their first fields, and
' their later fields shift by a fixed amount. MemoryMapCellularV24 only adds a few report
' addresses that fit into the V19 layout. MemoryMapEventsV1 is a separate status address space
' with its own values.
Partial Public Class clsMedicalAlarmV4
	Implements ILorroTix

#Region "Enums"

    ''' <summary>
    ''' Layout without server fields: the radio ID codes start at 0xFC, right after the phone slots.
    ''' The other two full maps insert four server entries there, so every later group here sits
    ''' 0xA0 (160) bytes lower than in MemoryMapCellularV17. For example, Input1 is 0x19C here and
    ''' 0x23C there.
    ''' </summary>
    Public Enum MemoryMapV10
        ''' <summary>
        ''' The account number sits 12 bytes below PhoneNumber1. This value and PhoneNumber1 to
        ''' PhoneNumber6 are identical in all three full maps, so code that touches only these
        ''' fields gets the same address whichever map it uses.
        ''' </summary>
        ClientAccountNumber = &H3C '60
        ''' <summary>
        ''' The phone slots are 0x1E (30) bytes apart. The six slots cover 180 bytes, 0x48 to 0xFB,
        ''' and the next field starts at 0xFC with nothing in between.
        ''' </summary>
        PhoneNumber1 = &H48 '72
        PhoneNumber2 = &H66 '102
        PhoneNumber3 = &H84 '132
        PhoneNumber4 = &HA2 '162
        PhoneNumber5 = &HC0 '192
        PhoneNumber6 = &HDE '222
        ''' <summary>
        ''' Radio ID codes are two bytes each: key n is at 0xFC + 2(n-1), and detector n follows the
        ''' eight keys at 0x10C + 2(n-1). For example, RadioKey8IDCode = 0xFC + 14 = 0x10A.
        ''' </summary>
        RadioKey1IDCode = &HFC '252
        RadioKey2IDCode = &HFE '254
        RadioKey3IDCode = &H100
        RadioKey4IDCode = &H102
        RadioKey5IDCode = &H104
        RadioKey6IDCode = &H106
        RadioKey7IDCode = &H108
        RadioKey8IDCode = &H10A
        RadioDetector1IDCode = &H10C
        RadioDetector2IDCode = &H10E
        RadioDetector3IDCode = &H110
        RadioDetector4IDCode = &H112
        RadioDetector5IDCode = &H114
        RadioDetector6IDCode = &H116
        RadioDetector7IDCode = &H118
        RadioDetector8IDCode = &H11A
        ''' <summary>
        ''' Type bytes are one byte per device, eight keys and then eight detectors, so 16 bytes
        ''' from 0x11C to 0x12B. The option bytes below use the same order in the next 16 bytes.
        ''' </summary>
        RadioKey1Type = &H11C
        RadioKey2Type = &H11D
        RadioKey3Type = &H11E
        RadioKey4Type = &H11F
        RadioKey5Type = &H120
        RadioKey6Type = &H121
        RadioKey7Type = &H122
        RadioKey8Type = &H123
        RadioDetector1Type = &H124
        RadioDetector2Type = &H125
        RadioDetector3Type = &H126
        RadioDetector4Type = &H127
        RadioDetector5Type = &H128
        RadioDetector6Type = &H129
        RadioDetector7Type = &H12A
        RadioDetector8Type = &H12B
        RadioKey1Option = &H12C
        RadioKey2Option = &H12D
        RadioKey3Option = &H12E
        RadioKey4Option = &H12F
        RadioKey5Option = &H130
        RadioKey6Option = &H131
        RadioKey7Option = &H132
        RadioKey8Option = &H133
        RadioDetector1Option = &H134
        RadioDetector2Option = &H135
        RadioDetector3Option = &H136
        RadioDetector4Option = &H137
        RadioDetector5Option = &H138
        RadioDetector6Option = &H139
        RadioDetector7Option = &H13A
        RadioDetector8Option = &H13B
        ''' <summary>
        ''' No member names the bytes between RadioDetector8Option (0x13B) and Input1. The four
        ''' inputs are one byte each.
        ''' </summary>
        Input1 = &H19C
        Input2 = &H19D
        Input3 = &H19E
        Input4 = &H19F
        ''' <summary>
        ''' Each output has three consecutive bytes for event, identity and function. The radio
        ''' output is a fourth group of the same shape, so output n starts at 0x1B0 + 3(n-1).
        ''' </summary>
        Output1Event = &H1B0
        Output1Identity = &H1B1
        Output1Function = &H1B2
        Output2Event = &H1B3
        Output2Identity = &H1B4
        Output2Function = &H1B5
        Output3Event = &H1B6
        Output3Identity = &H1B7
        Output3Function = &H1B8
        OutputRadioEvent = &H1B9
        OutputRadioIdentity = &H1BA
        OutputRadioFunction = &H1BB
        ''' <summary>
        ''' The preference bytes are one byte each and run contiguously from 0x1C4 to 0x1D4.
        ''' </summary>
        PreferencesUnitButtons = &H1C4
        PreferencesUnitButtonsChannel = &H1C5
        PreferencesExitTime = &H1C6
        PreferencesPreAlarmTime = &H1C7
        PreferencesLockout = &H1C8
        PreferencesSupervision = &H1C9
        PreferencesInactivityTimer = &H1CA
        PreferencesPhonePriority = &H1CB
        PreferencesAnswerCall = &H1CC
        PreferencesCallbackPendants = &H1CD
        PreferencesCallbackDevices = &H1CE
        PreferencesCallbackInputs = &H1CF
        PreferencesPABXTones = &H1D0
        PreferencesPhoneRings = &H1D1
        PreferencesCountryDial = &H1D2
        PreferencesRemoteAccess = &H1D3
        PreferencesRS232BaudRate = &H1D4
        ''' <summary>
        ''' In this map the system group has no report pre-time byte, so SystemReportToneTime comes
        ''' directly after SystemLineOutLevelModem.
        ''' </summary>
        SystemLightDim = &H1D8
        SystemListenPin = &H1D9
        SystemMicrophoneSensitivity = &H1DA
        SystemSpeakerVolume = &H1DB
        SystemLineBalance = &H1DC
        SystemLineInLevel = &H1DD
        SystemLineOutLevel = &H1DE
        SystemLineInLevelDTMF = &H1DF
        SystemLineInLevelTone = &H1E0
        SystemLineInLevelModem = &H1E1
        SystemLineOutLevelDTMF = &H1E2
        SystemLineOutLevelTone = &H1E3
        SystemLineOutLevelModem = &H1E4
        SystemReportToneTime = &H1E5
        SystemReportQuiteTime = &H1E6
        SystemReportBetweenTime = &H1E7
        ''' <summary>
        ''' Scheduled times are three bytes each, in the order day, hour, minute. There are four
        ''' system calls, four test calls and four pill reminders, 36 bytes from 0x1EC to 0x20F, and
        ''' then the repeat and interval bytes. Slot k of a group starts at the group base + 3(k-1).
        ''' </summary>
        TimersSystemCall1Day = &H1EC
        TimersSystemCall1Hour = &H1ED
        TimersSystemCall1Minute = &H1EE
        TimersSystemCall2Day = &H1EF
        TimersSystemCall2Hour = &H1F0
        TimersSystemCall2Minute = &H1F1
        TimersSystemCall3Day = &H1F2
        TimersSystemCall3Hour = &H1F3
        TimersSystemCall3Minute = &H1F4
        TimersSystemCall4Day = &H1F5
        TimersSystemCall4Hour = &H1F6
        TimersSystemCall4Minute = &H1F7
        TimersTestCall1Day = &H1F8
        TimersTestCall1Hour = &H1F9
        TimersTestCall1Minute = &H1FA
        TimersTestCall2Day = &H1FB
        TimersTestCall2Hour = &H1FC
        TimersTestCall2Minute = &H1FD
        TimersTestCall3Day = &H1FE
        TimersTestCall3Hour = &H1FF
        TimersTestCall3Minute = &H200
        TimersTestCall4Day = &H201
        TimersTestCall4Hour = &H202
        TimersTestCall4Minute = &H203
        TimersPillReminder1Day = &H204
        TimersPillReminder1Hour = &H205
        TimersPillReminder1Minute = &H206
        TimersPillReminder2Day = &H207
        TimersPillReminder2Hour = &H208
        TimersPillReminder2Minute = &H209
        TimersPillReminder3Day = &H20A
        TimersPillReminder3Hour = &H20B
        TimersPillReminder3Minute = &H20C
        TimersPillReminder4Day = &H20D
        TimersPillReminder4Hour = &H20E
        TimersPillReminder4Minute = &H20F
        TimersSystemRepeat = &H210
        TimersSystemInterval = &H211
        ''' <summary>
        ''' The report group starts with two hour windows, primary then secondary. In this map there
        ''' is no report mode byte, so ReportManualTest follows at 0x228.
        ''' </summary>
        ReportPrimaryPhoneStartHour = &H224
        ReportPrimaryPhoneStopHour = &H225
        ReportSecondaryPhoneStartHour = &H226
        ReportSecondaryPhoneStopHour = &H227
        ReportManualTest = &H228
        ReportAutoTest = &H229
        ReportMainsFailDelay = &H22A
        ReportMainsFailRepeat = &H22B
        ReportLowBatteryMainUnit = &H22C
        ReportLowBatteryDetectors = &H22D
        ''' <summary>
        ''' The melody slots are 0x20 (32) bytes apart, each starting with a tempo byte followed by
        ''' the tune. For example, MelodyDoorbell3Tempo = 0x238 + 2×0x20 = 0x278.
        ''' </summary>
        MelodyDoorbell1Tempo = &H238
        MelodyDoorbell1Tune = &H239
        MelodyDoorbell2Tempo = &H258
        MelodyDoorbell2Tune = &H259
        MelodyDoorbell3Tempo = &H278
        MelodyDoorbell3Tune = &H279
        MelodyRingTempo = &H298
        MelodyRingTune = &H299
        ''' <summary>
        ''' There are fifteen event pairs, each an event byte followed by its reports byte, 30 bytes
        ''' from 0x2B8 to 0x2D5. The daylight saving bytes follow with no gap.
        ''' </summary>
        EventsActivate = &H2B8
        EventsActivateReports = &H2B9
        EventsHelp = &H2BA
        EventsHelpReports = &H2BB
        EventsAlarmCall = &H2BC
        EventsAlarmCallReports = &H2BD
        EventsAutoExclude = &H2BE
        EventsAutoExcludeReports = &H2BF
        EventsTamperActivate = &H2C0
        EventsTamperActivateReports = &H2C1
        EventsBatteryLow = &H2C2
        EventsBatteryLowReports = &H2C3
        EventsMainsFail = &H2C4
        EventsMainsFailReports = &H2C5
        EventsLineFail = &H2C6
        EventsLineFailReports = &H2C7
        EventsADSLFail = &H2C8
        EventsADSLFailReports = &H2C9
        EventsPreAlarm = &H2CA
        EventsPreAlarmReports = &H2CB
        EventsExitDelay = &H2CC
        EventsExitDelayReports = &H2CD
        EventsArm = &H2CE
        EventsArmReports = &H2CF
        EventsPhoneReportFail = &H2D0
        EventsPhoneReportFailReports = &H2D1
        EventsSupervision = &H2D2
        EventsSupervisionReports = &H2D3
        EventsInactivity = &H2D4
        EventsInactivityReports = &H2D5
        ''' <summary>
        ''' Each transition is given by three bytes, in the order ordinal, day, month. The begin
        ''' bytes come first and the end bytes follow.
        ''' </summary>
        DaylightSavingBeginOrdinal = &H2D6
        DaylightSavingBeginDay = &H2D7
        DaylightSavingBeginMonth = &H2D8
        DaylightSavingEndOrdinal = &H2D9
        DaylightSavingEndDay = &H2DA
        DaylightSavingEndMonth = &H2DB
        ''' <summary>
        ''' This has the same value as DaylightSavingEndMonth, so it is the inclusive last address
        ''' of the non-cellular block. A loop that treats it as an exclusive bound would leave out
        ''' the end month byte. Because two names share the value, Enum.GetName or ToString on 0x2DB
        ''' may return either name.
        ''' </summary>
        FinalAddressStandardMedi = &H2DB

        ''' <summary>
        ''' The cellular block starts 0x0E bytes after FinalAddressStandardMedi, and this map has no
        ''' APN or poll-time field.
        ''' </summary>
        CellularMode = &H2EA
        CellularInLevel = &H2EB
        CellularInAttenuation = &H2EC
        CellularOutLevel = &H2ED
        CellularOutAttenuation = &H2EE
        CellularSidetoneGain = &H2EF
        CellularNetworkAMR = &H2F0
        CellularNetworkRate = &H2F1
        ''' <summary>
        ''' This equals CellularNetworkRate, the inclusive last address of the cellular block, so it
        ''' has the same aliasing caveat as FinalAddressStandardMedi.
        ''' </summary>
        FinalAddressCellularMedi = &H2F1
    End Enum

    ''' <summary>
    ''' Layout with four server entries inserted after the phone slots. Most fields after them sit
    ''' 0xA0 higher than in MemoryMapV10. One extra system byte and one extra report byte shift a
    ''' few fields by one more byte within their groups. The APN and poll-time fields are added
    ''' before the cellular block.
    ''' </summary>
    Public Enum MemoryMapCellularV17
        ClientAccountNumber = &H3C '60
        PhoneNumber1 = &H48 '72       '30 Bytes = 60 Digits
        PhoneNumber2 = &H66 '102
        PhoneNumber3 = &H84 '132
        PhoneNumber4 = &HA2 '162
        PhoneNumber5 = &HC0 '192
        PhoneNumber6 = &HDE '222
        ''' <summary>
        ''' Each server entry is 40 (0x28) bytes: a 35-byte URL, then the 4-byte port at URL + 0x23,
        ''' then one byte that no member names. For example, port 8080 (0x1F90) stored most
        ''' significant byte first is 00 00 1F 90. The four entries take up 0xFC to 0x19B.
        ''' </summary>
        Server1URL = &HFC '252 '35 Bytes
        Server1PortNumber = &H11F '287 '4 Bytes most left significant
        Server2URL = &H124 '292 '35 Bytes
        Server2PortNumber = &H147 '327 '4 Bytes most left significant
        Server3URL = &H14C '332 '35 Bytes
        Server3PortNumber = &H16F '367 '4 Bytes most left significant
        Server4URL = &H174 '372 '35 Bytes
        Server4PortNumber = &H197 '407 '4 Bytes most left significant
        ''' <summary>
        ''' The ID codes are two bytes each here, 32 bytes from 0x19C to 0x1BB. Key n is at 0x19C +
        ''' 2(n-1) and detector n is at 0x1AC + 2(n-1).
        ''' </summary>
        RadioKey1IDCode = &H19C '412 '2Bytes Two Byte Code 
        RadioKey2IDCode = &H19E '414
        RadioKey3IDCode = &H1A0 '416
        RadioKey4IDCode = &H1A2 '418
        RadioKey5IDCode = &H1A4 '420
        RadioKey6IDCode = &H1A6 '422
        RadioKey7IDCode = &H1A8 '424
        RadioKey8IDCode = &H1AA '426
        RadioDetector1IDCode = &H1AC '428
        RadioDetector2IDCode = &H1AE '430
        RadioDetector3IDCode = &H1B0 '432
        RadioDetector4IDCode = &H1B2 '434
        RadioDetector5IDCode = &H1B4 '436
        RadioDetector6IDCode = &H1B6 '438
        RadioDetector7IDCode = &H1B8 '440
        RadioDetector8IDCode = &H1BA '442
        RadioKey1Type = &H1BC '444
        RadioKey2Type = &H1BD '445
        RadioKey3Type = &H1BE '446
        RadioKey4Type = &H1BF '447
        RadioKey5Type = &H1C0 '448
        RadioKey6Type = &H1C1 '449
        RadioKey7Type = &H1C2 '450
        RadioKey8Type = &H1C3 '451
        RadioDetector1Type = &H1C4 '452
        RadioDetector2Type = &H1C5 '453
        RadioDetector3Type = &H1C6 '454
        RadioDetector4Type = &H1C7 '455
        RadioDetector5Type = &H1C8 '456
        RadioDetector6Type = &H1C9 '457
        RadioDetector7Type = &H1CA '458
        RadioDetector8Type = &H1CB '459
        RadioKey1Option = &H1CC '460
        RadioKey2Option = &H1CD '461
        RadioKey3Option = &H1CE '462
        RadioKey4Option = &H1CF '463
        RadioKey5Option = &H1D0 '464
        RadioKey6Option = &H1D1 '465
        RadioKey7Option = &H1D2 '466
        RadioKey8Option = &H1D3 '467
        RadioDetector1Option = &H1D4 '468
        RadioDetector2Option = &H1D5 '469
        RadioDetector3Option = &H1D6 '470
        RadioDetector4Option = &H1D7 '471
        RadioDetector5Option = &H1D8 '472
        RadioDetector6Option = &H1D9 '473
        RadioDetector7Option = &H1DA '474
        RadioDetector8Option = &H1DB '475
        ''' <summary>
        ''' 0x19C + 0xA0 = 0x23C, so the inputs keep the same 0xA0 offset from MemoryMapV10 as the
        ''' radio fields above them.
        ''' </summary>
        Input1 = &H23C '572
        Input2 = &H23D '573
        Input3 = &H23E '574
        Input4 = &H23F '575
        Output1Event = &H250 '592
        Output1Identity = &H251 '593
        Output1Function = &H252 '594
        Output2Event = &H253 '595
        Output2Identity = &H254 '596
        Output2Function = &H255 '597
        Output3Event = &H256 '598
        Output3Identity = &H257 '599
        Output3Function = &H258 '600
        OutputRadioEvent = &H259 '601
        OutputRadioIdentity = &H25A '602
        OutputRadioFunction = &H25B '603
        ''' <summary>
        ''' These three share values with the OutputRadio names above, so both names refer to the
        ''' same bytes. Reverse lookup by value may return either name.
        ''' </summary>
        RadioEvent = &H259 '601
        RadioIdentity = &H25A '602
        RadioSpare = &H25B '603

        PreferencesUnitButtons = &H264 '612
        PreferencesUnitButtonsChannel = &H265 '613
        PreferencesExitTime = &H266 '614
        PreferencesPreAlarmTime = &H267 '615
        PreferencesLockout = &H268 '616
        PreferencesSupervision = &H269 '617
        PreferencesInactivityTimer = &H26A '618
        PreferencesPhonePriority = &H26B '619
        PreferencesAnswerCall = &H26C '620
        PreferencesCallbackPendants = &H26D '621
        PreferencesCallbackDevices = &H26E '622
        PreferencesCallbackInputs = &H26F '623
        PreferencesPABXTones = &H270 '624
        PreferencesPhoneRings = &H271 '625
        PreferencesCountryDial = &H272 '626
        PreferencesRemoteAccess = &H273 '627
        PreferencesRS232BaudRate = &H274 '628

        ''' <summary>
        ''' SystemLightDim to SystemLineOutLevelModem keep the 0xA0 offset. Inserting
        ''' SystemReportPreTime at 0x285 pushes the tone, quiet and between times one byte higher
        ''' than 0x1E5 + 0xA0. The repeater byte is then placed at 0x289 within the same group, and
        ''' the timers still start at 0x28C.
        ''' </summary>
        SystemLightDim = &H278 '632
        SystemListenPin = &H279 '633
        SystemMicrophoneSensitivity = &H27A '634
        SystemSpeakerVolume = &H27B '635
        SystemLineBalance = &H27C '636
        SystemLineInLevel = &H27D '637
        SystemLineOutLevel = &H27E '638
        SystemLineInLevelDTMF = &H27F '639
        SystemLineInLevelTone = &H280 '640
        SystemLineInLevelModem = &H281 '641
        SystemLineOutLevelDTMF = &H282 '642
        SystemLineOutLevelTone = &H283 '643
        SystemLineOutLevelModem = &H284 '644
        SystemReportPreTime = &H285 '645
        SystemReportToneTime = &H286 '646
        SystemReportQuiteTime = &H287 '647
        SystemReportBetweenTime = &H288 '648
        SystemRadioRepeater = &H289 '649

        TimersSystemCall1Day = &H28C '652
        TimersSystemCall1Hour = &H28D '653
        TimersSystemCall1Minute = &H28E '654
        TimersSystemCall2Day = &H28F '655
        TimersSystemCall2Hour = &H290 '656
        TimersSystemCall2Minute = &H291 '657
        TimersSystemCall3Day = &H292 '658
        TimersSystemCall3Hour = &H293 '659
        TimersSystemCall3Minute = &H294 '660
        TimersSystemCall4Day = &H295 '661
        TimersSystemCall4Hour = &H296 '662
        TimersSystemCall4Minute = &H297 '663
        TimersTestCall1Day = &H298 '664
        TimersTestCall1Hour = &H299 '665
        TimersTestCall1Minute = &H29A '666
        TimersTestCall2Day = &H29B '667
        TimersTestCall2Hour = &H29C '668
        TimersTestCall2Minute = &H29D '669
        TimersTestCall3Day = &H29E '670
        TimersTestCall3Hour = &H29F '671
        TimersTestCall3Minute = &H2A0 '672
        TimersTestCall4Day = &H2A1 '673
        TimersTestCall4Hour = &H2A2 '674
        TimersTestCall4Minute = &H2A3 '675
        TimersPillReminder1Day = &H2A4 '676
        TimersPillReminder1Hour = &H2A5 '677
        TimersPillReminder1Minute = &H2A6 '678
        TimersPillReminder2Day = &H2A7 '679
        TimersPillReminder2Hour = &H2A8 '680
        TimersPillReminder2Minute = &H2A9 '681
        TimersPillReminder3Day = &H2AA '682
        TimersPillReminder3Hour = &H2AB '683
        TimersPillReminder3Minute = &H2AC '684
        TimersPillReminder4Day = &H2AD '685
        TimersPillReminder4Hour = &H2AE '686
        TimersPillReminder4Minute = &H2AF '687
        TimersSystemRepeat = &H2B0 '688
        TimersSystemInterval = &H2B1 '689

        ''' <summary>
        ''' ReportMode sits at 0x2C8, which is 0x228 + 0xA0, so ReportManualTest and the later
        ''' report bytes are each one byte higher than the MemoryMapV10 value + 0xA0.
        ''' </summary>
        ReportPrimaryPhoneStartHour = &H2C4 '708
        ReportPrimaryPhoneStopHour = &H2C5 '709
        ReportSecondaryPhoneStartHour = &H2C6 '710
        ReportSecondaryPhoneStopHour = &H2C7 '711
        ReportMode = &H2C8 '712
        ReportManualTest = &H2C9 '713
        ReportAutoTest = &H2CA '714
        ReportMainsFailDelay = &H2CB '715
        ReportMainsFailRepeat = &H2CC '716
        ReportLowBatteryMainUnit = &H2CD '717
        ReportLowBatteryDetectors = &H2CE '718


        ''' <summary>
        ''' The melody and event groups return to the plain 0xA0 offset. For example,
        ''' MelodyDoorbell1Tempo = 0x238 + 0xA0 = 0x2D8.
        ''' </summary>
        MelodyDoorbell1Tempo = &H2D8 '728
        MelodyDoorbell1Tune = &H2D9 '729
        MelodyDoorbell2Tempo = &H2F8 '760
        MelodyDoorbell2Tune = &H2F9 '761
        MelodyDoorbell3Tempo = &H318 '792
        MelodyDoorbell3Tune = &H319 '793
        MelodyRingTempo = &H338 '824
        MelodyRingTune = &H339 '825

        EventsActivate = &H358 '856
        EventsActivateReports = &H359 '857
        EventsHelp = &H35A '858
        EventsHelpReports = &H35B '859
        EventsAlarmCall = &H35C '860
        EventsAlarmCallReports = &H35D '861
        EventsAutoExclude = &H35E '862
        EventsAutoExcludeReports = &H35F '863
        EventsTamperActivate = &H360 '864
        EventsTamperActivateReports = &H361 '865
        EventsBatteryLow = &H362 '866
        EventsBatteryLowReports = &H363 '867
        EventsMainsFail = &H364 '868
        EventsMainsFailReports = &H365 '869
        EventsLineFail = &H366 '870
        EventsLineFailReports = &H367 '871
        EventsADSLFail = &H368 '872
        EventsADSLFailReports = &H369 '873
        EventsPreAlarm = &H36A '874
        EventsPreAlarmReports = &H36B '875
        EventsExitDelay = &H36C '876
        EventsExitDelayReports = &H36D '877
        EventsArm = &H36E '878
        EventsArmReports = &H36F '879
        EventsPhoneReportFail = &H370 '880
        EventsPhoneReportFailReports = &H371 '881
        EventsSupervision = &H372 '882
        EventsSupervisionReports = &H373 '883
        EventsInactivity = &H374 '884
        EventsInactivityReports = &H375 '885

        DaylightSavingBeginOrdinal = &H376 '886
        DaylightSavingBeginDay = &H377 '887
        DaylightSavingBeginMonth = &H378 '888
        DaylightSavingEndOrdinal = &H379 '889
        DaylightSavingEndDay = &H37A '890
        DaylightSavingEndMonth = &H37B '891
        ''' <summary>
        ''' Inclusive last address of the non-cellular block, equal to DaylightSavingEndMonth.
        ''' </summary>
        FinalAddressStandardMedi = &H37B '891


        ''' <summary>
        ''' The APN starts 0x0E bytes after FinalAddressStandardMedi and has 20 (0x14) bytes before
        ''' CellularPollTime.
        ''' </summary>
        CellularAPN = &H38A '906

        CellularPollTime = &H39E '926
        CellularMode = &H39F  '927
        CellularInLevel = &H3A0 '928
        CellularInAttenuation = &H3A1 '929
        CellularOutLevel = &H3A2 '930
        CellularOutAttenuation = &H3A3 '931
        CellularSidetoneGain = &H3A4 '932
        CellularNetworkAMR = &H3A5 '933
        CellularNetworkRate = &H3A6 '934

        ''' <summary>
        ''' Inclusive last address of the cellular block, equal to CellularNetworkRate.
        ''' </summary>
        FinalAddressCellularMedi = &H3A6 '934


    End Enum
    ''' <summary>
    ''' Matches MemoryMapCellularV17 up to and including RadioKey1IDCode. The radio ID codes widen
    ''' from two to four bytes, so the 16 codes take 64 bytes instead of 32. Every member from
    ''' RadioKey1Type onward is therefore 0x20 higher than in V17. For example, Input1 is 0x23C in
    ''' V17 and 0x25C here.
    ''' </summary>
    Public Enum MemoryMapCellularV19
        ClientAccountNumber = &H3C '60
        PhoneNumber1 = &H48 '72       '30 Bytes = 60 Digits
        PhoneNumber2 = &H66 '102
        PhoneNumber3 = &H84 '132
        PhoneNumber4 = &HA2 '162
        PhoneNumber5 = &HC0 '192
        PhoneNumber6 = &HDE '222
        Server1URL = &HFC '252 '35 Bytes
        Server1PortNumber = &H11F '287 '4 Bytes most left significant
        Server2URL = &H124 '292 '35 Bytes
        Server2PortNumber = &H147 '327 '4 Bytes most left significant
        Server3URL = &H14C '332 '35 Bytes
        Server3PortNumber = &H16F '367 '4 Bytes most left significant
        Server4URL = &H174 '372 '35 Bytes
        Server4PortNumber = &H197 '407 '4 Bytes most left significant
        ''' <summary>
        ''' Four-byte ID codes: key n is at 0x19C + 4(n-1) and detector n is at 0x1BC + 4(n-1). For
        ''' example, RadioDetector5IDCode = 0x1BC + 16 = 0x1CC (460). The codes end at 0x1DB.
        ''' </summary>
        RadioKey1IDCode = &H19C '412 '4 Bytes
        RadioKey2IDCode = &H1A0 '416
        RadioKey3IDCode = &H1A4 '420
        RadioKey4IDCode = &H1A8 '424
        RadioKey5IDCode = &H1AC '428
        RadioKey6IDCode = &H1B0 '432
        RadioKey7IDCode = &H1B4 '436
        RadioKey8IDCode = &H1B8 '440
        RadioDetector1IDCode = &H1BC '444
        RadioDetector2IDCode = &H1C0 '448
        RadioDetector3IDCode = &H1C4 '452
        RadioDetector4IDCode = &H1C8 '456
        RadioDetector5IDCode = &H1CC '460
        RadioDetector6IDCode = &H1D0 '464
        RadioDetector7IDCode = &H1D4 '468
        RadioDetector8IDCode = &H1D8 '472
        ''' <summary>
        ''' The type and option bytes keep their one-byte layout and start at 0x1DC, right after the
        ''' widened ID codes. Each is 0x20 above its V17 value.
        ''' </summary>
        RadioKey1Type = &H1DC '476
        RadioKey2Type = &H1DD '477
        RadioKey3Type = &H1DE '478
        RadioKey4Type = &H1DF '479
        RadioKey5Type = &H1E0 '480
        RadioKey6Type = &H1E1 '481
        RadioKey7Type = &H1E2 '482
        RadioKey8Type = &H1E3
        RadioDetector1Type = &H1E4 '484
        RadioDetector2Type = &H1E5 '485
        RadioDetector3Type = &H1E6 '486
        RadioDetector4Type = &H1E7 '487
        RadioDetector5Type = &H1E8 '488
        RadioDetector6Type = &H1E9 '489
        RadioDetector7Type = &H1EA
        RadioDetector8Type = &H1EB '491
        RadioKey1Option = &H1EC
        RadioKey2Option = &H1ED '493
        RadioKey3Option = &H1EE '494
        RadioKey4Option = &H1EF '495
        RadioKey5Option = &H1F0 '496
        RadioKey6Option = &H1F1 '497
        RadioKey7Option = &H1F2
        RadioKey8Option = &H1F3 '499
        RadioDetector1Option = &H1F4 '500
        RadioDetector2Option = &H1F5 '501
        RadioDetector3Option = &H1F6
        RadioDetector4Option = &H1F7 '503
        RadioDetector5Option = &H1F8 '504
        RadioDetector6Option = &H1F9
        RadioDetector7Option = &H1FA '506
        RadioDetector8Option = &H1FB '507
        Input1 = &H25C '604
        Input2 = &H25D '605
        Input3 = &H25E '606
        Input4 = &H25F '607
        Output1Event = &H270 '624
        Output1Identity = &H271 '625
        Output1Function = &H272 '626
        Output2Event = &H273 '627
        Output2Identity = &H274 '628
        Output2Function = &H275 '629
        Output3Event = &H276 '630
        Output3Identity = &H277 '631
        Output3Function = &H278 '632
        OutputRadioEvent = &H279 '633
        OutputRadioIdentity = &H27A '634
        OutputRadioFunction = &H27B '635
        ''' <summary>
        ''' These alias the OutputRadio members, as in MemoryMapCellularV17.
        ''' </summary>
        RadioEvent = &H279 '633
        RadioIdentity = &H27A '634
        RadioSpare = &H27B '635

        PreferencesUnitButtons = &H284 '644
        PreferencesUnitButtonsChannel = &H285 '645
        PreferencesExitTime = &H286 '646
        PreferencesPreAlarmTime = &H287 '647
        PreferencesLockout = &H288 '648
        PreferencesSupervision = &H289 '649
        PreferencesInactivityTimer = &H28A '650
        PreferencesPhonePriority = &H28B '651
        PreferencesAnswerCall = &H28C '652
        PreferencesCallbackPendants = &H28D '653
        PreferencesCallbackDevices = &H28E '654
        PreferencesCallbackInputs = &H28F '655
        PreferencesPABXTones = &H290 '656
        PreferencesPhoneRings = &H291 '657
        PreferencesCountryDial = &H292 '658
        PreferencesRemoteAccess = &H293 '659
        PreferencesRS232BaudRate = &H294 '660

        SystemLightDim = &H298 '664
        SystemListenPin = &H299 '665
        SystemMicrophoneSensitivity = &H29A '666
        SystemSpeakerVolume = &H29B '667
        SystemLineBalance = &H29C '668
        SystemLineInLevel = &H29D '669
        SystemLineOutLevel = &H29E '670
        SystemLineInLevelDTMF = &H29F '671
        SystemLineInLevelTone = &H2A0 '672
        SystemLineInLevelModem = &H2A1 '673
        SystemLineOutLevelDTMF = &H2A2 '674
        SystemLineOutLevelTone = &H2A3 '675
        SystemLineOutLevelModem = &H2A4 '676
        ''' <summary>
        ''' The same one-byte insertion as in V17 happens here: the pre-time byte pushes the tone,
        ''' quiet and between times up by one, and SystemRadioRepeater follows at 0x2A9.
        ''' </summary>
        SystemReportPreTime = &H2A5 '677
        SystemReportToneTime = &H2A6 '678
        SystemReportQuiteTime = &H2A7 '679
        SystemReportBetweenTime = &H2A8 '680
        SystemRadioRepeater = &H2A9 '681

        TimersSystemCall1Day = &H2AC '684
        TimersSystemCall1Hour = &H2AD '685
        TimersSystemCall1Minute = &H2AE '686
        TimersSystemCall2Day = &H2AF '687
        TimersSystemCall2Hour = &H2B0 '688
        TimersSystemCall2Minute = &H2B1 '689
        TimersSystemCall3Day = &H2B2 '690
        TimersSystemCall3Hour = &H2B3 '691
        TimersSystemCall3Minute = &H2B4 '692
        TimersSystemCall4Day = &H2B5 '693
        TimersSystemCall4Hour = &H2B6 '694
        TimersSystemCall4Minute = &H2B7 '695
        TimersTestCall1Day = &H2B8 '696
        TimersTestCall1Hour = &H2B9 '697
        TimersTestCall1Minute = &H2BA '698
        TimersTestCall2Day = &H2BB '699
        TimersTestCall2Hour = &H2BC '700
        TimersTestCall2Minute = &H2BD '701
        TimersTestCall3Day = &H2BE '702
        TimersTestCall3Hour = &H2BF '703
        TimersTestCall3Minute = &H2C0 '704
        TimersTestCall4Day = &H2C1 '705
        TimersTestCall4Hour = &H2C2 '706
        TimersTestCall4Minute = &H2C3 '707
        TimersPillReminder1Day = &H2C4 '708
        TimersPillReminder1Hour = &H2C5 '709
        TimersPillReminder1Minute = &H2C6 '710
        TimersPillReminder2Day = &H2C7 '711
        TimersPillReminder2Hour = &H2C8 '712
        TimersPillReminder2Minute = &H2C9 '713
        TimersPillReminder3Day = &H2CA '714
        TimersPillReminder3Hour = &H2CB '715
        TimersPillReminder3Minute = &H2CC '716
        TimersPillReminder4Day = &H2CD '717
        TimersPillReminder4Hour = &H2CE '718
        TimersPillReminder4Minute = &H2CF '719
        TimersSystemRepeat = &H2D0 '720
        TimersSystemInterval = &H2D1 '721

        ''' <summary>
        ''' The report group ends at 0x2EE. The addresses from 0x2EF to 0x2F5 used by
        ''' MemoryMapCellularV24 fall in the space between here and MelodyDoorbell1Tempo at 0x2F8.
        ''' </summary>
        ReportPrimaryPhoneStartHour = &H2E4 '740
        ReportPrimaryPhoneStopHour = &H2E5 '741
        ReportSecondaryPhoneStartHour = &H2E6 '742
        ReportSecondaryPhoneStopHour = &H2E7 '743
        ReportMode = &H2E8 '744
        ReportManualTest = &H2E9 '745
        ReportAutoTest = &H2EA '746
        ReportMainsFailDelay = &H2EB '747
        ReportMainsFailRepeat = &H2EC '748
        ReportLowBatteryMainUnit = &H2ED '749
        ReportLowBatteryDetectors = &H2EE '750


        ''' <summary>
        ''' The melody slots keep the 0x20 spacing, and each is 0x20 above its V17 value.
        ''' </summary>
        MelodyDoorbell1Tempo = &H2F8 '760
        MelodyDoorbell1Tune = &H2F9 '761
        MelodyDoorbell2Tempo = &H318 '792
        MelodyDoorbell2Tune = &H319 '793
        MelodyDoorbell3Tempo = &H338 '824
        MelodyDoorbell3Tune = &H339 '825
        MelodyRingTempo = &H358 '856
        MelodyRingTune = &H359 '857

        EventsActivate = &H378 '888
        EventsActivateReports = &H379 '889
        EventsHelp = &H37A '890
        EventsHelpReports = &H37B '891
        EventsAlarmCall = &H37C '892
        EventsAlarmCallReports = &H37D '893
        EventsAutoExclude = &H37E '894
        EventsAutoExcludeReports = &H37F '895
        EventsTamperActivate = &H380 '896
        EventsTamperActivateReports = &H381 '897
        EventsBatteryLow = &H382 '898
        EventsBatteryLowReports = &H383 '899
        EventsMainsFail = &H384 '900
        EventsMainsFailReports = &H385 '901
        EventsLineFail = &H386 '902
        EventsLineFailReports = &H387 '903
        EventsADSLFail = &H388 '904
        EventsADSLFailReports = &H389 '905
        EventsPreAlarm = &H38A '906
        EventsPreAlarmReports = &H38B '907
        EventsExitDelay = &H38C '908
        EventsExitDelayReports = &H38D '909
        EventsArm = &H38E '910
        EventsArmReports = &H38F '911
        EventsPhoneReportFail = &H390 '912
        EventsPhoneReportFailReports = &H391 '913
        EventsSupervision = &H392 '914
        EventsSupervisionReports = &H393 '915
        EventsInactivity = &H394 '916
        EventsInactivityReports = &H395 '917

        DaylightSavingBeginOrdinal = &H396 '918
        DaylightSavingBeginDay = &H397 '919
        DaylightSavingBeginMonth = &H398 '920
        DaylightSavingEndOrdinal = &H399 '921
        DaylightSavingEndDay = &H39A '922
        DaylightSavingEndMonth = &H39B '923
        ''' <summary>
        ''' Inclusive last address of the non-cellular block, equal to DaylightSavingEndMonth at
        ''' 0x39B.
        ''' </summary>
        FinalAddressStandardMedi = &H39B '923


        ''' <summary>
        ''' The APN again has 20 bytes, 0x3AA to 0x3BD, before CellularPollTime.
        ''' </summary>
        CellularAPN = &H3AA '938

        CellularPollTime = &H3BE '958
        CellularMode = &H3BF  '959
        CellularInLevel = &H3C0 '960
        CellularInAttenuation = &H3C1 '961
        CellularOutLevel = &H3C2 '962
        CellularOutAttenuation = &H3C3 '963
        CellularSidetoneGain = &H3C4 '964
        CellularNetworkAMR = &H3C5 '965
        CellularNetworkRate = &H3C6 '966

        ''' <summary>
        ''' Inclusive last address of the cellular block, equal to CellularNetworkRate.
        ''' </summary>
        FinalAddressCellularMedi = &H3C6 '966
    End Enum

    ''' <summary>
    ''' Extra report addresses only. They run from 0x2EF to 0x2F5, directly after
    ''' MemoryMapCellularV19.ReportLowBatteryDetectors (0x2EE) and below its MelodyDoorbell1Tempo
    ''' (0x2F8). In MemoryMapCellularV17 the same values fall between the first and second melody
    ''' slots, so these fit the V19 layout and not V17.
    ''' </summary>
    Public Enum MemoryMapCellularV24
        ''' <summary>
        ''' There are three RS232 transmit bytes, then three SMS transmit bytes in the same order,
        ''' then one SMS response byte, each one byte wide.
        ''' </summary>
        ReportRS232Tx = &H2EF '751
        ReportRS232TxZenritro = &H2F0 '752
        ReportRS232TxPoll = &H2F1 '753
        ReportSMSTx = &H2F2 '754
        ReportSMSTxZenritro = &H2F3 '755
        ReportSMSTxPoll = &H2F4 '756
        ReportSMSResponse = &H2F5 '757
    End Enum

    ''' <summary>
    ''' Status addresses form a separate space from the configuration maps. Their values overlap
    ''' configuration addresses, so a value here must not be used with a configuration map. Unit,
    ''' keys, detectors and inputs have one 4-byte slot each.
    ''' </summary>
    Public Enum MemoryMapEventsV1
        ''' <summary>
        ''' The main unit slot runs from 0x200 to 0x203, and the per-device slots begin directly
        ''' after it.
        ''' </summary>
        StatusMainUnit = &H200
        ''' <summary>
        ''' Key n is at 0x200 + 4n, detector n at 0x220 + 4n and input n at 0x240 + 4n. For example,
        ''' StatusRadioDetector3 = 0x220 + 12 = 0x22C and StatusInput4 = 0x240 + 16 = 0x250.
        ''' </summary>
        StatusRadioKey1 = &H204
        StatusRadioKey2 = &H208
        StatusRadioKey3 = &H20C
        StatusRadioKey4 = &H210
        StatusRadioKey5 = &H214
        StatusRadioKey6 = &H218
        StatusRadioKey7 = &H21C
        StatusRadioKey8 = &H220
        StatusRadioDetector1 = &H224
        StatusRadioDetector2 = &H228
        StatusRadioDetector3 = &H22C
        StatusRadioDetector4 = &H230
        StatusRadioDetector5 = &H234
        StatusRadioDetector6 = &H238
        StatusRadioDetector7 = &H23C
        StatusRadioDetector8 = &H240
        StatusInput1 = &H244
        StatusInput2 = &H248
        StatusInput3 = &H24C
        StatusInput4 = &H250
        ''' <summary>
        ''' After the input slots the spacing changes: the main system status is one byte at 0x254,
        ''' directly followed by the fault status.
        ''' </summary>
        StatusMainSystem = &H254
        StatusSystemFault = &H255
        ''' <summary>
        ''' StatusOutputs is 4 bytes above StatusSystemFault, so the fault status spans 0x255 to
        ''' 0x258 if no other field lies between them.
        ''' </summary>
        StatusOutputs = &H259
    End Enum

#End Region

End Class
