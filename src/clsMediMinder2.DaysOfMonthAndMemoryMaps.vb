' Supplies day-of-month pick lists and a set of numeric code tables for a device whose settings
' live in a flat memory image. getDaysOfMonth turns a month number into pairs of a zero-based key
' and a one-based label, and falls back to January on bad input. The option enums give the codes a
' radio key or detector slot may hold. Bits gives single-bit masks for testing and setting flags
' within one byte. Each MemoryMap enum gives the numeric position of every field under one layout,
' so a caller reads an image through the enum that matches its layout.
Partial Public Class clsMediMinder2
    Implements ILorroTix


    ''' <summary>
    ''' Create a List of KeyValuePairs containing the Keys and Values corresponding to the days in the given month
    ''' </summary>
    Public Shared Function getDaysOfMonth(ByVal Month As Integer) As List(Of KeyValuePair(Of Integer, String))
        ' Builds one pair per day of the month: the Key is zero-based and the Value is the
        ' one-based day as text, so a list bound by Key and shown by Value stores day N as N-1.
        ' For April the result holds 30 pairs, from (0, "1") to (29, "30").
        Dim Lst As New List(Of KeyValuePair(Of Integer, String))
        ' Any month outside 1 to 12, including 0 and negative numbers, is treated as January, so
        ' DaysInMonth never sees an invalid month and such input returns 31 pairs. Month is passed
        ' ByVal, so this reassignment does not reach the caller.
        If Month < 1 OrElse Month > 12 Then Month = 1
        ' The year is fixed at 2000, which is a leap year, so February always yields 29 pairs and
        ' the list never matches a common-year February.
        For iLp As Integer = 1 To DateTime.DaysInMonth(2000, Month)
            ' The key is iLp - 1 while the label is iLp, so the two stay off by exactly one in
            ' every entry.
            Lst.Add(New KeyValuePair(Of Integer, String)(iLp - 1, iLp.ToString))
        Next
        Return Lst
    End Function

#Region " Enumerations "

    ''' <summary>
    ''' Codes a radio detector slot can be set to. Besides Unprogrammed at 0 it uses 1 to 4 and 15
    ''' to 18, leaving 5 to 14, the range PendantOptions takes, with no name here.
    ''' </summary>
    Public Enum DetectorOptions
        Unprogrammed = 0
        Fire = 1
        Alarm = 2
        Home = 3
        Silent = 4
        ''' <summary>
        ''' Inactivity shares the value 15 with PendantOptions.Dementia, so a raw 15 changes its
        ''' name when converted from one option enum to the other.
        ''' </summary>
        Inactivity = 15
        ''' <summary>
        ''' Doorbell1 to Doorbell3 have the same names and values, 16 to 18, in both option enums,
        ''' so a doorbell code reads the same whichever enum decodes it.
        ''' </summary>
        Doorbell1 = 16
        Doorbell2 = 17
        Doorbell3 = 18
    End Enum

    ''' <summary>
    ''' Codes a radio key slot can be set to. Values run 0 and 5 to 18 with 9 absent, so casting a
    ''' raw 9 gives an unnamed value whose ToString is just the digits.
    ''' </summary>
    Public Enum PendantOptions
        Unprogrammed = 0
        Help = 5
        ''' <summary>
        ''' Call is bracketed because it is a Visual Basic keyword; the brackets are not part of the
        ''' member's name.
        ''' </summary>
        [Call] = 6
        ''' <summary>
        ''' HelpCall and CallHelp are distinct codes, 7 and 8, that differ only in word order, so
        ''' swapping them changes the stored value.
        ''' </summary>
        HelpCall = 7
        CallHelp = 8
        Security = 10
        Duress = 11
        Panic = 12
        DelayPanic = 13
        Answer = 14
        Dementia = 15
        Doorbell1 = 16
        Doorbell2 = 17
        Doorbell3 = 18
    End Enum

    ''' <summary>
    ''' Single-bit masks from 1 to 128, each a power of two, so together they cover the eight bits
    ''' of one byte. They can be combined with Or and tested with And: value And Bits.Bit3 is
    ''' nonzero when 8 is set. With no Flags attribute, ToString on a combination such as 5 prints
    ''' the number rather than member names.
    ''' </summary>
    Public Enum Bits
        Bit0 = 1
        Bit1 = 2
        Bit2 = 4
        Bit3 = 8
        Bit4 = 16
        Bit5 = 32
        Bit6 = 64
        Bit7 = 128
    End Enum

    ''' <summary>
    ''' Position of each field in the configuration image for this layout, in rising order.
    ''' Multi-byte fields are given only by their start, so a field's room is the distance to the
    ''' next member. Each phone number has 30 positions (64 to 94), and each server URL has 43 (184
    ''' to 227), followed by its port in the next 5 (227 to 232).
    ''' </summary>
    Public Enum MemoryMapV10
        ProductCustomer = 2
        ProductType = 3
        ProductVersion = 4
        ''' <summary>
        ''' The account number spans the 4 positions from 60 up to PhoneNumber1 at 64; positions 5
        ''' to 59 fall under no member.
        ''' </summary>
        ClientAccountNumber = 60
        PhoneNumber1 = 64
        PhoneNumber2 = 94
        PhoneNumber3 = 124
        PhoneNumber4 = 154
        Server1URL = 184
        Server1PortNumber = 227
        Server2URL = 232
        Server2PortNumber = 275
        Server3URL = 280
        Server3PortNumber = 323
        Server4URL = 328
        Server4PortNumber = 371
        ''' <summary>
        ''' Radio IDs step by 4, so each ID occupies 4 positions. The eight keys come first, then
        ''' the eight detectors, ending at 439 just before the single-position type entries begin at
        ''' 440.
        ''' </summary>
        RadioKey1IDCode = 376
        RadioKey2IDCode = 380
        RadioKey3IDCode = 384
        RadioKey4IDCode = 388
        RadioKey5IDCode = 392
        RadioKey6IDCode = 396
        RadioKey7IDCode = 400
        RadioKey8IDCode = 404
        RadioDetector1IDCode = 408
        RadioDetector2IDCode = 412
        RadioDetector3IDCode = 416
        RadioDetector4IDCode = 420
        RadioDetector5IDCode = 424
        RadioDetector6IDCode = 428
        RadioDetector7IDCode = 432
        RadioDetector8IDCode = 436
        ''' <summary>
        ''' Type entries take one position each, in the same key-then-detector order as the IDs. Key
        ''' n's type is therefore 440 + n - 1 and detector n's is 448 + n - 1; detector 3's type is
        ''' 448 + 2 = 450.
        ''' </summary>
        RadioKey1Type = 440
        RadioKey2Type = 441
        RadioKey3Type = 442
        RadioKey4Type = 443
        RadioKey5Type = 444
        RadioKey6Type = 445
        RadioKey7Type = 446
        RadioKey8Type = 447
        RadioDetector1Type = 448
        RadioDetector2Type = 449
        RadioDetector3Type = 450
        RadioDetector4Type = 451
        RadioDetector5Type = 452
        RadioDetector6Type = 453
        RadioDetector7Type = 454
        RadioDetector8Type = 455
        ''' <summary>
        ''' Option entries repeat that order 16 positions later, so key n's option is its type
        ''' position + 16; key 1 is 440 + 16 = 456.
        ''' </summary>
        RadioKey1Option = 456
        RadioKey2Option = 457
        RadioKey3Option = 458
        RadioKey4Option = 459
        RadioKey5Option = 460
        RadioKey6Option = 461
        RadioKey7Option = 462
        RadioKey8Option = 463
        RadioDetector1Option = 464
        RadioDetector2Option = 465
        RadioDetector3Option = 466
        RadioDetector4Option = 467
        RadioDetector5Option = 468
        RadioDetector6Option = 469
        RadioDetector7Option = 470
        RadioDetector8Option = 471
        Input1 = 472
        Input2 = 473
        ''' <summary>
        ''' Output1 starts at 492, so of 472 to 491 only Input1 and Input2 are named, leaving 474 to
        ''' 491 unnamed.
        ''' </summary>
        Output1 = 492
        Output2 = 493
        Output3 = 494
        OutputRadio = 495
        ''' <summary>
        ''' Preference fields take one position each, from 512 to 530.
        ''' </summary>
        PreferencesUnitButtonsFunction = 512
        PreferencesUnitButtonsChannel = 513
        PreferencesExitTime = 514
        PreferencesPreAlarmTime = 515
        PreferencesLockout = 516
        PreferencesSupervision = 517
        PreferencesInactivityTimer = 518
        PreferencesInactivityRestore = 519
        PreferencesQuite = 520
        PreferencesPhonePriority = 521
        PreferencesAnswerCall = 522
        PreferencesCallbackMainUnit = 523
        PreferencesCallbackPendant = 524
        PreferencesCallbackDetector = 525
        PreferencesCallbackInput = 526
        PreferencesPABXTones = 527
        PreferencesPhoneRings = 528
        PreferencesCountryDial = 529
        PreferencesRemoteAccess = 530
        ''' <summary>
        ''' System fields start at 552, leaving the 21 positions from 531 to 551 unnamed after
        ''' PreferencesRemoteAccess.
        ''' </summary>
        SystemLightDim = 552
        SystemListenPin = 553
        SystemMicrophoneSensitivity = 554
        SystemSpeakerVolume = 555
        SystemTransmitLevel = 556
        SystemReceiveLevel = 557
        SystemRS232BaudRate = 558
        SystemReportPreTime = 559
        SystemReportToneTime = 560
        SystemReportQuiteTime = 561
        SystemReportBetweenTime = 562
        SystemRadioRepeater = 563
        ''' <summary>
        ''' Each of the four system calls uses three consecutive positions for day, hour and minute,
        ''' so call n's day is 572 + 3 * (n - 1); call 3's day is 578.
        ''' </summary>
        TimersSystemCall1Day = 572
        TimersSystemCall1Hour = 573
        TimersSystemCall1Minute = 574
        TimersSystemCall2Day = 575
        TimersSystemCall2Hour = 576
        TimersSystemCall2Minute = 577
        TimersSystemCall3Day = 578
        TimersSystemCall3Hour = 579
        TimersSystemCall3Minute = 580
        TimersSystemCall4Day = 581
        TimersSystemCall4Hour = 582
        TimersSystemCall4Minute = 583
        TimersSystemCallRepeat = 584
        TimersSystemCallInterval = 585
        TimersSystemCallAwayMode = 586
        TimersTestCallDay = 587
        TimersTestCallHour = 588
        TimersTestCallMinute = 589
        TimersOverdueDay = 590
        TimersOverdueHour = 591
        TimersOverdueMinute = 592
        ''' <summary>
        ''' ReportMode starts at 632, leaving 593 to 631 unnamed in this layout.
        ''' </summary>
        ReportMode = 632
        ReportManualTest = 633
        ReportRestore = 634
        ReportOpenClose = 635
        ReportMainsFailDelay = 636
        ReportMainsFailRepeat = 637
        ReportLowBatteryMainUnit = 638
        ReportLowBatteryDetectors = 639
        ReportRS232Tx = 640
        ReportRS232TxZenritro = 641
        ReportRS232TxPoll = 642
        ReportSMSTx = 643
        ReportSMSTxZenritro = 644
        ReportSMSTxPoll = 645
        ReportSMSResponse = 646
        ''' <summary>
        ''' Each melody block is 32 positions: a one-position tempo followed by its tune in the next
        ''' 31. Doorbell1's tune covers 653 to 683, and Doorbell2's tempo follows at 684.
        ''' </summary>
        MelodyDoorbell1Tempo = 652
        MelodyDoorbell1Tune = 653
        MelodyDoorbell2Tempo = 684
        MelodyDoorbell2Tune = 685
        MelodyDoorbell3Tempo = 716
        MelodyDoorbell3Tune = 717
        MelodyRingTempo = 748
        MelodyRingTune = 749
        ''' <summary>
        ''' The begin and end rules each use three positions, in the order ordinal, day, month.
        ''' </summary>
        DaylightSavingBeginOrdinal = 780
        DaylightSavingBeginDay = 781
        DaylightSavingBeginMonth = 782
        DaylightSavingEndOrdinal = 783
        DaylightSavingEndDay = 784
        DaylightSavingEndMonth = 785
        ''' <summary>
        ''' The APN has 32 positions (800 to 832), the user name 48 (832 to 880) and the password 35
        ''' (880 to 915).
        ''' </summary>
        CellularSIMAPN = 800
        CellularNetworkUser = 832
        CellularNetworkPassword = 880
        CellularPollTime = 915
        CellularMode = 916
        CellularTransmitLevel = 917
        CellularReceiveLevel = 918
        CellularSidetoneGain = 919
        CellularNoiseSuppression = 920
        CellularNetworkAMR = 921
        CellularNetworkRate = 922
        ''' <summary>
        ''' FinalAddress equals CellularNetworkRate, so it marks the start of the last field rather
        ''' than the position after it. Because two members share 922, Enum.ToString and GetName on
        ''' 922 may return either name, while parsing either name yields 922.
        ''' </summary>
        FinalAddress = 922
    End Enum

    ''' <summary>
    ''' Matches MemoryMapV10 up to DaylightSavingEndMonth except for ReportCSVIPAuthentication at
    ''' 647. The cellular block after the password is rearranged, so values from that point on
    ''' differ from MemoryMapV10 and the two enums cannot be swapped there.
    ''' </summary>
    Public Enum MemoryMapV14
        ProductCustomer = 2
        ProductType = 3
        ProductVersion = 4
        ClientAccountNumber = 60
        PhoneNumber1 = 64
        PhoneNumber2 = 94
        PhoneNumber3 = 124
        PhoneNumber4 = 154
        Server1URL = 184
        Server1PortNumber = 227
        Server2URL = 232
        Server2PortNumber = 275
        Server3URL = 280
        Server3PortNumber = 323
        Server4URL = 328
        Server4PortNumber = 371
        RadioKey1IDCode = 376
        RadioKey2IDCode = 380
        RadioKey3IDCode = 384
        RadioKey4IDCode = 388
        RadioKey5IDCode = 392
        RadioKey6IDCode = 396
        RadioKey7IDCode = 400
        RadioKey8IDCode = 404
        RadioDetector1IDCode = 408
        RadioDetector2IDCode = 412
        RadioDetector3IDCode = 416
        RadioDetector4IDCode = 420
        RadioDetector5IDCode = 424
        RadioDetector6IDCode = 428
        RadioDetector7IDCode = 432
        RadioDetector8IDCode = 436
        RadioKey1Type = 440
        RadioKey2Type = 441
        RadioKey3Type = 442
        RadioKey4Type = 443
        RadioKey5Type = 444
        RadioKey6Type = 445
        RadioKey7Type = 446
        RadioKey8Type = 447
        RadioDetector1Type = 448
        RadioDetector2Type = 449
        RadioDetector3Type = 450
        RadioDetector4Type = 451
        RadioDetector5Type = 452
        RadioDetector6Type = 453
        RadioDetector7Type = 454
        RadioDetector8Type = 455
        RadioKey1Option = 456
        RadioKey2Option = 457
        RadioKey3Option = 458
        RadioKey4Option = 459
        RadioKey5Option = 460
        RadioKey6Option = 461
        RadioKey7Option = 462
        RadioKey8Option = 463
        RadioDetector1Option = 464
        RadioDetector2Option = 465
        RadioDetector3Option = 466
        RadioDetector4Option = 467
        RadioDetector5Option = 468
        RadioDetector6Option = 469
        RadioDetector7Option = 470
        RadioDetector8Option = 471
        Input1 = 472
        Input2 = 473
        Output1 = 492
        Output2 = 493
        Output3 = 494
        OutputRadio = 495
        PreferencesUnitButtonsFunction = 512
        PreferencesUnitButtonsChannel = 513
        PreferencesExitTime = 514
        PreferencesPreAlarmTime = 515
        PreferencesLockout = 516
        PreferencesSupervision = 517
        PreferencesInactivityTimer = 518
        PreferencesInactivityRestore = 519
        PreferencesQuite = 520
        PreferencesPhonePriority = 521
        PreferencesAnswerCall = 522
        PreferencesCallbackMainUnit = 523
        PreferencesCallbackPendant = 524
        PreferencesCallbackDetector = 525
        PreferencesCallbackInput = 526
        PreferencesPABXTones = 527
        PreferencesPhoneRings = 528
        PreferencesCountryDial = 529
        PreferencesRemoteAccess = 530
        SystemLightDim = 552
        SystemListenPin = 553
        SystemMicrophoneSensitivity = 554
        SystemSpeakerVolume = 555
        SystemTransmitLevel = 556
        SystemReceiveLevel = 557
        SystemRS232BaudRate = 558
        SystemReportPreTime = 559
        SystemReportToneTime = 560
        SystemReportQuiteTime = 561
        SystemReportBetweenTime = 562
        SystemRadioRepeater = 563
        TimersSystemCall1Day = 572
        TimersSystemCall1Hour = 573
        TimersSystemCall1Minute = 574
        TimersSystemCall2Day = 575
        TimersSystemCall2Hour = 576
        TimersSystemCall2Minute = 577
        TimersSystemCall3Day = 578
        TimersSystemCall3Hour = 579
        TimersSystemCall3Minute = 580
        TimersSystemCall4Day = 581
        TimersSystemCall4Hour = 582
        TimersSystemCall4Minute = 583
        TimersSystemCallRepeat = 584
        TimersSystemCallInterval = 585
        TimersSystemCallAwayMode = 586
        TimersTestCallDay = 587
        TimersTestCallHour = 588
        TimersTestCallMinute = 589
        TimersOverdueDay = 590
        TimersOverdueHour = 591
        TimersOverdueMinute = 592
        ReportMode = 632
        ReportManualTest = 633
        ReportRestore = 634
        ReportOpenClose = 635
        ReportMainsFailDelay = 636
        ReportMainsFailRepeat = 637
        ReportLowBatteryMainUnit = 638
        ReportLowBatteryDetectors = 639
        ReportRS232Tx = 640
        ReportRS232TxZenritro = 641
        ReportRS232TxPoll = 642
        ReportSMSTx = 643
        ReportSMSTxZenritro = 644
        ReportSMSTxPoll = 645
        ReportSMSResponse = 646
        ''' <summary>
        ''' ReportCSVIPAuthentication takes 647, the position right after ReportSMSResponse that
        ''' MemoryMapV10 leaves unnamed.
        ''' </summary>
        ReportCSVIPAuthentication = 647
        MelodyDoorbell1Tempo = 652
        MelodyDoorbell1Tune = 653
        MelodyDoorbell2Tempo = 684
        MelodyDoorbell2Tune = 685
        MelodyDoorbell3Tempo = 716
        MelodyDoorbell3Tune = 717
        MelodyRingTempo = 748
        MelodyRingTune = 749
        DaylightSavingBeginOrdinal = 780
        DaylightSavingBeginDay = 781
        DaylightSavingBeginMonth = 782
        DaylightSavingEndOrdinal = 783
        DaylightSavingEndDay = 784
        DaylightSavingEndMonth = 785
        CellularSIMAPN = 800
        CellularNetworkUser = 832
        ''' <summary>
        ''' The password here spans 32 positions (880 to 912), three fewer than in MemoryMapV10,
        ''' because Cellular4GBand starts at 912.
        ''' </summary>
        CellularNetworkPassword = 880
        ''' <summary>
        ''' Cellular4GBand spans the 20 positions 912 to 931, which puts CellularPollTime at 932
        ''' instead of the 915 it has in MemoryMapV10.
        ''' </summary>
        Cellular4GBand = 912
        CellularPollTime = 932
        CellularMode = 933
        CellularTransmitLevel = 934
        CellularReceiveLevel = 935
        CellularSidetoneGain = 936
        CellularNoiseSuppression = 937
        ''' <summary>
        ''' PollTime through NoiseSuppression sit 17 positions later than in MemoryMapV10. The added
        ''' CellularEchoCanceller makes NetworkAMR and NetworkRate 18 later (921 to 939, 922 to
        ''' 940).
        ''' </summary>
        CellularEchoCanceller = 938
        CellularNetworkAMR = 939
        CellularNetworkRate = 940
        Cellular3GBand = 941
        ''' <summary>
        ''' FinalAddress again shares its value, 941, with the last field, Cellular3GBand, so the
        ''' duplicate-name behaviour described for MemoryMapV10 applies here too.
        ''' </summary>
        FinalAddress = 941
    End Enum

    ''' <summary>
    ''' Positions of status records rather than settings, 4 positions apart from 512: the main unit,
    ''' eight keys, eight detectors, then four inputs. Its values overlap those of the settings maps
    ''' (512 is PreferencesUnitButtonsFunction there), so the two kinds only stay distinct while
    ''' values keep their enum type rather than passing as raw Integers.
    ''' </summary>
    Public Enum MemoryMapEventsV1
        StatusMainUnit = 512
        StatusRadioKey1 = 516
        StatusRadioKey2 = 520
        StatusRadioKey3 = 524
        StatusRadioKey4 = 528
        StatusRadioKey5 = 532
        StatusRadioKey6 = 536
        StatusRadioKey7 = 540
        StatusRadioKey8 = 544
        StatusRadioDetector1 = 548
        StatusRadioDetector2 = 552
        StatusRadioDetector3 = 556
        StatusRadioDetector4 = 560
        StatusRadioDetector5 = 564
        StatusRadioDetector6 = 568
        StatusRadioDetector7 = 572
        StatusRadioDetector8 = 576
        StatusInput1 = 580
        StatusInput2 = 584
        StatusInput3 = 588
        StatusInput4 = 592
        ''' <summary>
        ''' StatusMainSystem keeps the 4-position stride after StatusInput4, but StatusSystemFault
        ''' is only one position after it and StatusOutputs 4 after that. The tail therefore does
        ''' not follow the stride.
        ''' </summary>
        StatusMainSystem = 596
        StatusSystemFault = 597
        StatusOutputs = 601
    End Enum

    ''' <summary>
    ''' Member for member the same as MemoryMapV14, plus three timer fields after
    ''' TimersOverdueMinute. Every shared member has the same value, so code that reads only shared
    ''' members gets the same positions from either enum.
    ''' </summary>
    Public Enum MemoryMapV15
        ProductCustomer = 2
        ProductType = 3
        ProductVersion = 4
        ClientAccountNumber = 60
        PhoneNumber1 = 64
        PhoneNumber2 = 94
        PhoneNumber3 = 124
        PhoneNumber4 = 154
        Server1URL = 184
        Server1PortNumber = 227
        Server2URL = 232
        Server2PortNumber = 275
        Server3URL = 280
        Server3PortNumber = 323
        Server4URL = 328
        Server4PortNumber = 371
        RadioKey1IDCode = 376
        RadioKey2IDCode = 380
        RadioKey3IDCode = 384
        RadioKey4IDCode = 388
        RadioKey5IDCode = 392
        RadioKey6IDCode = 396
        RadioKey7IDCode = 400
        RadioKey8IDCode = 404
        RadioDetector1IDCode = 408
        RadioDetector2IDCode = 412
        RadioDetector3IDCode = 416
        RadioDetector4IDCode = 420
        RadioDetector5IDCode = 424
        RadioDetector6IDCode = 428
        RadioDetector7IDCode = 432
        RadioDetector8IDCode = 436
        RadioKey1Type = 440
        RadioKey2Type = 441
        RadioKey3Type = 442
        RadioKey4Type = 443
        RadioKey5Type = 444
        RadioKey6Type = 445
        RadioKey7Type = 446
        RadioKey8Type = 447
        RadioDetector1Type = 448
        RadioDetector2Type = 449
        RadioDetector3Type = 450
        RadioDetector4Type = 451
        RadioDetector5Type = 452
        RadioDetector6Type = 453
        RadioDetector7Type = 454
        RadioDetector8Type = 455
        RadioKey1Option = 456
        RadioKey2Option = 457
        RadioKey3Option = 458
        RadioKey4Option = 459
        RadioKey5Option = 460
        RadioKey6Option = 461
        RadioKey7Option = 462
        RadioKey8Option = 463
        RadioDetector1Option = 464
        RadioDetector2Option = 465
        RadioDetector3Option = 466
        RadioDetector4Option = 467
        RadioDetector5Option = 468
        RadioDetector6Option = 469
        RadioDetector7Option = 470
        RadioDetector8Option = 471
        Input1 = 472
        Input2 = 473
        Output1 = 492
        Output2 = 493
        Output3 = 494
        OutputRadio = 495
        PreferencesUnitButtonsFunction = 512
        PreferencesUnitButtonsChannel = 513
        PreferencesExitTime = 514
        PreferencesPreAlarmTime = 515
        PreferencesLockout = 516
        PreferencesSupervision = 517
        PreferencesInactivityTimer = 518
        PreferencesInactivityRestore = 519
        PreferencesQuite = 520
        PreferencesPhonePriority = 521
        PreferencesAnswerCall = 522
        PreferencesCallbackMainUnit = 523
        PreferencesCallbackPendant = 524
        PreferencesCallbackDetector = 525
        PreferencesCallbackInput = 526
        PreferencesPABXTones = 527
        PreferencesPhoneRings = 528
        PreferencesCountryDial = 529
        PreferencesRemoteAccess = 530
        SystemLightDim = 552
        SystemListenPin = 553
        SystemMicrophoneSensitivity = 554
        SystemSpeakerVolume = 555
        SystemTransmitLevel = 556
        SystemReceiveLevel = 557
        SystemRS232BaudRate = 558
        SystemReportPreTime = 559
        SystemReportToneTime = 560
        SystemReportQuiteTime = 561
        SystemReportBetweenTime = 562
        SystemRadioRepeater = 563
        TimersSystemCall1Day = 572
        TimersSystemCall1Hour = 573
        TimersSystemCall1Minute = 574
        TimersSystemCall2Day = 575
        TimersSystemCall2Hour = 576
        TimersSystemCall2Minute = 577
        TimersSystemCall3Day = 578
        TimersSystemCall3Hour = 579
        TimersSystemCall3Minute = 580
        TimersSystemCall4Day = 581
        TimersSystemCall4Hour = 582
        TimersSystemCall4Minute = 583
        TimersSystemCallRepeat = 584
        TimersSystemCallInterval = 585
        TimersSystemCallAwayMode = 586
        TimersTestCallDay = 587
        TimersTestCallHour = 588
        TimersTestCallMinute = 589
        TimersOverdueDay = 590
        TimersOverdueHour = 591
        TimersOverdueMinute = 592
        ''' <summary>
        ''' The three added timers fill 593 to 595, inside the stretch MemoryMapV14 leaves unnamed
        ''' before ReportMode at 632, so no other member's value differs from MemoryMapV14.
        ''' </summary>
        TimersNetworkClock = 593
        TimersSunriseHour = 594
        TimersSunsetHour = 595
        ReportMode = 632
        ReportManualTest = 633
        ReportRestore = 634
        ReportOpenClose = 635
        ReportMainsFailDelay = 636
        ReportMainsFailRepeat = 637
        ReportLowBatteryMainUnit = 638
        ReportLowBatteryDetectors = 639
        ReportRS232Tx = 640
        ReportRS232TxZenritro = 641
        ReportRS232TxPoll = 642
        ReportSMSTx = 643
        ReportSMSTxZenritro = 644
        ReportSMSTxPoll = 645
        ReportSMSResponse = 646
        ReportCSVIPAuthentication = 647
        MelodyDoorbell1Tempo = 652
        MelodyDoorbell1Tune = 653
        MelodyDoorbell2Tempo = 684
        MelodyDoorbell2Tune = 685
        MelodyDoorbell3Tempo = 716
        MelodyDoorbell3Tune = 717
        MelodyRingTempo = 748
        MelodyRingTune = 749
        DaylightSavingBeginOrdinal = 780
        DaylightSavingBeginDay = 781
        DaylightSavingBeginMonth = 782
        DaylightSavingEndOrdinal = 783
        DaylightSavingEndDay = 784
        DaylightSavingEndMonth = 785
        CellularSIMAPN = 800
        CellularNetworkUser = 832
        CellularNetworkPassword = 880
        Cellular4GBand = 912
        CellularPollTime = 932
        CellularMode = 933
        CellularTransmitLevel = 934
        CellularReceiveLevel = 935
        CellularSidetoneGain = 936
        CellularNoiseSuppression = 937
        CellularEchoCanceller = 938
        CellularNetworkAMR = 939
        CellularNetworkRate = 940
        Cellular3GBand = 941
        FinalAddress = 941
    End Enum

    ''' <summary>
    ''' A more compact layout: ClientAccountNumber starts at 40, not 60, and the unnamed gaps
    ''' between blocks are narrower. The distance to MemoryMapV15 changes block by block: 20 at the
    ''' radio codes, 44 at the preferences, 84 at the report fields and 40 at the melodies. No
    ''' single shift converts one map to the other.
    ''' </summary>
    Public Enum MemoryMapV16
        ProductCustomer = 2
        ProductType = 3
        ProductVersion = 4
        ClientAccountNumber = 40
        PhoneNumber1 = 44
        PhoneNumber2 = 74
        PhoneNumber3 = 104
        PhoneNumber4 = 134
        Server1URL = 164
        Server1PortNumber = 207
        Server2URL = 212
        Server2PortNumber = 255
        Server3URL = 260
        Server3PortNumber = 303
        Server4URL = 308
        Server4PortNumber = 351
        RadioKey1IDCode = 356
        RadioKey2IDCode = 360
        RadioKey3IDCode = 364
        RadioKey4IDCode = 368
        RadioKey5IDCode = 372
        RadioKey6IDCode = 376
        RadioKey7IDCode = 380
        RadioKey8IDCode = 384
        RadioDetector1IDCode = 388
        RadioDetector2IDCode = 392
        RadioDetector3IDCode = 396
        RadioDetector4IDCode = 400
        RadioDetector5IDCode = 404
        RadioDetector6IDCode = 408
        RadioDetector7IDCode = 412
        RadioDetector8IDCode = 416
        RadioKey1Type = 420
        RadioKey2Type = 421
        RadioKey3Type = 422
        RadioKey4Type = 423
        RadioKey5Type = 424
        RadioKey6Type = 425
        RadioKey7Type = 426
        RadioKey8Type = 427
        RadioDetector1Type = 428
        RadioDetector2Type = 429
        RadioDetector3Type = 430
        RadioDetector4Type = 431
        RadioDetector5Type = 432
        RadioDetector6Type = 433
        RadioDetector7Type = 434
        RadioDetector8Type = 435
        RadioKey1Option = 436
        RadioKey2Option = 437
        RadioKey3Option = 438
        RadioKey4Option = 439
        RadioKey5Option = 440
        RadioKey6Option = 441
        RadioKey7Option = 442
        RadioKey8Option = 443
        RadioDetector1Option = 444
        RadioDetector2Option = 445
        RadioDetector3Option = 446
        RadioDetector4Option = 447
        RadioDetector5Option = 448
        RadioDetector6Option = 449
        RadioDetector7Option = 450
        RadioDetector8Option = 451
        Input1 = 452
        Input2 = 453
        ''' <summary>
        ''' Outputs begin 8 after Input1 here (452 to 460), leaving 454 to 459 unnamed.
        ''' </summary>
        Output1 = 460
        Output2 = 461
        Output3 = 462
        OutputRadio = 463
        PreferencesUnitButtonsFunction = 468
        PreferencesUnitButtonsChannel = 469
        PreferencesExitTime = 470
        PreferencesPreAlarmTime = 471
        PreferencesLockout = 472
        PreferencesSupervision = 473
        PreferencesInactivityTimer = 474
        PreferencesInactivityRestore = 475
        PreferencesQuite = 476
        PreferencesPhonePriority = 477
        PreferencesAnswerCall = 478
        PreferencesCallbackMainUnit = 479
        PreferencesCallbackPendant = 480
        PreferencesCallbackDetector = 481
        PreferencesCallbackInput = 482
        PreferencesPABXTones = 483
        PreferencesPhoneRings = 484
        PreferencesCountryDial = 485
        PreferencesRemoteAccess = 486
        SystemLightDim = 500
        SystemListenPin = 501
        SystemMicrophoneSensitivity = 502
        SystemSpeakerVolume = 503
        SystemTransmitLevel = 504
        SystemReceiveLevel = 505
        SystemRS232BaudRate = 506
        SystemReportPreTime = 507
        SystemReportToneTime = 508
        SystemReportQuiteTime = 509
        SystemReportBetweenTime = 510
        SystemRadioRepeater = 511
        TimersSystemCall1Day = 516
        TimersSystemCall1Hour = 517
        TimersSystemCall1Minute = 518
        TimersSystemCall2Day = 519
        TimersSystemCall2Hour = 520
        TimersSystemCall2Minute = 521
        TimersSystemCall3Day = 522
        TimersSystemCall3Hour = 523
        TimersSystemCall3Minute = 524
        TimersSystemCall4Day = 525
        TimersSystemCall4Hour = 526
        TimersSystemCall4Minute = 527
        TimersSystemCallRepeat = 528
        TimersSystemCallInterval = 529
        TimersSystemCallAwayMode = 530
        TimersTestCallDay = 531
        TimersTestCallHour = 532
        TimersTestCallMinute = 533
        TimersOverdueDay = 534
        TimersOverdueHour = 535
        TimersOverdueMinute = 536
        TimersNetworkClock = 537
        TimersSunriseHour = 538
        TimersSunsetHour = 539
        ReportMode = 548
        ReportManualTest = 549
        ReportRestore = 550
        ReportOpenClose = 551
        ReportMainsFailDelay = 552
        ReportMainsFailRepeat = 553
        ReportLowBatteryMainUnit = 554
        ReportLowBatteryDetectors = 555
        ReportRS232Tx = 556
        ReportRS232TxZenritro = 557
        ReportRS232TxPoll = 558
        ReportSMSTx = 559
        ReportSMSTxZenritro = 560
        ReportSMSTxPoll = 561
        ReportSMSResponse = 562
        ReportCSVIPAuthentication = 563
        ''' <summary>
        ''' ReportCameraSnapShotURL has 48 positions, from 564 up to MelodyDoorbell1Tempo at 612.
        ''' </summary>
        ReportCameraSnapShotURL = 564
        ''' <summary>
        ''' Melody blocks keep the 32-position stride, with each tune directly after its tempo.
        ''' </summary>
        MelodyDoorbell1Tempo = 612
        MelodyDoorbell1Tune = 613
        MelodyDoorbell2Tempo = 644
        MelodyDoorbell2Tune = 645
        MelodyDoorbell3Tempo = 676
        MelodyDoorbell3Tune = 677
        MelodyRingTempo = 708
        MelodyRingTune = 709
        DaylightSavingBeginOrdinal = 740
        DaylightSavingBeginDay = 741
        DaylightSavingBeginMonth = 742
        DaylightSavingEndOrdinal = 743
        DaylightSavingEndDay = 744
        DaylightSavingEndMonth = 745
        ''' <summary>
        ''' CellularSIMAPN follows the daylight-saving block at 748, and a second APN of the same
        ''' 32-position size starts at 780. The user name keeps 48 positions (812 to 860) and the
        ''' password 32 (860 to 892).
        ''' </summary>
        CellularSIMAPN = 748
        CellularSIM2APN = 780
        CellularNetworkUser = 812
        CellularNetworkPassword = 860
        ''' <summary>
        ''' Cellular4GBand here has 16 positions (892 to 908), four fewer than in MemoryMapV15, and
        ''' CellularDailyReset takes the next position.
        ''' </summary>
        Cellular4GBand = 892
        CellularDailyReset = 908
        CellularPollTime = 909
        CellularMode = 910
        CellularTransmitLevel = 911
        CellularReceiveLevel = 912
        CellularSidetoneGain = 913
        CellularNoiseSuppression = 914
        CellularEchoCanceller = 915
        CellularNetworkAMR = 916
        CellularNetworkRate = 917
        Cellular3GBand = 918
        ''' <summary>
        ''' Each SIM identity spans 20 positions: 919 to 938, then 939 to 958.
        ''' </summary>
        CellularSIMIdentity = 919
        CellularSIM2Identity = 939
        ''' <summary>
        ''' Here FinalAddress is 959, the position after the last one CellularSIM2Identity covers,
        ''' not the start of the last field as in the other settings maps. A loop bounded by
        ''' FinalAddress therefore ends at the last field's start in those maps but after the last
        ''' field in this one.
        ''' </summary>
        FinalAddress = 959
    End Enum

#End Region


End Class
