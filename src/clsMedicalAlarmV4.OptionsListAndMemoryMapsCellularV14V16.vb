' Gives this partial class the byte addresses of two device memory layouts, V14 and V16, along
' with device option codes, single-bit masks and shared helpers that build lists of value and
' label pairs. The two maps hold the same fields in the same order. In V16 each server entry grows
' from a 4-byte IP plus a 5-byte port to a 35-byte URL plus a 5-byte port, so every address from
' the radio ID codes onward sits 124 bytes higher than in V14. getOptionsList and getDaysOfMonth
' return a new list on each call, pairing a raw integer with the text shown for it. None of the
' helpers keep state between calls.
Imports System.Text

Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' The numbering jumps from 8 to 10 with no member for 9, so converting a stored 9 gives a
    ''' DeviceOptions value that has no name and prints as the bare number.
    ''' </summary>
    Public Enum DeviceOptions
        ''' <summary>
        ''' Zero is the default of any DeviceOptions variable, so a variable never assigned reads as
        ''' Unprogrammed.
        ''' </summary>
        Unprogrammed = 0
        Fire = 1
        Alarm = 2
        Home = 3
        Silent = 4
        Help = 5
        ''' <summary>
        ''' The brackets are needed because Call is a Visual Basic keyword; the member's name is
        ''' still Call.
        ''' </summary>
        [Call] = 6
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

    'This is useful if wanting to address a memory location in bits
    Public Enum Bits
        ''' <summary>
        ''' Each member is a single power of two, so (value And Bits.BitN) &lt;&gt; 0 tests one bit
        ''' and value Or Bits.BitN sets it; a byte of 5 has Bit2 (4) and Bit0 (1) set.
        ''' </summary>
        Bit0 = 1 'Bit 0 = LSB & value 1
        Bit1 = 2 'Bit 1 = 2nd & value 2
        Bit2 = 4 'Bit 2 = value 4
        Bit3 = 8
        Bit4 = 16
        Bit5 = 32
        Bit6 = 64
        ''' <summary>
        ''' The eight members add up to 255, so together they cover exactly one byte and no mask
        ''' reaches past it.
        ''' </summary>
        Bit7 = 128 'Bit 7 = MSB & value 128
    End Enum

    ''' <summary>
    ''' Addresses are Integer so they can be used directly as offsets; a field longer than one byte
    ''' is named only by its first address, and its length is given in the trailing comment.
    ''' </summary>
    Public Enum MemoryMapCellularV14 As Integer


        'Cellular Specific---------------------------
        'Address 0-59 are added on at the Session/Element level as they are the same for all products.
        ClientAccountNumber = 60                    'Length(12)                                         Format(0123456789)  
        'Phone 1-6                                   'Array(6)           Length(30)                      Format (0123456789) 
                PhoneNumber1 = 72                   '[Start Address]
                ''' <summary>
                ''' Each phone slot is 30 bytes, so slot n starts at 72 + 30*(n-1); PhoneNumber6 =
                ''' 72 + 150 = 222, and the block ends at 251, just before the servers.
                ''' </summary>
                PhoneNumber2 = 102                  '[Start Address+Length*Array_Location]
                PhoneNumber3 = 132
                PhoneNumber4 = 162
                PhoneNumber5 = 192
                PhoneNumber6 = 222
        'Server 1-4                                  'Array(4)
                Server1IPAddress = 252              'Length(4)
                Server1PortNumber = 256             'Length(5)                                          Format(Port Value (NNNN) 0-0+0-1-2-3+(MN))  
                ''' <summary>
                ''' A server slot is 4 IP bytes plus 5 port bytes, 9 in all, so ServerN starts at
                ''' 252 + 9*(N-1): Server2 at 261 and Server4 at 279. Server4's port ends at 287,
                ''' the byte just before the radio ID codes.
                ''' </summary>
                Server2IPAddress = 261              'Start
                Server2PortNumber = 265             'Length
                Server3IPAddress = 270
                Server3PortNumber = 274
                Server4IPAddress = 279
                Server4PortNumber = 283
        'Radio ID Codes                              'Array(16)          Total Length(32)
                RadioKey1IDCode = 288               'Length(2)                                          BCD Format (0-1 2-3)
                ''' <summary>
                ''' Keys 1-8 and then detectors 1-8 share one array of 2-byte entries, so
                ''' RadioDetector1IDCode = 288 + 2*8 = 304, and the array fills 288-319.
                ''' </summary>
                RadioKey2IDCode = 290               'Start
                RadioKey3IDCode = 292               'Start + Length*Array_Location
                RadioKey4IDCode = 294
                RadioKey5IDCode = 296
                RadioKey6IDCode = 298
                RadioKey7IDCode = 300
                RadioKey8IDCode = 302
                RadioDetector1IDCode = 304
                RadioDetector2IDCode = 306
                RadioDetector3IDCode = 308
                RadioDetector4IDCode = 310
                RadioDetector5IDCode = 312
                RadioDetector6IDCode = 314
                RadioDetector7IDCode = 316
                RadioDetector8IDCode = 318
        'Types (RMT)                                 '                   Total Length (16)
                RadioKey1Type = 320
                ''' <summary>
                ''' Type bytes follow the ID codes at 288 + 32 = 320, one byte per device in the
                ''' same key-then-detector order, so device i (counting 0-15) is at 320 + i.
                ''' </summary>
                RadioKey2Type = 321
                RadioKey3Type = 322
                RadioKey4Type = 323
                RadioKey5Type = 324
                RadioKey6Type = 325
                RadioKey7Type = 326
                RadioKey8Type = 327
                RadioDetector1Type = 328
                RadioDetector2Type = 329
                RadioDetector3Type = 330
                RadioDetector4Type = 331
                RadioDetector5Type = 332
                RadioDetector6Type = 333
                RadioDetector7Type = 334
                RadioDetector8Type = 335
        'Options/Ranges                              '                   Total Length (16)
                RadioKey1Option = 336                                           'Bit2=Inactivity(if information char), Bit1 = Antitamper , Bit0 = Event type (1=detector event, 0=information event)
                ''' <summary>
                ''' Option bytes start at 320 + 16 = 336, again one per device in the same order;
                ''' read their flags with the Bits masks, where a byte of 3 has both Bit1 and Bit0
                ''' set.
                ''' </summary>
                RadioKey2Option = 337
                RadioKey3Option = 338
                RadioKey4Option = 339
                RadioKey5Option = 340
                RadioKey6Option = 341
                RadioKey7Option = 342
                RadioKey8Option = 343
                RadioDetector1Option = 344
                RadioDetector2Option = 345
                RadioDetector3Option = 346
                RadioDetector4Option = 347
                RadioDetector5Option = 348
                RadioDetector6Option = 349
                RadioDetector7Option = 350
                RadioDetector8Option = 351

        'Reserved(96)                                ,_____________________ 352-447
        'Inputs                                      Array(4)                                            Information Character
                Input1 = 448
                ''' <summary>
                ''' Inputs take 448-451; no member of this map covers bytes 452-467, which lie
                ''' between the last input and Output1Event.
                ''' </summary>
                Input2 = 449
                Input3 = 450
                Input4 = 451
        'O/Ps                                        Array(3)            Length(3)
                Output1Event = 468
                Output1Identity = 469
                Output1Function = 470
                Output2Event = 471
                Output2Identity = 472
                Output2Function = 473
                Output3Event = 474                                      'Default: Fire=7,Alarm=1&20&3&11,Home=12,Silent=3,Imob=22
                Output3Identity = 475
                Output3Function = 476
        'Radio O/P                                   Array(Reserved 3)                                   Spare=remainder in memory
                OutputRadioEvent = 477
                OutputRadioIdentity = 478
                OutputRadioFunction = 479
        'Radio
                RadioEvent = 477
                ''' <summary>
                ''' These members repeat the OutputRadio values 477-479, so either name reaches the
                ''' same byte, and turning 477 back into a name may give either one.
                ''' </summary>
                RadioIdentity = 478
                RadioSpare = 479
        'Preferences '------------------------- 488-504
                PreferencesUnitButtons = 488
                ''' <summary>
                ''' Preferences are one byte each from 488 to 504; no member covers 505-507.
                ''' </summary>
                PreferencesUnitButtonsChannel = 489
                PreferencesExitTime = 490
                PreferencesPreAlarmTime = 491
                PreferencesLockout = 492
                PreferencesSupervision = 493
                PreferencesInactivityTimer = 494
                PreferencesPhonePriority = 495
                PreferencesAnswerCall = 496
                PreferencesCallbackPendants = 497
                PreferencesCallbackDevices = 498
                PreferencesCallbackInputs = 499
                PreferencesPABXTones = 500
                PreferencesPhoneRings = 501
                PreferencesCountryDial = 502
                PreferencesRemoteAccess = 503
                PreferencesRS232BaudRate = 504
        'System    '------------------------- 508-523
                SystemLightDim = 508
                SystemListenPin = 509
                SystemMicrophoneSensitivity = 510
                SystemSpeakerVolume = 511
                SystemLineBalance = 512
                SystemLineInLevel = 513
                SystemLineOutLevel = 514
                SystemLineInLevelDTMF = 515
                SystemLineInLevelTone = 516
                SystemLineInLevelModem = 517
                SystemLineOutLevelDTMF = 518
                SystemLineOutLevelTone = 519
                SystemLineOutLevelModem = 520
                SystemReportToneTime = 521
                SystemReportQuiteTime = 522
                SystemReportBetweenTime = 523
        'Timers                            '------------------------- 528-565
                TimersSystemCall1Day = 528
                ''' <summary>
                ''' Timers come in three-byte Day, Hour, Minute groups from 528: four system calls,
                ''' four test calls and four pill reminders. Group k (0-11) therefore starts at 528
                ''' + 3*k, so PillReminder1 is group 8 at 528 + 24 = 552.
                ''' </summary>
                TimersSystemCall1Hour = 529
                TimersSystemCall1Minute = 530
                TimersSystemCall2Day = 531
                TimersSystemCall2Hour = 532
                TimersSystemCall2Minute = 533
                TimersSystemCall3Day = 534
                TimersSystemCall3Hour = 535
                TimersSystemCall3Minute = 536
                TimersSystemCall4Day = 537
                TimersSystemCall4Hour = 538
                TimersSystemCall4Minute = 539
                TimersTestCall1Day = 540
                TimersTestCall1Hour = 541
                TimersTestCall1Minute = 542
                TimersTestCall2Day = 543
                TimersTestCall2Hour = 544
                TimersTestCall2Minute = 545
                TimersTestCall3Day = 546
                TimersTestCall3Hour = 547
                TimersTestCall3Minute = 548
                TimersTestCall4Day = 549
                TimersTestCall4Hour = 550
                TimersTestCall4Minute = 551
                TimersPillReminder1Day = 552
                TimersPillReminder1Hour = 553
                TimersPillReminder1Minute = 554
                TimersPillReminder2Day = 555
                TimersPillReminder2Hour = 556
                TimersPillReminder2Minute = 557
                TimersPillReminder3Day = 558
                TimersPillReminder3Hour = 559
                TimersPillReminder3Minute = 560
                TimersPillReminder4Day = 561
                TimersPillReminder4Hour = 562
                TimersPillReminder4Minute = 563
                ''' <summary>
                ''' Repeat and interval follow the twelfth group at 564 and 565; no member covers
                ''' 566-583.
                ''' </summary>
                TimersSystemRepeat = 564
                TimersSystemInterval = 565
        'Reports                                     '------------------------- 584-594
                ReportPrimaryPhoneStartHour = 584
                ReportPrimaryPhoneStopHour = 585
                ReportSecondaryPhoneStartHour = 586
                ReportSecondaryPhoneStopHour = 587
                ReportMode = 588
                ReportManualTest = 589
                ReportAutoTest = 590
                ReportMainsFailDelay = 591
                ReportMainsFailRepeat = 592
                ReportLowBatteryMainUnit = 593
                ReportLowBatteryDetectors = 594
        'Melodies (4 x (1+31))                      '------------------------- 604-731
                MelodyDoorbell1Tempo = 604          'Length(1)  Bit7False=16th,True=8th note tempo, Bits0-6 tempo number
                MelodyDoorbell1Tune = 605           'Length(31) 62 ASCII characters being 31 2Nibbles/Byte NibbleFormat(midi note code[0-9]) Midi note code A (ie A5) = 0
                ''' <summary>
                ''' Each melody is 1 tempo byte plus 31 tune bytes, 32 in all, so melody m (0-3)
                ''' starts at 604 + 32*m: Doorbell2 at 636 and Ring at 700, with the Ring tune
                ''' ending at 731.
                ''' </summary>
                MelodyDoorbell2Tempo = 636          'Length(1)
                MelodyDoorbell2Tune = 637           'Length(31)
                MelodyDoorbell3Tempo = 668          'Length(1)
                MelodyDoorbell3Tune = 669           'Length(31)
                MelodyRingTempo = 700               'Length(1)
                MelodyRingTune = 701                'Length(31)
        'e/ps                                     '------------------------- 732-761   EventsReportSetting - Bit 0=Disable, Bit 1=Enable, Bit 2=ChannelResponse, Bit 3=ChannelResponseDisable, Bit 4(16)=ChannelDisable
            EventsActivate = 732            '/User Actions
            EventsActivateReports = 733
            EventsHelp = 734        '/Help
            EventsHelpReports = 735
            EventsAlarmCall = 736
            EventsAlarmCallReports = 737
            EventsAutoExclude = 738
            EventsAutoExcludeReports = 739
            EventsTamperActivate = 740
            EventsTamperActivateReports = 741
            EventsBatteryLow = 742          'Non Variable
            EventsBatteryLowReports = 743
            EventsMainsFail = 744           'Non Variable
            EventsMainsFailReports = 745
            EventsLineFail = 746
            EventsLineFailReports = 747
            EventsADSLFail = 748
            EventsADSLFailReports = 749
            EventsPreAlarm = 750            '/User Actions
            EventsPreAlarmReports = 751
            EventsExitDelay = 752           'Non Variable
            EventsExitDelayReports = 753
            EventsArm = 754           'Non Variable
            EventsArmReports = 755
            EventsPhoneReportFail = 756
            EventsPhoneReportFailReports = 757
            EventsSupervision = 758        'Non Variable
            EventsSupervisionReports = 759
            EventsInactivity = 760
            EventsInactivityReports = 761
        'End Events '------------------------- 732-761
        'DaylightSaving(6) '------------------------- 762-767
            DaylightSavingBeginOrdinal = 762
            ''' <summary>
            ''' Begin and end take three bytes each (ordinal, day, month), at 762-764 and 765-767.
            ''' </summary>
            DaylightSavingBeginDay = 763
            DaylightSavingBeginMonth = 764
            DaylightSavingEndOrdinal = 765
            DaylightSavingEndDay = 766
            DaylightSavingEndMonth = 767
            ''' <summary>
            ''' This marks the last byte, 767, of everything before the cellular block rather than a
            ''' field of its own; it has the same value as DaylightSavingEndMonth.
            ''' </summary>
            FinalAddressStandardMedi = 767
        'Cellular                                   '------------------------- 782-810
            CellularAPN = 782                       'Length (20)
            ''' <summary>
            ''' Worked example: a stored 12 gives 12*5 = 60 minutes, and the top value 191 gives
            ''' 191*5 = 955.
            ''' </summary>
            CellularPollTime = 802                  '(NN+(Time Value (1-191) *5)                         Range = 5 - 955 Minutes in 5 Minute Steps.) 
            CellularMode = 803
            CellularInLevel = 804
            CellularInAttenuation = 805
            CellularOutLevel = 806
            CellularOutAttenuation = 807
            CellularSidetoneGain = 808                         'NN    Default = 56
            CellularNetworkAMR = 809
            CellularNetworkRate = 810
            ''' <summary>
            ''' This has the same value as CellularNetworkRate, the last cellular byte, so a buffer
            ''' indexed from 0 that holds this whole map needs 810 + 1 = 811 bytes.
            ''' </summary>
            FinalAddressCellularMedi = 810

        End Enum

    ''' <summary>
    ''' This map has the same fields as MemoryMapCellularV14 in the same order, and only the server
    ''' block changes, growing from 36 to 160 bytes. Every address from RadioKey1IDCode on is its
    ''' V14 value plus 124, so CellularAPN moves from 782 to 906; a field added to one map needs the
    ''' matching shift in the other.
    ''' </summary>
    Public Enum MemoryMapCellularV16 As Integer


        'Cellular Specific---------------------------
        'Address 0-59 are added on at the Session/Element level as they are the same for all products.
        ClientAccountNumber = 60                    'Length(12)                                         Format(0123456789)  
        'Phone 1-6                                   'Array(6)           Length(30)                      Format (0123456789) 
        PhoneNumber1 = 72                   '[Start Address]
        ''' <summary>
        ''' Phone slots are the same as in V14: 30 bytes each, from 72 to 251.
        ''' </summary>
        PhoneNumber2 = 102                  '[Start Address+Length*Array_Location]
        PhoneNumber3 = 132
        PhoneNumber4 = 162
        PhoneNumber5 = 192
        PhoneNumber6 = 222
        'Server 1-4                                  'Array(4)          
        'Server URL and IP (RTU-2494)
        Server1URL = 252              'Length(35)
        Server1PortNumber = 287             'Length(5)                                          Format(Port Value (NNNN) 0-0+0-1-2-3+(MN))  
        ''' <summary>
        ''' A server slot is now 35 URL bytes plus 5 port bytes, 40 in all, so ServerN starts at 252
        ''' + 40*(N-1): Server3 is at 332, and Server4's port ends at 411.
        ''' </summary>
        Server2URL = 292              'Start
        Server2PortNumber = 327             'Length
        Server3URL = 332
        Server3PortNumber = 367
        Server4URL = 372
        Server4PortNumber = 407
        'Radio ID Codes                              'Array(16)          Total Length(32)
        RadioKey1IDCode = 412               'Length(2)                                          BCD Format (0-1 2-3)
        ''' <summary>
        ''' Radio ID codes start at 412 = 288 + 124, and detector 1 is at 412 + 2*8 = 428.
        ''' </summary>
        RadioKey2IDCode = 414               'Start
        RadioKey3IDCode = 416               'Start + Length*Array_Location
        RadioKey4IDCode = 418
        RadioKey5IDCode = 420
        RadioKey6IDCode = 422
        RadioKey7IDCode = 424
        RadioKey8IDCode = 426
        RadioDetector1IDCode = 428
        RadioDetector2IDCode = 430
        RadioDetector3IDCode = 432
        RadioDetector4IDCode = 434
        RadioDetector5IDCode = 436
        RadioDetector6IDCode = 438
        RadioDetector7IDCode = 440
        RadioDetector8IDCode = 442
        'Types (RMT)                                 '                   Total Length (16)
        RadioKey1Type = 444
        ''' <summary>
        ''' Types start at 444 and options at 460, one byte per device each, in key-then-detector
        ''' order as in V14.
        ''' </summary>
        RadioKey2Type = 445
        RadioKey3Type = 446
        RadioKey4Type = 447
        RadioKey5Type = 448
        RadioKey6Type = 449
        RadioKey7Type = 450
        RadioKey8Type = 451
        RadioDetector1Type = 452
        RadioDetector2Type = 453
        RadioDetector3Type = 454
        RadioDetector4Type = 455
        RadioDetector5Type = 456
        RadioDetector6Type = 457
        RadioDetector7Type = 458
        RadioDetector8Type = 459
        'Options/Ranges                              '                   Total Length (16)
        RadioKey1Option = 460                                           'Bit2=Inactivity(if information char), Bit1 = Antitamper , Bit0 = Event type (1=detector event, 0=information event)
        RadioKey2Option = 461
        RadioKey3Option = 462
        RadioKey4Option = 463
        RadioKey5Option = 464
        RadioKey6Option = 465
        RadioKey7Option = 466
        RadioKey8Option = 467
        RadioDetector1Option = 468
        RadioDetector2Option = 469
        RadioDetector3Option = 470
        RadioDetector4Option = 471
        RadioDetector5Option = 472
        RadioDetector6Option = 473
        RadioDetector7Option = 474
        RadioDetector8Option = 475

        'Reserved(96)                                ,_____________________ 476-571
        'Inputs                                      Array(4)                                            Information Character
        Input1 = 572
        ''' <summary>
        ''' The reserved span moves to 476-571 and is still 96 bytes; inputs take 572-575, and no
        ''' member covers 576-591.
        ''' </summary>
        Input2 = 573
        Input3 = 574
        Input4 = 575
        'O/Ps                                        Array(3)            Length(3)
        Output1Event = 592
        Output1Identity = 593
        Output1Function = 594
        Output2Event = 595
        Output2Identity = 596
        Output2Function = 597
        Output3Event = 598                                      'Default: Fire=7,Alarm=1&20&3&11,Home=12,Silent=3,Imob=22
        Output3Identity = 599
        Output3Function = 600
        'Radio O/P                                   Array(Reserved 3)                                   Spare=remainder in memory
        OutputRadioEvent = 601
        OutputRadioIdentity = 602
        OutputRadioFunction = 603
        'Radio
        RadioEvent = 601
        ''' <summary>
        ''' As in V14, the Radio members repeat the OutputRadio values 601-603, so each pair of
        ''' names reaches the same byte.
        ''' </summary>
        RadioIdentity = 602
        RadioSpare = 603
        'Preferences '------------------------- 612-628
        PreferencesUnitButtons = 612
        PreferencesUnitButtonsChannel = 613
        PreferencesExitTime = 614
        PreferencesPreAlarmTime = 615
        PreferencesLockout = 616
        PreferencesSupervision = 617
        PreferencesInactivityTimer = 618
        PreferencesPhonePriority = 619
        PreferencesAnswerCall = 620
        PreferencesCallbackPendants = 621
        PreferencesCallbackDevices = 622
        PreferencesCallbackInputs = 623
        PreferencesPABXTones = 624
        PreferencesPhoneRings = 625
        PreferencesCountryDial = 626
        PreferencesRemoteAccess = 627
        PreferencesRS232BaudRate = 628
        'System    '------------------------- 632-647
        SystemLightDim = 632
        SystemListenPin = 633
        SystemMicrophoneSensitivity = 634
        SystemSpeakerVolume = 635
        SystemLineBalance = 636
        SystemLineInLevel = 637
        SystemLineOutLevel = 638
        SystemLineInLevelDTMF = 639
        SystemLineInLevelTone = 640
        SystemLineInLevelModem = 641
        SystemLineOutLevelDTMF = 642
        SystemLineOutLevelTone = 643
        SystemLineOutLevelModem = 644
        SystemReportToneTime = 645
        SystemReportQuiteTime = 646
        SystemReportBetweenTime = 647
        'Timers                            '------------------------- 652-689
        TimersSystemCall1Day = 652
        ''' <summary>
        ''' Timer group k (0-11) starts at 652 + 3*k, so PillReminder4 is group 11 at 652 + 33 =
        ''' 685.
        ''' </summary>
        TimersSystemCall1Hour = 653
        TimersSystemCall1Minute = 654
        TimersSystemCall2Day = 655
        TimersSystemCall2Hour = 656
        TimersSystemCall2Minute = 657
        TimersSystemCall3Day = 658
        TimersSystemCall3Hour = 659
        TimersSystemCall3Minute = 660
        TimersSystemCall4Day = 661
        TimersSystemCall4Hour = 662
        TimersSystemCall4Minute = 663
        TimersTestCall1Day = 664
        TimersTestCall1Hour = 665
        TimersTestCall1Minute = 666
        TimersTestCall2Day = 667
        TimersTestCall2Hour = 668
        TimersTestCall2Minute = 669
        TimersTestCall3Day = 670
        TimersTestCall3Hour = 671
        TimersTestCall3Minute = 672
        TimersTestCall4Day = 673
        TimersTestCall4Hour = 674
        TimersTestCall4Minute = 675
        TimersPillReminder1Day = 676
        TimersPillReminder1Hour = 677
        TimersPillReminder1Minute = 678
        TimersPillReminder2Day = 679
        TimersPillReminder2Hour = 680
        TimersPillReminder2Minute = 681
        TimersPillReminder3Day = 682
        TimersPillReminder3Hour = 683
        TimersPillReminder3Minute = 684
        TimersPillReminder4Day = 685
        TimersPillReminder4Hour = 686
        TimersPillReminder4Minute = 687
        TimersSystemRepeat = 688
        TimersSystemInterval = 689
        'Reports                                     '------------------------- 708-718
        ReportPrimaryPhoneStartHour = 708
        ReportPrimaryPhoneStopHour = 709
        ReportSecondaryPhoneStartHour = 710
        ReportSecondaryPhoneStopHour = 711
        ReportMode = 712
        ReportManualTest = 713
        ReportAutoTest = 714
        ReportMainsFailDelay = 715
        ReportMainsFailRepeat = 716
        ReportLowBatteryMainUnit = 717
        ReportLowBatteryDetectors = 718
        'Melodies (4 x (1+31))                      '------------------------- 728-855
        MelodyDoorbell1Tempo = 728          'Length(1)  Bit7False=16th,True=8th note tempo, Bits0-6 tempo number
        MelodyDoorbell1Tune = 729           'Length(31) 62 ASCII characters being 31 2Nibbles/Byte NibbleFormat(midi note code[0-9]) Midi note code A (ie A5) = 0
        ''' <summary>
        ''' Melody m (0-3) starts at 728 + 32*m; the Ring tempo is at 824, and its tune ends at 855.
        ''' </summary>
        MelodyDoorbell2Tempo = 760          'Length(1)
        MelodyDoorbell2Tune = 761           'Length(31)
        MelodyDoorbell3Tempo = 792          'Length(1)
        MelodyDoorbell3Tune = 793           'Length(31)
        MelodyRingTempo = 824               'Length(1)
        MelodyRingTune = 825                'Length(31)
        'e/ps                                     '------------------------- 856-885   EventsReportSetting - Bit 0=Disable, Bit 1=Enable, Bit 2=ChannelResponse, Bit 3=ChannelResponseDisable, Bit 4(16)=ChannelDisable
        EventsActivate = 856            '/User Actions
        ''' <summary>
        ''' Event pair k is at 856 + 2k, and event bytes stay at even addresses because the shift of
        ''' 124 is even.
        ''' </summary>
        EventsActivateReports = 857
        EventsHelp = 858        '/Help
        EventsHelpReports = 859
        EventsAlarmCall = 860
        EventsAlarmCallReports = 861
        EventsAutoExclude = 862
        EventsAutoExcludeReports = 863
        EventsTamperActivate = 864
        EventsTamperActivateReports = 865
        EventsBatteryLow = 866          'Non Variable
        EventsBatteryLowReports = 867
        EventsMainsFail = 868           'Non Variable
        EventsMainsFailReports = 869
        EventsLineFail = 870
        EventsLineFailReports = 871
        EventsADSLFail = 872
        EventsADSLFailReports = 873
        EventsPreAlarm = 874            '/User Actions
        EventsPreAlarmReports = 875
        EventsExitDelay = 876           'Non Variable
        EventsExitDelayReports = 877
        EventsArm = 878           'Non Variable
        EventsArmReports = 879
        EventsPhoneReportFail = 880
        EventsPhoneReportFailReports = 881
        EventsSupervision = 882        'Non Variable
        EventsSupervisionReports = 883
        EventsInactivity = 884
        EventsInactivityReports = 885
        'End Events '------------------------- 856-885
        'DaylightSaving(6) '------------------------- 886-891
        DaylightSavingBeginOrdinal = 886
        DaylightSavingBeginDay = 887
        DaylightSavingBeginMonth = 888
        DaylightSavingEndOrdinal = 889
        DaylightSavingEndDay = 890
        DaylightSavingEndMonth = 891
        ''' <summary>
        ''' This is the last byte before the cellular block and equals DaylightSavingEndMonth at
        ''' 891.
        ''' </summary>
        FinalAddressStandardMedi = 891
        'Cellular                                   '------------------------- 906-934
        CellularAPN = 906                       'Length (20)
        CellularPollTime = 926                  '(NN+(Time Value (1-191) *5)                         Range = 5 - 955 Minutes in 5 Minute Steps.) 
        CellularMode = 927
        CellularInLevel = 928
        CellularInAttenuation = 929
        CellularOutLevel = 930
        CellularOutAttenuation = 931
        CellularSidetoneGain = 932                         'NN    Default = 56
        CellularNetworkAMR = 933
        CellularNetworkRate = 934
        ''' <summary>
        ''' A buffer indexed from 0 that holds this map needs 934 + 1 = 935 bytes, which is 124 more
        ''' than for V14.
        ''' </summary>
        FinalAddressCellularMedi = 934

    End Enum

    ''' <summary>
    ''' Builds a new list of (value, label) pairs for the given option, in the order the Add calls
    ''' run; the key is the number and the string is its text. Options that share a list are grouped
    ''' in one Case. ProductVersion matters only for ReportMode. An option with no Case gets Nothing
    ''' rather than an empty list, so callers must check for Nothing before they read Count.
    ''' </summary>
    Public Shared Function getOptionsList(ByVal ProgrammingOption As ProductOption, ByVal ProductModel As LorroTix.ProductModels, ByVal ProductVersion As Integer) As List(Of KeyValuePair(Of Integer, String))
        Dim OptionsList As New List(Of KeyValuePair(Of Integer, String))
        Select Case ProgrammingOption
            Case ProductOption.SystemRadioRepeater
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' Codes start at 2 and no entry exists for 0 or 1, so a stored 0 or 1 matches no label
            ' in this list.
            Case ProductOption.CellularMode
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Mode 2"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Mode 3"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Mode 4"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "MediLink setting"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "Mode 6"))
            Case ProductOption.CellularInLevel
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7"))
            Case ProductOption.CellularOutLevel
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3"))
            Case ProductOption.CellularNetworkAMR
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            Case ProductOption.CellularNetworkRate
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Network decides"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Full rate preferred"))
            ' Versions below 17 get codes 0-2 only, and 17 and later add codes 3-8, so version 16
            ' gives 3 entries and version 17 gives 9.
            Case ProductOption.ReportMode
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 - GSM"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 - GPRS"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 - GPRS, GSM"))

                'Redmine #10927 - Support new transmission cariers.
                If ProductVersion >= 17 Then
                    OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 - GPRS, PSTN"))
                    OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4 - GPRS, GSM, PSTN"))
                    OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5 - PSTN"))
                    OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 - PSTN, GPRS"))
                    OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7 - PSTN, GPRS, GSM"))
                    OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "8 - PSTN, GSM, GPRS"))
                End If
            ' One Case serves both test options, so they always offer the same four choices.
            Case ProductOption.ReportManualTest, ProductOption.ReportAutoTest
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Serial Port"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Phone Primary"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Phone Secondary"))
            ' Four options share the plain Disable/Enable pair, keyed 0 and 1.
            Case ProductOption.SystemListenPin, ProductOption.PreferencesLockout, ProductOption.PreferencesPABXTones, ProductOption.ReportLowBatteryDetectors
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            Case ProductOption.ReportLowBatteryMainUnit
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 = No low battery reporting"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 = Report low battery once"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 = Report low battery daily"))
            ' The RS232 and SMS transmit lists are written out separately with the same codes 0-3,
            ' so an edit to one does not carry over to the other.
            Case ProductOption.ReportRS232Tx
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "ZENRITRO header protocol"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "ADSL"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "ArmorIP"))
            Case ProductOption.ReportSMSTx
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "ZENRITRO header protocol"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "ADSL"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "ArmorIP"))
            Case ProductOption.ReportSMSResponse
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' Codes 0 and 6 sit on either side of the week ordinals 1-5, and 5 is labelled Last
            ' instead of a fifth ordinal.
            Case ProductOption.DaylightSavingBeginOrdinal
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Fixed"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "First"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Second"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Third"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Forth"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "Last"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "Disabled"))
            ' Weekdays count from Monday as 0, so Sunday is 6; .NET DayOfWeek uses Sunday as 0, so
            ' the two cannot be cast into each other.
            Case ProductOption.DaylightSavingBeginDay
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Monday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Tuesday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Wednesday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Thursday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Friday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "Saturday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "Sunday"))
            ' Months run 1 to 12, the same range that getDaysOfMonth and DateTime accept.
            Case ProductOption.DaylightSavingBeginMonth
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "January"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "February"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "March"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "April"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "May"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "June"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "July"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "August"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(9, "September"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(10, "October"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(11, "November"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(12, "December"))
            Case ProductOption.TimersSystemAwayMode
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' Replacing the list with Nothing means an unlisted option returns Nothing, not an
            ' empty list.
            Case Else
                OptionsList = Nothing
        End Select
        Return OptionsList
    End Function

    ''' <summary>
    ''' Each day of the month becomes a pair whose key is the zero-based day and whose label is the
    ''' one-based day. For April (4) this gives 30 entries, keys 0-29, labelled "1" to "30".
    ''' </summary>
    Public Shared Function getDaysOfMonth(ByVal Month As Integer) As List(Of KeyValuePair(Of Integer, String))
        Dim iList As New List(Of KeyValuePair(Of Integer, String))
        Dim iCount As Integer, iDays As Integer
        ' A month outside 1-12 falls back to January instead of letting DateTime.DaysInMonth throw
        ' ArgumentOutOfRangeException, so a Month of 0 or 13 gives 31 days.
        If Month < 1 OrElse Month > 12 Then Month = 1
        ' 2000 is a leap year, so February always gives 29 days; for every other month the fixed
        ' year makes no difference.
        iDays = DateTime.DaysInMonth(2000, Month)
        For iCount = 1 To iDays
            ' The key is iCount - 1, so the stored value is always one less than the day shown.
            iList.Add(New KeyValuePair(Of Integer, String)(iCount - 1, iCount.ToString))
        Next
        Return iList
    End Function

    Public Shared Function ProgramOptionsPrintText() As String
        Dim io As New StringBuilder
        Return io.ToString
    End Function

    ''' <summary>
    ''' Turns a flag into print text that starts with a one-letter code: upper-case E for True and
    ''' lower-case d for False.
    ''' </summary>
    Private Shared Function getBooleanPrintText(ByVal BooleanValue As Boolean) As String
        If BooleanValue Then Return "E - Enabled" Else Return "d - Disabled"
    End Function

    Public Shared Function getPrintOptionSelections(ByVal ProgrammingOption As ProductOption, ByVal ProductModel As LorroTix.ProductModels) As Object()
        Return Nothing
    End Function

End Class
