' Describes a byte-addressed memory image for the alarm unit and the option list that the product
' menu works from, and turns values read from such an image into SQL assignment text. MemoryMapV21
' gives the byte offset of each stored setting. ProductOption numbers the menu options in its own
' order, and that order differs from the memory map. getSystemCallOption finds a system-call
' option by building its member name. SLSQLEncoder takes the raw product byte array in its
' constructor and reads bytes from it at MemoryMapV21-style addresses. It then returns "Field =
' value, " fragments, with each value first passed through CheckData.CheckInteger.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix
    ''' <summary>
    ''' Each value is a byte offset into the product data. Sections are packed back to back, so each
    ''' start address follows from the previous section's size. Moving or resizing one entry shifts
    ''' every address after it.
    ''' </summary>
    Public Enum MemoryMapV21
        ''' <summary>
        ''' The account number has the 12 bytes from 60 up to PhoneNumber1 at 72.
        ''' </summary>
        ClientAccountNumber = 60
        'phone numbers start at address 72, and each one consume 30 bytes
        PhoneNumber1 = 72
        PhoneNumber2 = 102
        PhoneNumber3 = 132
        PhoneNumber4 = 162
        PhoneNumber5 = 192
        PhoneNumber6 = 222

        ''' <summary>
        ''' Radio key ID codes start at 252, which is 222 + 30, the byte just after PhoneNumber6.
        ''' Each code takes 4 bytes, so key n is at 248 + 4n.
        ''' </summary>
        RadioKey1IDCode = 252
        RadioKey2IDCode = 256
        RadioKey3IDCode = 260
        RadioKey4IDCode = 264
        RadioKey5IDCode = 268
        RadioKey6IDCode = 272
        RadioKey7IDCode = 276
        RadioKey8IDCode = 280

        ''' <summary>
        ''' Detector ID codes follow the eight key codes (252 + 8 * 4 = 284), again 4 bytes apart,
        ''' so detector n is at 280 + 4n. The last one ends at 315, just before the types at 316.
        ''' </summary>
        RadioDetector1IDCode = 284
        RadioDetector2IDCode = 288
        RadioDetector3IDCode = 292
        RadioDetector4IDCode = 296
        RadioDetector5IDCode = 300
        RadioDetector6IDCode = 304
        RadioDetector7IDCode = 308
        RadioDetector8IDCode = 312

        'radio device types
        RadioKey1Type = 316
        RadioKey2Type = 317
        RadioKey3Type = 318
        RadioKey4Type = 319
        RadioKey5Type = 320
        RadioKey6Type = 321
        RadioKey7Type = 322
        RadioKey8Type = 323

        ''' <summary>
        ''' Types are one byte each: keys use 316 to 323 and detectors 324 to 331, so detector n's
        ''' type is at 323 + n.
        ''' </summary>
        RadioDetector1Type = 324
        RadioDetector2Type = 325
        RadioDetector3Type = 326
        RadioDetector4Type = 327
        RadioDetector5Type = 328
        RadioDetector6Type = 329
        RadioDetector7Type = 330
        RadioDetector8Type = 331


        'radio device options
        RadioKey1Option = 332
        RadioKey2Option = 333
        RadioKey3Option = 334
        RadioKey4Option = 335
        RadioKey5Option = 336
        RadioKey6Option = 337
        RadioKey7Option = 338
        RadioKey8Option = 339

        ''' <summary>
        ''' Options mirror the types, one byte each: key n at 331 + n and detector n at 339 + n.
        ''' Bytes 348 to 443 have no named address.
        ''' </summary>
        RadioDetector1Option = 340
        RadioDetector2Option = 341
        RadioDetector3Option = 342
        RadioDetector4Option = 343
        RadioDetector5Option = 344
        RadioDetector6Option = 345
        RadioDetector7Option = 346
        RadioDetector8Option = 347

        ''' <summary>
        ''' The four inputs are consecutive single bytes.
        ''' </summary>
        Input1 = 444
        Input2 = 445
        Input3 = 446
        Input4 = 447

        ''' <summary>
        ''' Each output uses three consecutive bytes in the order event, identity, function. Output
        ''' n's event is therefore at 461 + 3n, and the radio output takes the next triple, 473 to
        ''' 475.
        ''' </summary>
        Output1Event = 464
        Output1Identity = 465
        Output1Function = 466
        Output2Event = 467
        Output2Identity = 468
        Output2Function = 469
        Output3Event = 470
        Output3Identity = 471
        Output3Function = 472
        OutputRadioEvent = 473
        OutputRadioIdentity = 474
        OutputRadioFunction = 475
        '*****Preferiences****
        PreferencesUnitButtons = 484
        PreferencesUnitButtonsChannel = 485
        ''' <summary>
        ''' Preferences are single bytes from 484 to 500 with no gaps. This map has one callback
        ''' byte each for pendants, devices and inputs, whereas ProductOption splits them per
        ''' device.
        ''' </summary>
        PreferencesExitTime = 486
        PreferencesPreAlarmTime = 487
        PreferencesLockout = 488
        PreferencesSupervision = 489
        PreferencesInactivityTimer = 490
        PreferencesPhonePriority = 491
        PreferencesAnswerCall = 492
        PreferencesCallbackPendants = 493
        PreferencesCallbackDevices = 494
        PreferencesCallbackInputs = 495
        PreferencesPABXTones = 496
        PreferencesPhoneRings = 497
        PreferencesCountryDial = 498
        PreferencesRemoteAccess = 499
        PreferencesRS232BaudRate = 500
        '************SYSTEM*****
        SystemLightDim = 504
        SystemListenPin = 505
        SystemMicrophoneSensitivity = 506
        SystemSpeakerVolume = 507
        SystemLineBalance = 508
        SystemLineInLevel = 509
        SystemLineOutLevel = 510
        SystemLineInLevelDTMF = 511
        SystemLineInLevelTone = 512
        SystemLineInLevelModem = 513
        SystemLineOutLevelDTMF = 514
        SystemLineOutLevelTone = 515
        SystemLineOutLevelModem = 516
        SystemReportPreTime = 517
        SystemReportToneTime = 518
        SystemReportQuiteTime = 519
        SystemReportBetweenTime = 520
        'system timers
        TimersSystemCall1Day = 524
        ''' <summary>
        ''' Each timer entry is a Day, Hour, Minute triple. System call n starts at 521 + 3n, test
        ''' call n at 533 + 3n, and pill reminder n at 545 + 3n. This map stores no week byte,
        ''' unlike the ProductOption list.
        ''' </summary>
        TimersSystemCall1Hour = 525
        TimersSystemCall1Minute = 526
        TimersSystemCall2Day = 527
        TimersSystemCall2Hour = 528
        TimersSystemCall2Minute = 529
        TimersSystemCall3Day = 530
        TimersSystemCall3Hour = 531
        TimersSystemCall3Minute = 532
        TimersSystemCall4Day = 533
        TimersSystemCall4Hour = 534
        TimersSystemCall4Minute = 535
        'test timers
        TimersTestCall1Day = 536
        TimersTestCall1Hour = 537
        TimersTestCall1Minute = 538
        TimersTestCall2Day = 539
        TimersTestCall2Hour = 540
        TimersTestCall2Minute = 541
        TimersTestCall3Day = 542
        TimersTestCall3Hour = 543
        TimersTestCall3Minute = 544
        TimersTestCall4Day = 545
        TimersTestCall4Hour = 546
        TimersTestCall4Minute = 547
        'pill timers
        TimersPillReminder1Day = 548
        TimersPillReminder1Hour = 549
        TimersPillReminder1Minute = 550
        TimersPillReminder2Day = 551
        TimersPillReminder2Hour = 552
        TimersPillReminder2Minute = 553
        TimersPillReminder3Day = 554
        TimersPillReminder3Hour = 555
        TimersPillReminder3Minute = 556
        TimersPillReminder4Day = 557
        TimersPillReminder4Hour = 558
        TimersPillReminder4Minute = 559
        'extra
        TimersSystemRepeat = 560
        TimersSystemInterval = 561
        TimersSystemAwayMode = 562
        '*********Report info

        ReportPrimaryPhoneStartHour = 580
        ''' <summary>
        ''' Report settings are single bytes from 580 to 589.
        ''' </summary>
        ReportPrimaryPhoneStopHour = 581
        ReportSecondaryPhoneStartHour = 582
        ReportSecondaryPhoneStopHour = 583

        ReportManualTest = 584
        ReportAutoTest = 585

        ReportMainsFailDelay = 586
        ReportMainsFailRepeat = 587

        ReportLowBatteryMainUnit = 588
        ReportLowBatteryDetectors = 589

        'melodies
        MelodyDoorbell1Tempo = 600
        ''' <summary>
        ''' Each melody block is 32 bytes: one tempo byte followed by a tune that runs until the
        ''' next block's tempo, e.g. 601 to 631 for doorbell 1. The ring melody at 696 to 727 ends
        ''' just before the events at 728.
        ''' </summary>
        MelodyDoorbell1Tune = 601
        MelodyDoorbell2Tempo = 632
        MelodyDoorbell2Tune = 633
        MelodyDoorbell3Tempo = 664
        MelodyDoorbell3Tune = 665


        MelodyRingTempo = 696
        MelodyRingTune = 697


        ''' <summary>
        ''' Events are pairs, with the event byte at an even address and its reports byte
        ''' immediately after, covering 728 to 757.
        ''' </summary>
        EventsActivate = 728
        EventsActivateReports = 729
        EventsHelp = 730
        EventsHelpReports = 731
        EventsAlarmCall = 732
        EventsAlarmCallReports = 733
        EventsAutoExclude = 734
        EventsAutoExcludeReports = 735
        EventsTamperActivate = 736
        EventsTamperActivateReports = 737
        EventsBatteryLow = 738
        EventsBatteryLowReports = 739
        EventsMainsFail = 740
        EventsMainsFailReports = 741
        EventsLineFail = 742
        EventsLineFailReports = 743
        EventsADSLFail = 744
        EventsADSLFailReports = 745
        EventsPreAlarm = 746
        EventsPreAlarmReports = 747
        EventsExitDelay = 748
        EventsExitDelayReports = 749
        EventsArm = 750
        EventsArmReports = 751
        EventsPhoneReportFail = 752
        EventsPhoneReportFailReports = 753
        EventsSupervision = 754
        EventsSupervisionReports = 755
        EventsInactivity = 756
        EventsInactivityReports = 757

        ''' <summary>
        ''' The daylight saving begin and end settings are three bytes each (ordinal, day, month)
        ''' from 758 to 763.
        ''' </summary>
        DaylightSavingBeginOrdinal = 758
        DaylightSavingBeginDay = 759
        DaylightSavingBeginMonth = 760
        DaylightSavingEndOrdinal = 761
        DaylightSavingEndDay = 762
        DaylightSavingEndMonth = 763

        ''' <summary>
        ''' This holds the same value as DaylightSavingEndMonth, so it names the last used byte
        ''' rather than one past the end. A buffer must hold 764 bytes to reach it.
        ''' </summary>
        FinalAddressStandardMedi = 763
    End Enum

    'this enumertion lists the major product options in the menu form form.
    'to change the menu options displayed, simply add or remove from this enumeration and
    'modify the PrepareMenuData function
    Public Enum ProductOption
        ''' <summary>
        ''' Members have no explicit values, so they number from 0 in declaration order and
        ''' NumberOfItems equals the count of members above it. Inserting or removing a member
        ''' renumbers everything after it. A member with the same name as one in MemoryMapV21 still
        ''' has a different value, so the two enums cannot be converted into each other.
        ''' </summary>
        CellularAPN
        CellularPollTime
        CellularMode
        CellularInLevel
        CellularInAttenuation
        CellularOutLevel
        CellularOutAttenuation
        CellularSidetoneGain
        CellularNetworkAMR
        CellularNetworkRate

        DaylightSavingBeginOrdinal
        DaylightSavingBeginDay
        DaylightSavingBeginMonth
        DaylightSavingEndOrdinal
        DaylightSavingEndDay
        DaylightSavingEndMonth

        EventsActivate
        EventsActivateReports
        EventsHelpAlarm
        EventsHelpAlarmReports
        EventsCallAlarm
        EventsCallAlarmReports
        EventsAutoExclude
        EventsAutoExcludeReports
        EventsTrouble
        EventsTroubleReports
        EventsLowBattery
        EventsLowBatteryReports
        EventsMainsFail
        EventsMainsFailReports
        EventsLineFail
        EventsLineFailReports
        EventsPortFail
        EventsPortFailReports
        EventsPreAlarm
        EventsPreAlarmReports
        EventsExitDelay
        EventsExitDelayReports
        EventsArm
        EventsArmReports
        EventsPhoneReportFail
        EventsPhoneReportFailReports
        EventsSupervision
        EventsSupervisionReports
        EventsInactivity
        EventsInactivityReports

        Input1
        Input2
        Input3
        Input4
        Output1Event
        Output1Identity
        Output1Function
        Output2Event
        Output2Identity
        Output2Function
        Output3Event
        Output3Identity
        Output3Function
        OutputRadioEvent
        OutputRadioIdentity
        OutputRadioFunction

        MelodyDoorbell1Tempo
        MelodyDoorbell2Tempo
        MelodyDoorbell3Tempo
        MelodyRingTempo
        MelodyDoorbell1Tune
        MelodyDoorbell2Tune
        MelodyDoorbell3Tune
        MelodyRingTune


        PreferencesUnitButtons
        PreferencesUnitButtonsChannel
        PreferencesExitTime
        PreferencesPreAlarmTime
        PreferencesSupervision
        PreferencesInactivityTimer
        PreferencesOverDueTimer
        PreferencesPhonePriority
        PreferencesAnswerCall
        PreferencesPhoneRings
        PreferencesCountryDial
        PreferencesRemoteAccess
        PreferencesLockout
        PreferencesPABXTones
        PreferencesCallbackPendant1
        PreferencesCallbackPendant2
        PreferencesCallbackPendant3
        PreferencesCallbackPendant4
        PreferencesCallbackPendant5
        PreferencesCallbackPendant6
        PreferencesCallbackPendant7
        PreferencesCallbackPendant8

        PreferencesCallbackDevice1
        PreferencesCallbackDevice2
        PreferencesCallbackDevice3
        PreferencesCallbackDevice4
        PreferencesCallbackDevice5
        PreferencesCallbackDevice6
        PreferencesCallbackDevice7
        PreferencesCallbackDevice8

        PreferencesCallbackInput1
        PreferencesCallbackInput2
        PreferencesCallbackInput3
        PreferencesCallbackInput4

        PreferencesCallbackMainUnit
        PreferencesRS232BaudRate
        ClientAccountNumber
        PhoneNumber1
        PhoneNumber2
        PhoneNumber3
        PhoneNumber4
        PhoneNumber5
        PhoneNumber6

        ReportPrimaryPhoneStartHour
        ReportPrimaryPhoneStopHour
        ReportSecondaryPhoneStartHour
        ReportSecondaryPhoneStopHour
        ReportMode
        ReportManualTest
        ReportAutoTest
        ReportMainsFailDelay
        ReportMainsFailRepeat
        ReportLowBatteryMainUnit
        ReportLowBatteryDetectors
        ReportRS232Tx
        ReportRS232TxZenritro
        ReportRS232TxZenritroHeader
        ReportRS232TxZenritroIncludeAddressByte
        ReportRS232TxZenritroIncludeTimeStamp
        ReportRS232TxZenritroAsciiFormat
        ReportRS232TxPoll
        ReportSMSTx
        ReportSMSTxZenritro
        ReportSMSTxZenritroHeader
        ReportSMSTxZenritroIncludeAddressByte
        ReportSMSTxZenritroIncludeTimeStamp
        ReportSMSTxZenritroAsciiFormat
        ReportSMSTxPoll
        ReportSMSResponse

        RadioKey1IDCode
        RadioKey2IDCode
        RadioKey3IDCode
        RadioKey4IDCode
        RadioKey5IDCode
        RadioKey6IDCode
        RadioKey7IDCode
        RadioKey8IDCode
        RadioKey1Option
        RadioKey2Option
        RadioKey3Option
        RadioKey4Option
        RadioKey5Option
        RadioKey6Option
        RadioKey7Option
        RadioKey8Option
        RadioKey1Type
        RadioKey2Type
        RadioKey3Type
        RadioKey4Type
        RadioKey5Type
        RadioKey6Type
        RadioKey7Type
        RadioKey8Type

        RadioDetector1IDCode
        RadioDetector2IDCode
        RadioDetector3IDCode
        RadioDetector4IDCode
        RadioDetector5IDCode
        RadioDetector6IDCode
        RadioDetector7IDCode
        RadioDetector8IDCode
        RadioDetector1Option
        RadioDetector2Option
        RadioDetector3Option
        RadioDetector4Option
        RadioDetector5Option
        RadioDetector6Option
        RadioDetector7Option
        RadioDetector8Option
        RadioDetector1Type
        RadioDetector2Type
        RadioDetector3Type
        RadioDetector4Type
        RadioDetector5Type
        RadioDetector6Type
        RadioDetector7Type
        RadioDetector8Type

        Server1URL
        Server1IPAddress
        Server1PortNumber
        Server2URL
        Server2IPAddress
        Server2PortNumber
        Server3URL
        Server3IPAddress
        Server3PortNumber
        Server4URL
        Server4IPAddress
        Server4PortNumber

        SystemLightDim
        SystemListenPin
        SystemMicrophoneSensitivity
        SystemSpeakerVolume
        SystemLineBalance
        SystemLineOutLevel
        SystemLineInLevel
        SystemLineInLevelDTMF
        SystemLineInLevelTone
        SystemLineInLevelModem
        SystemLineOutLevelDTMF
        SystemLineOutLevelTone
        SystemLineOutLevelModem
        SystemReportPreTime
        SystemReportToneTime
        SystemReportQuiteTime
        SystemReportBetweenTime
        SystemRadioRepeater

        ''' <summary>
        ''' The name is plural only for call 1; for calls 2 to 4 the Week member is singular, and
        ''' for call 2 it comes after Day. getSystemCallOption therefore only finds "Week" for calls
        ''' 2 to 4.
        ''' </summary>
        TimersSystemCall1Weeks
        TimersSystemCall1Day
        TimersSystemCall1Hour
        TimersSystemCall1Minute
        TimersSystemCall2Day
        TimersSystemCall2Week
        TimersSystemCall2Hour
        TimersSystemCall2Minute
        TimersSystemCall3Week
        TimersSystemCall3Day
        TimersSystemCall3Hour
        TimersSystemCall3Minute
        TimersSystemCall4Week
        TimersSystemCall4Day
        TimersSystemCall4Hour
        TimersSystemCall4Minute

        TimersTestCall1Day
        TimersTestCall1Hour
        TimersTestCall1Minute
        TimersTestCall2Day
        TimersTestCall2Hour
        TimersTestCall2Minute
        TimersTestCall3Day
        TimersTestCall3Hour
        TimersTestCall3Minute
        TimersTestCall4Day
        TimersTestCall4Hour
        TimersTestCall4Minute
        TimersPillReminder1Day
        TimersPillReminder1Hour
        TimersPillReminder1Minute
        TimersPillReminder2Day
        TimersPillReminder2Hour
        TimersPillReminder2Minute
        TimersPillReminder3Day
        TimersPillReminder3Hour
        TimersPillReminder3Minute
        TimersPillReminder4Day
        TimersPillReminder4Hour
        TimersPillReminder4Minute
        TimersSystemRepeat
        TimersSystemInterval
        TimersSystemAwayMode
        NumberOfItems
    End Enum

    ''' <summary>
    ''' ProductOption index of the Day, Hour or Minute of system call 1 to 4, found by name because
    ''' the Week members sit between the calls, so the indexes do not step by 3.
    ''' </summary>
    Private Shared Function getSystemCallOption(ByVal CallNumber As Integer, ByVal Part As String) As Integer
        ' Example: CallNumber 3 and Part "Minute" build "TimersSystemCall3Minute" and return that
        ' member's position in ProductOption. Enum.Parse matches case-sensitively here and throws
        ' ArgumentException when no member has the built name, e.g. for CallNumber 5 or a
        ' misspelled Part.
        Return CInt([Enum].Parse(GetType(ProductOption), "TimersSystemCall" & CallNumber.ToString & Part))
    End Function

    ''' <summary>
    ''' Values are explicit, so declaration order has no effect: DelayPanic (12) sits after Panic
    ''' (13) without changing either. Codes 5 to 8 are unassigned.
    ''' </summary>
    Public Enum SecurityDeviceOptions
        Unprogrammed = 0
        Fire = 1
        Alarm = 2
        Home = 3
        Silent = 4
        Security = 9 'free stanting sec detectors , not for house control sec blocks
        Medical = 10
        Duress = 11
        Panic = 13
        DelayPanic = 12
        Answer = 14
        Dementia = 15 'big red knob wanderer
        Doorbell1 = 16
        Doorbell2 = 17
        Doorbell3 = 18
    End Enum


End Class
''' <summary>
''' Builds SQL assignment fragments from the product byte image handed to the base class. The image
''' is read through the inherited bytProductData.
''' </summary>
Friend Class SLSQLEncoder
    Inherits clsSQLEncoder

    Public Sub New(ByVal ProductData() As Byte)

        ' In Visual Basic, a call to MyBase.New must be the first statement of the constructor.
        ' This one stores the product bytes that the methods below index into.
        MyBase.New(ProductData)
        'constructor

    End Sub

    ''' <summary>
    ''' Returns "FieldName = value, ". The trailing comma and space let the result be followed
    ''' directly by another assignment. FieldName must also be a column of dbRow, since that row is
    ''' looked up by the same name.
    ''' </summary>
    Public Function getNewSQLLineBalance(ByVal FieldName As String, ByVal Address As Integer, ByVal ProductOption As Integer, ByVal dbRow As DataRow) As String
        ' The byte is read as 0 to 255. An Address outside the array throws
        ' IndexOutOfRangeException.
        Dim n As Integer = bytProductData(Address)
        ' Values up to 127 pass through unchanged. Values from 128 to 255 are moved up by 872, so
        ' 128 becomes 1000 and 255 becomes 1127. The resulting value is always in 0 to 127 or 1000
        ' to 1127.
        If n > 127 Then
            n += 872
        End If
        ' The text uses the result of CheckData.CheckInteger, given the mapped byte, the row's
        ' current value and the option index, rather than n itself. The number is inserted without
        ' quotes.
        Return FieldName & " = " & CheckData.CheckInteger(n, dbRow(FieldName), ProductOption).ToString & ", "

    End Function

End Class
