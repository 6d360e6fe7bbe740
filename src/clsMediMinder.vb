Imports System.Text

''' <summary>
''' Product handler for the MediMinder models. It builds the option pages and keeps the options in
''' tblMediMinder, tblMediMinderTimers and tblMediMinderRadio, with history in
''' tblMediMinderEventHistory. It chooses which address ranges to transfer, and it encodes and
''' decodes the unit's memory image. Several members read the shared cCustomer rather than the
''' customer passed in, so cCustomer must refer to the same customer for the whole session.
''' </summary>
Public Class clsMediMinder
    Implements ILorroTix

    ''' <summary>
    ''' WithEvents so that page change, close, hang up, default and transfer requests from the host
    ''' reach the handlers below.
    ''' </summary>
    Private WithEvents MediMinderPages As pageProductDetails3
    ''' <summary>
    ''' Each page field from here down stays Nothing until setNodes builds a page set, and
    ''' CloseProductForms sets it back to Nothing. The save, refresh and dispose routines test every
    ''' field before using it, so a page that was never built is skipped rather than raising a null
    ''' reference error.
    ''' </summary>
    Private MediMinderClientPhoneServer As pageMediMinderClientPhoneServer
    Private MediMinderReport As pageMediMinderReport
    Private MediMinderCellular As pageMediMinderCellular
    Private MediMinderPreferences As pageMediMinderPreferences
    Private MediMinderRadioDevices As pageMediMinderRadioDevices
    Private MediMinderIO As pageMediMinderIO
    Private MediMinderSystem As pageMediMinderSystem
    Private MediMinderTimers As pageMediMinderTimers
    ''' <summary>
    ''' At most one of this field and MediMinderTimers holds a page at a time. setNodes builds this
    ''' version 22 timer page when cCustomer.Version is 22 or more and the older page otherwise, and
    ''' CloseProductForms clears both. Code that touches timer pages must therefore test both
    ''' fields.
    ''' </summary>
    Private MediMinderTimersV22 As pageMediMinderTimersV2_2
    Private MediMinderDoorbellTunes As pageMediMinderMelody
    Private MediMinderDaylightSaving As pageMediMinderDaylightSaving
    ''' <summary>
    ''' Declared WithEvents so the events page's upload and download requests reach the shared
    ''' request handler further down. The page host and the time page use that same handler, so all
    ''' three raise requests through one path.
    ''' </summary>
    Private WithEvents MediMinderEventsHistory As pageMediMinderEventHistory
    ''' <summary>
    ''' Holds the function for which the link menu was last opened. setCommunicationLinkMenu sets it
    ''' just before showing the menu, so it always matches the menu currently on screen.
    ''' </summary>
    Private SelectedUDLFunction As clsCustomer.ZenritroCommsFunctions
    ''' <summary>
    ''' Rebuilt on every call to setCommunicationLinkMenu. That method disposes the previous menu
    ''' first, so no more than one menu instance is alive at a time, whatever the number of
    ''' requests.
    ''' </summary>
    Private WithEvents CommunicationLinkMenu As ContextMenuStrip
    ''' <summary>
    ''' Declared WithEvents so the time page's requests go to the shared request handler. setNodes
    ''' passes this instance to the page's constructor, and it is the only page built that way.
    ''' </summary>
    Private WithEvents MediMinderTime As pageMediMinderTime
    ''' <summary>
    ''' Rebuilt on every request; getValue hands out whichever list is current.
    ''' </summary>
    Private UDLCommsFunctionList As List(Of UDLCommsFunction)
    ''' <summary>
    ''' Written by SetCurrentPage whenever the host changes page. CloseProductForms does not clear
    ''' it, so a rebuild with PagesToShow.CurrentPage reopens the same node key, for example Timers,
    ''' whichever of the two timer pages the new set contains.
    ''' </summary>
    Private strCurrentPage As String
    ''' <summary>
    ''' Raw bytes returned as they are by EncodeOutputControl for Output data.
    ''' </summary>
    Private bytCommandData() As Byte
    ''' <summary>
    ''' Set by the caller through UploadCompleted. While it is False, sending all options asks for
    ''' confirmation first.
    ''' </summary>
    Private blnUploadCompleted As Boolean
    ''' <summary>
    ''' Holds DateTime.MinValue until a time is set or decoded.
    ''' </summary>
    Private CurrentProductTime As DateTime
    ''' <summary>
    ''' Reported to the host through MaximumPacketDataLength. No method in this class splits or pads
    ''' data by this length; it is only passed on.
    ''' </summary>
    Private Const MAX_PACKET_DATA_LENGTH As Integer = 124
    ''' <summary>
    ''' Versions from LATEST_VERSION (21) up get the longer image that includes the cellular network
    ''' user and password. Version 22 and up is chosen by separate checks against the literal 22,
    ''' not by this constant.
    ''' </summary>
    Private Const LATEST_VERSION As Integer = 21
    ''' <summary>
    ''' Returned with DATABASE_VERSION_LSB through the DatabaseVersionMSB and DatabaseVersionLSB
    ''' properties, so the pair the host reads is 3 and 0.
    ''' </summary>
    Private Const DATABASE_VERSION_MSB As Integer = 3   'Had to make 3 as HW 1.2.16 shipped with DB set to 2 !!!
    Private Const DATABASE_VERSION_LSB As Integer = 0
    ''' <summary>
    ''' Drives the record loop in DecodeEventHistoryDataV10, which numbers the inserted rows 1 to
    ''' 192, and is the value returned by NumberOfEventHistoryRecords.
    ''' </summary>
    Private Const EVENT_HISTORY_RECORDS As Integer = 192   'MediMinder Event History Records
    ''' <summary>
    ''' Must stay equal to EVENT_HISTORY_RECORDS times the 16-byte record size (192 x 16 = 3072).
    ''' Both the requested range and the decoder's walk depend on it.
    ''' </summary>
    Private Const EVENT_HISTORY_LENGTH As Integer = 3072   'MediMinder Event History Size
    ''' <summary>
    ''' getValue hands this 0 back for the DirectConnectBaudRate value type exactly as it is. It is
    ''' not one of the rates in getAutoBaudRateList, which the caller gets separately through
    ''' AutoBaudRates.
    ''' </summary>
    Private Const DirectConnectBaudRate As Integer = 0      'direct Connect uses 9600 by default
    ''' <summary>
    ''' Both gaps are returned unchanged by getValue for their own value types. Neither is used
    ''' anywhere else in this class.
    ''' </summary>
    Private Const DirectConnectReceiveTransmitGap As Integer = 1  '1 second gap between receiving and transmitting
    Private Const ModemCommsReceiveTransmitGap As Integer = 1 '1 second gap between receiving and transmitting(but there doesn't seem to be an issue with no gap ???)
    ''' <summary>
    ''' Raised by CloseProductPages only after every built page has saved its data, so a handler
    ''' that removes the pages does not lose edits.
    ''' </summary>
    Public Event RequestCloseProductPages() Implements ILorroTix.RequestCloseProductPages
    ''' <summary>
    ''' Declared Private, but because it implements the interface event a listener can still handle
    ''' it through the interface. HangUp raises it when the page host asks to hang up.
    ''' </summary>
    Private Event RequestHangUp() Implements ILorroTix.RequestHangup
    ''' <summary>
    ''' In the code shown it is always raised with CommsFunctionList, never with the specific
    ''' function the user chose. The listener then reads the queued steps through getValue with the
    ''' UDLCommsFunctionList value type, so the list must be built before the event is raised.
    ''' </summary>
    Public Event RequestUpDownload(ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions) Implements ILorroTix.RequestUpDownload

    ''' <summary>
    ''' Backed by CurrentProductTime. DecodeProductTimeV10 writes it after a time read,
    ''' EncodeTimeData reads it when a time is sent, and getValue returns it for the ProductTime
    ''' value type, so all three share this one value.
    ''' </summary>
    Public Property ProductTime() As Date
        Get
            Return CurrentProductTime
        End Get
        Set(ByVal value As Date)
            CurrentProductTime = value
        End Set
    End Property


    ''' <summary>
    ''' These are indexes used by CheckData to track changed options; they are not memory addresses.
    ''' NumberOfItems must stay one past the last option, because it is the item count passed to
    ''' every ResetItemsChanged call. Each radio group (ID code, option, type, for keys and for
    ''' detectors) must stay eight consecutive values, because the decoders reach slot n by adding n
    ''' - 1 to the slot 1 member.
    ''' </summary>
    Public Enum ProductOption
        ''' <summary>
        ''' The values run from 0 to 180 without a gap, which lets every member serve directly as a
        ''' change-flag index below NumberOfItems. A new member must take the next free value and
        ''' push NumberOfItems up by one.
        ''' </summary>
        CellularAPN = 0
        CellularNetworkUser = 1
        CellularNetworkPassword = 2
        CellularPollTime = 3
        CellularMode = 4
        CellularInLevel = 5
        CellularOutLevel = 6
        CellularNetworkAMR = 7
        CellularNetworkRate = 8
        CellularInAttenuation = 9
        CellularOutAttenuation = 10
        CellularSidetoneGain = 11
'THESE OPTIONS ARE ONLY USED FOR SIMCOM CELLULAR
        CellularInLevelSimcomMode = 12
        CellularOutLevelSimcomMode = 13
        CellularSidetoneGainSimcomMode = 14
        CellularNetworkRateSimcomMode = 15
        ''' <summary>
        ''' The six daylight saving options track bytes 732 to 737 in both memory maps, one byte
        ''' each, in the same begin then end order.
        ''' </summary>
        DaylightSavingBeginOrdinal = 16
        DaylightSavingBeginDay = 17
        DaylightSavingBeginMonth = 18
        DaylightSavingEndOrdinal = 19
        DaylightSavingEndDay = 20
        DaylightSavingEndMonth = 21
        ''' <summary>
        ''' Inputs and outputs are single-byte options. They sit at 464, 465 and 484 to 487 in both
        ''' memory maps, and the inputs open the second transfer range.
        ''' </summary>
        Input1 = 22
        Input2 = 23
        Output1 = 24
        Output2 = 25
        Output3 = 26
        OutputRadio = 27

        ''' <summary>
        ''' Here the four tempos come first and the four tunes second, while in the memory maps each
        ''' tempo byte sits directly before its own tune. Members are referenced by name, so the two
        ''' orders never have to agree.
        ''' </summary>
        MelodyDoorbell1Tempo = 28
        MelodyDoorbell2Tempo = 29
        MelodyDoorbell3Tempo = 30
        MelodyRingTempo = 31
        MelodyDoorbell1Tune = 32
        MelodyDoorbell2Tune = 33
        MelodyDoorbell3Tune = 34
        MelodyRingTune = 35

        ''' <summary>
        ''' The twenty preference options map one to one, in this order, onto bytes 504 to 523 of
        ''' both memory maps.
        ''' </summary>
        PreferencesUnitButtonsFunction = 36
        PreferencesUnitButtonsChannel = 37
        PreferencesExitTime = 38
        PreferencesPreAlarmTime = 39
        PreferencesLockout = 40
        PreferencesSupervision = 41
        PreferencesInactivityTimer = 42
        PreferencesInactivityRestore = 43
        ''' <summary>
        ''' The table column and the memory map members spell this option PreferencesQuite. The
        ''' decoders pair that column with this member.
        ''' </summary>
        PreferencesQuiet = 44
        PreferencesPhonePriority = 45
        PreferencesAnswerCall = 46
        PreferencesCallbackMainUnit = 47
        PreferencesCallbackPendant = 48
        PreferencesCallbackDetector = 49
        PreferencesCallbackInput = 50
        PreferencesPABXTones = 51
        PreferencesPhoneRings = 52
        PreferencesCountryDial = 53
        PreferencesRemoteAccess = 54
        PreferencesRS232BaudRate = 55

        ''' <summary>
        ''' Tracked by the decoders when an image is read. The ClientAccountNumber property reads
        ''' the same column from the database instead of from this option's tracked value.
        ''' </summary>
        ClientAccountNumber = 56
        PhoneNumberPrimary = 57
        PhoneNumberSecondary = 58
        PhoneNumberMobile1 = 59
        PhoneNumberMobile2 = 60

        ''' <summary>
        ''' The report options map onto bytes 584 to 598, except the eight flag members further
        ''' down, which are single bits of two shared flag bytes rather than bytes of their own.
        ''' </summary>
        ReportMode = 61
        ReportManualTest = 62
        ReportRestore = 63
        ReportOpenClose = 64
        ReportMainsFailDelay = 65
        ReportMainsFailRepeat = 66
        ReportLowBatteryMainUnit = 67
        ReportLowBatteryDetectors = 68
        ReportRS232Tx = 69
        ''' <summary>
        ''' No decoder tracks this member itself. Changes to the RS232 flag byte are tracked on the
        ''' four bit members that follow it, and the SMS flag member works the same way.
        ''' </summary>
        ReportRS232TxZenritro = 70
        ReportRS232TxZenritroHeader = 71
        ReportRS232TxZenritroIncludeAddressByte = 72
        ReportRS232TxZenritroIncludeTimeStamp = 73
        ReportRS232TxZenritroAsciiFormat = 74
        ReportRS232TxPoll = 75
        ''' <summary>
        ''' ReportSMSTx and the SMS members after it exist in the image only from version 16. Below
        ''' that version the older encoder and decoder both skip them.
        ''' </summary>
        ReportSMSTx = 76
        ReportSMSTxZenritro = 77
        ReportSMSTxZenritroHeader = 78
        ReportSMSTxZenritroIncludeAddressByte = 79
        ReportSMSTxZenritroIncludeTimeStamp = 80
        ReportSMSTxZenritroAsciiFormat = 81
        ReportSMSTxPoll = 82
        ReportSMSResponse = 83

        ''' <summary>
        ''' Within each radio group slot n is the slot 1 value plus n - 1. Example:
        ''' RadioDetector1Option is 116, so detector slot 8 is 116 + 7 = 123, which is
        ''' RadioDetector8Option.
        ''' </summary>
        RadioKey1IDCode = 84
        RadioKey2IDCode = 85
        RadioKey3IDCode = 86
        RadioKey4IDCode = 87
        RadioKey5IDCode = 88
        RadioKey6IDCode = 89
        RadioKey7IDCode = 90
        RadioKey8IDCode = 91
        RadioKey1Option = 92
        RadioKey2Option = 93
        RadioKey3Option = 94
        RadioKey4Option = 95
        RadioKey5Option = 96
        RadioKey6Option = 97
        RadioKey7Option = 98
        RadioKey8Option = 99
        RadioKey1Type = 100
        RadioKey2Type = 101
        RadioKey3Type = 102
        RadioKey4Type = 103
        RadioKey5Type = 104
        RadioKey6Type = 105
        RadioKey7Type = 106
        RadioKey8Type = 107

        RadioDetector1IDCode = 108
        RadioDetector2IDCode = 109
        RadioDetector3IDCode = 110
        RadioDetector4IDCode = 111
        RadioDetector5IDCode = 112
        RadioDetector6IDCode = 113
        RadioDetector7IDCode = 114
        RadioDetector8IDCode = 115
        RadioDetector1Option = 116
        RadioDetector2Option = 117
        RadioDetector3Option = 118
        RadioDetector4Option = 119
        RadioDetector5Option = 120
        RadioDetector6Option = 121
        RadioDetector7Option = 122
        RadioDetector8Option = 123
        RadioDetector1Type = 124
        RadioDetector2Type = 125
        RadioDetector3Type = 126
        RadioDetector4Type = 127
        RadioDetector5Type = 128
        RadioDetector6Type = 129
        RadioDetector7Type = 130
        RadioDetector8Type = 131
        ''' <summary>
        ''' The server URLs and ports follow the phone numbers as text fields. The encoders write
        ''' each port as ASCII digits, not as a binary number, and the decoders read them back the
        ''' same way.
        ''' </summary>
        Server1URL = 132
        Server2URL = 133
        Server1PortNumber = 134
        Server2PortNumber = 135

        ''' <summary>
        ''' The system options map onto bytes 544 to 561 in both memory maps, one byte each.
        ''' </summary>
        SystemLightDim = 136 'Removed Touch Control as introduced 2 parameters to enable AutoDim options MediGuardians only
        SystemListenPin = 137
        SystemMicrophoneSensitivity = 138
        SystemSpeakerVolume = 139
        SystemLineBalance = 140
        SystemLineOutLevel = 141
        SystemLineInLevel = 142
        SystemLineInLevelDTMF = 143
        SystemLineInLevelTone = 144
        SystemLineInLevelModem = 145
        SystemLineOutLevelDTMF = 146
        SystemLineOutLevelTone = 147
        SystemLineOutLevelModem = 148
        SystemReportPreTime = 149
        SystemReportToneTime = 150
        SystemReportQuiteTime = 151
        SystemReportBetweenTime = 152
        SystemRadioRepeater = 153

        ''' <summary>
        ''' The Weeks members have option lists in getOptionsList, but neither memory map has a byte
        ''' for them and no encoder writes them, so their values never reach the unit.
        ''' </summary>
        TimersSystemCall1Weeks = 154 'Changed to 4 call times with day and 2 weeks
        TimersSystemCall1Day = 155 'Changed to 4 call times with day and 2 weeks
        TimersSystemCall1Hour = 156
        TimersSystemCall1Minute = 157
        ''' <summary>
        ''' Unlike slots 1, 3 and 4, slot 2 lists Day before Weeks. Every use refers to the members
        ''' by name and the values are assigned explicitly, so this order has no effect.
        ''' </summary>
        TimersSystemCall2Day = 158
        TimersSystemCall2Weeks = 159
        TimersSystemCall2Hour = 160
        TimersSystemCall2Minute = 161
        TimersSystemCall3Weeks = 162
        TimersSystemCall3Day = 163
        TimersSystemCall3Hour = 164
        TimersSystemCall3Minute = 165
        TimersSystemCall4Weeks = 166
        TimersSystemCall4Day = 167
        TimersSystemCall4Hour = 168
        TimersSystemCall4Minute = 169
        ''' <summary>
        ''' Before version 22 repeat, interval and away mode are one byte each. From version 22 on,
        ''' repeat and away mode share byte 576 and the interval moves to 577.
        ''' </summary>
        TimersSystemCallRepeat = 170
        TimersSystemCallInterval = 171
        TimersSystemCallAwayMode = 172

        ''' <summary>
        ''' The test and overdue timers have one slot each. Both memory maps give them three bytes:
        ''' day, hour and minute.
        ''' </summary>
        TimersTestCall1Day = 173 'CHANGED WEEKS TO DAYS
        TimersTestCall1Weeks = 174
        TimersTestCall1Hour = 175
        TimersTestCall1Minute = 176

        TimersOverdue1Day = 177 'CHANGED WEEKS TO DAYS
        TimersOverdue1Weeks = 178
        TimersOverdue1Hour = 179
        TimersOverdue1Minute = 180


        NumberOfItems = 181
    End Enum

    ''' <summary>
    ''' Byte offsets in the memory image for versions below 22. A multi-byte field starts at the
    ''' listed offset: radio ID codes and encryption keys take 4 bytes and encryption counters 2.
    ''' ASCII fields take the lengths passed to PlaceAsciiInBuffer in the encoders. Example:
    ''' PhoneNumberPrimary at 72 with 30 bytes ends at 101, one before PhoneNumberSecondary.
    ''' </summary>
    Public Enum MemoryMapV10
        ''' <summary>
        ''' The account number takes 60 to 71 (12 bytes). The phone numbers follow in 30-byte steps
        ''' at 72, 102, 132 and 162, so the last one ends at 191, one byte before Server1URL.
        ''' </summary>
        ClientAccountNumber = 60
        PhoneNumberPrimary = 72
        PhoneNumberSecondary = 102
        PhoneNumberMobile1 = 132
        PhoneNumberMobile2 = 162
        ''' <summary>
        ''' Server1URL spans 192 to 221 (30 bytes). No encoder writes bytes 222 to 226, and the
        ''' port's five ASCII digits take 227 to 231.
        ''' </summary>
        Server1URL = 192
        Server1PortNumber = 227
        Server2URL = 232
        ''' <summary>
        ''' Server2URL spans 232 to 261. Server2PortNumber ends at 271, right before the first radio
        ''' ID code at 272.
        ''' </summary>
        Server2PortNumber = 267
        ''' <summary>
        ''' The eight key ID codes take 4 bytes each, 272 to 303. The detector ID codes follow at
        ''' 304 to 335, so slot n of either group is slot 1 plus 4(n - 1).
        ''' </summary>
        RadioKey1IDCode = 272
        RadioKey2IDCode = 276
        RadioKey3IDCode = 280
        RadioKey4IDCode = 284
        RadioKey5IDCode = 288
        RadioKey6IDCode = 292
        RadioKey7IDCode = 296
        RadioKey8IDCode = 300
        ''' <summary>
        ''' RadioDetector1IDCode is RadioKey1IDCode + 32, which is eight key slots of four bytes
        ''' later.
        ''' </summary>
        RadioDetector1IDCode = 304
        RadioDetector2IDCode = 308
        RadioDetector3IDCode = 312
        RadioDetector4IDCode = 316
        RadioDetector5IDCode = 320
        RadioDetector6IDCode = 324
        RadioDetector7IDCode = 328
        RadioDetector8IDCode = 332
        ''' <summary>
        ''' Types are one byte per slot: keys at 336 to 343, detectors at 344 to 351. The encoders
        ''' reach slot n as slot 1 plus n - 1.
        ''' </summary>
        RadioKey1Type = 336
        RadioKey2Type = 337
        RadioKey3Type = 338
        RadioKey4Type = 339
        RadioKey5Type = 340
        RadioKey6Type = 341
        RadioKey7Type = 342
        RadioKey8Type = 343
        RadioDetector1Type = 344
        RadioDetector2Type = 345
        RadioDetector3Type = 346
        RadioDetector4Type = 347
        RadioDetector5Type = 348
        RadioDetector6Type = 349
        RadioDetector7Type = 350
        RadioDetector8Type = 351
        ''' <summary>
        ''' Options are one byte per slot: keys at 352 to 359, detectors at 360 to 367.
        ''' RadioDetector8Option at 367 is the inclusive end of the first transfer range.
        ''' </summary>
        RadioKey1Option = 352
        RadioKey2Option = 353
        RadioKey3Option = 354
        RadioKey4Option = 355
        RadioKey5Option = 356
        RadioKey6Option = 357
        RadioKey7Option = 358
        RadioKey8Option = 359
        RadioDetector1Option = 360
        RadioDetector2Option = 361
        RadioDetector3Option = 362
        RadioDetector4Option = 363
        RadioDetector5Option = 364
        RadioDetector6Option = 365
        RadioDetector7Option = 366
        RadioDetector8Option = 367

        ''' <summary>
        ''' Encryption keys take 4 bytes each and encryption counters 2 bytes each, together
        ''' occupying 368 to 463. No encoder writes them, so they stay zero in a built image. The
        ''' ranges in getAddressBlocks leave them out of every transfer.
        ''' </summary>
        RadioKey1EncryptionKey = 368
        RadioKey2EncryptionKey = 372
        RadioKey3EncryptionKey = 376
        RadioKey4EncryptionKey = 380
        RadioKey5EncryptionKey = 384
        RadioKey6EncryptionKey = 388
        RadioKey7EncryptionKey = 392
        RadioKey8EncryptionKey = 396

        RadioDetector1EncryptionKey = 400
        RadioDetector2EncryptionKey = 404
        RadioDetector3EncryptionKey = 408
        RadioDetector4EncryptionKey = 412
        RadioDetector5EncryptionKey = 416
        RadioDetector6EncryptionKey = 420
        RadioDetector7EncryptionKey = 424
        RadioDetector8EncryptionKey = 428

        RadioKey1EncryptionCounter = 432
        RadioKey2EncryptionCounter = 434
        RadioKey3EncryptionCounter = 436
        RadioKey4EncryptionCounter = 438
        RadioKey5EncryptionCounter = 440
        RadioKey6EncryptionCounter = 442
        RadioKey7EncryptionCounter = 444
        RadioKey8EncryptionCounter = 446

        RadioDetector1EncryptionCounter = 448
        RadioDetector2EncryptionCounter = 450
        RadioDetector3EncryptionCounter = 452
        RadioDetector4EncryptionCounter = 454
        RadioDetector5EncryptionCounter = 456
        RadioDetector6EncryptionCounter = 458
        RadioDetector7EncryptionCounter = 460
        RadioDetector8EncryptionCounter = 462

        ''' <summary>
        ''' The inputs at 464 and 465 begin the second transfer range; bytes 466 to 483 have no
        ''' mapped field.
        ''' </summary>
        Input1 = 464
        Input2 = 465

        ''' <summary>
        ''' Outputs take 484 to 487. Bytes 466 to 483 and 488 to 503 have no mapped field but lie
        ''' inside the second transfer range, so they are sent as the zeros the encoders leave
        ''' there.
        ''' </summary>
        Output1 = 484
        Output2 = 485
        Output3 = 486
        OutputRadio = 487

        ''' <summary>
        ''' Preferences take 504 to 523. Bytes 524 to 543 are unmapped and are also sent as zero.
        ''' </summary>
        PreferencesUnitButtonsFunction = 504
        PreferencesUnitButtonsChannel = 505
        PreferencesExitTime = 506
        PreferencesPreAlarmTime = 507
        PreferencesLockout = 508
        PreferencesSupervision = 509
        PreferencesInactivityTimer = 510
        PreferencesInactivityRestore = 511
        PreferencesQuite = 512
        PreferencesPhonePriority = 513
        PreferencesAnswerCall = 514
        PreferencesCallbackMainUnit = 515
        PreferencesCallbackPendant = 516
        PreferencesCallbackDetector = 517
        PreferencesCallbackInput = 518
        PreferencesPABXTones = 519
        PreferencesPhoneRings = 520
        PreferencesCountryDial = 521
        PreferencesRemoteAccess = 522
        PreferencesRS232BaudRate = 523

        ''' <summary>
        ''' System options take 544 to 561. Bytes 562 and 563 are unmapped and lie inside the second
        ''' range.
        ''' </summary>
        SystemLightDim = 544        'Removed Touch Control as introduced 2 parameters to enable AutoDim options MediGuardians only
        SystemListenPin = 545
        SystemMicrophoneSensitivity = 546
        SystemSpeakerVolume = 547
        SystemLineBalance = 548
        ''' <summary>
        ''' SystemLineInLevel comes before SystemLineOutLevel here, the reverse of their
        ''' ProductOption order. Both are read and written by name, so the two orders never have to
        ''' agree.
        ''' </summary>
        SystemLineInLevel = 549
        SystemLineOutLevel = 550
        SystemLineInLevelDTMF = 551
        SystemLineInLevelTone = 552
        SystemLineInLevelModem = 553
        SystemLineOutLevelDTMF = 554
        SystemLineOutLevelTone = 555
        SystemLineOutLevelModem = 556
        SystemReportPreTime = 557
        SystemReportToneTime = 558
        SystemReportQuiteTime = 559
        SystemReportBetweenTime = 560
        SystemRadioRepeater = 561

        ''' <summary>
        ''' In this map the timer bytes 564 to 575 hold a single system call time, repeat, interval,
        ''' away mode, test time and overdue time, one byte each.
        ''' </summary>
        TimersSystemCallDay = 564
        TimersSystemCallHour = 565
        TimersSystemCallMinute = 566
        TimersSystemCallRepeat = 567
        TimersSystemCallInterval = 568
        TimersSystemCallAwayMode = 569
        TimersTestCallDay = 570
        TimersTestCallHour = 571
        TimersTestCallMinute = 572
        TimersOverdueDay = 573
        TimersOverdueHour = 574
        TimersOverdueMinute = 575

        ''' <summary>
        ''' Report options take 584 to 598. The RS232 and SMS flag bytes at 593 and 596 each hold
        ''' four separate bits rather than one value.
        ''' </summary>
        ReportMode = 584
        ReportManualTest = 585
        ReportRestore = 586
        ReportOpenClose = 587
        ReportMainsFailDelay = 588
        ReportMainsFailRepeat = 589
        ReportLowBatteryMainUnit = 590
        ReportLowBatteryDetectors = 591
        ReportRS232Tx = 592
        ReportRS232TxZenritro = 593
        ''' <summary>
        ''' ReportRS232TxPoll follows the RS232 flag byte directly at 594. The SMS group then runs
        ''' from 595 to 598, and only version 16 and later fills it.
        ''' </summary>
        ReportRS232TxPoll = 594
        ReportSMSTx = 595
        ReportSMSTxZenritro = 596
        ReportSMSTxPoll = 597
        ReportSMSResponse = 598

        ''' <summary>
        ''' Each melody slot is 32 bytes: one tempo byte followed by up to 30 tune characters. Slot
        ''' 2 therefore starts at 604 + 32 = 636.
        ''' </summary>
        MelodyDoorbell1Tempo = 604
        ''' <summary>
        ''' Tunes are written with a length of 30, so the first tune occupies 605 to 634. Byte 635
        ''' stays zero, and the next tempo starts at 636.
        ''' </summary>
        MelodyDoorbell1Tune = 605
        MelodyDoorbell2Tempo = 636
        MelodyDoorbell2Tune = 637
        MelodyDoorbell3Tempo = 668
        MelodyDoorbell3Tune = 669
        ''' <summary>
        ''' The ring melody is the fourth slot, 604 + 3 x 32 = 700. Its tune runs from 701 to 730.
        ''' </summary>
        MelodyRingTempo = 700
        MelodyRingTune = 701

        ''' <summary>
        ''' Byte 731, just after the ring tune, and bytes 738 to 751 after the daylight saving block
        ''' are unmapped.
        ''' </summary>
        DaylightSavingBeginOrdinal = 732
        DaylightSavingBeginDay = 733
        DaylightSavingBeginMonth = 734
        DaylightSavingEndOrdinal = 735
        DaylightSavingEndDay = 736
        DaylightSavingEndMonth = 737

        ''' <summary>
        ''' CellularAPN occupies 752 to 771 (20 bytes); CellularPollTime starts at 773.
        ''' </summary>
        CellularAPN = 752
        ''' <summary>
        ''' CellularPollTime follows the APN after a one-byte gap; byte 772 is never written.
        ''' </summary>
        CellularPollTime = 773
        CellularMode = 774
        CellularInLevel = 775
        CellularInAttenuation = 776
        CellularOutLevel = 777
        CellularOutAttenuation = 778
        CellularSidetoneGain = 779
        CellularNetworkAMR = 780
        ''' <summary>
        ''' The cellular bytes from 773 to 781 are one option each. CellularNetworkRate at 781 is
        ''' the last field in images below version 21.
        ''' </summary>
        CellularNetworkRate = 781

        ''' <summary>
        ''' FinalAddressV10 has the same value as CellularNetworkRate (781), the last byte of images
        ''' below version 21. It marks an end address, not a separate field.
        ''' </summary>
        FinalAddressV10 = 781

        ''' <summary>
        ''' Bytes 782 and 783 are unmapped. The network user starts at 784, so it exists only in
        ''' images sized for version 21 or later.
        ''' </summary>
        CellularNetworkUser = 784
        CellularNetworkPassword = 832

        ''' <summary>
        ''' CellularNetworkUser takes 784 to 831 (48 bytes) and CellularNetworkPassword 832 to 847
        ''' (16 bytes). FinalAddressV21 at 848 is the inclusive end used for the version 21 image.
        ''' </summary>
        FinalAddressV21 = 848

    End Enum

    ''' <summary>
    ''' Offsets inside the status read (512 to 601). They overlap program option offsets numerically
    ''' but belong to a different data type, so they apply only to ProductStatus data. Each radio
    ''' status is a 4-byte value with the least significant byte first.
    ''' </summary>
    Public Enum MemoryMapEventsV1
        ''' <summary>
        ''' The main unit status takes 512 to 515. Each following status word is four bytes further
        ''' on, so key n starts at 516 + 4(n - 1) and detector n at 548 + 4(n - 1); detector 8 is
        ''' 576 to 579.
        ''' </summary>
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
        ''' <summary>
        ''' The four input status words take 580 to 595 and complete the run of four-byte values
        ''' before the single bit-field bytes.
        ''' </summary>
        StatusInput1 = 580
        StatusInput2 = 584
        StatusInput3 = 588
        StatusInput4 = 592
        ''' <summary>
        ''' StatusMainSystem and StatusSystemFault are single bit-field bytes. Bytes 598 to 600 are
        ''' not read, and StatusOutputs is the byte at 601.
        ''' </summary>
        StatusMainSystem = 596
        ''' <summary>
        ''' DecodeStatusDataV1 reads this byte bit by bit: bit 0 mains fail reported, bits 1 to 3
        ''' mains fail time, bits 4 and 5 line fail time, bit 6 port fail and bit 7 battery fail.
        ''' </summary>
        StatusSystemFault = 597
        ''' <summary>
        ''' StatusOutputs at 601 is the inclusive end of the status range that getAddressBlocks
        ''' requests, so a status read returns 90 bytes.
        ''' </summary>
        StatusOutputs = 601
    End Enum

    ''' <summary>
    ''' Byte offsets in the memory image for version 22 and later. Every offset matches MemoryMapV10
    ''' except the timer bytes 564 to 583. Here those bytes hold four system call times, a packed
    ''' repeat and away byte, the interval, then the test and overdue times. An image built with one
    ''' map must therefore never be decoded with the other.
    ''' </summary>
    Public Enum MemoryMapV22
        ''' <summary>
        ''' Every offset from here to SystemRadioRepeater at 561 equals its MemoryMapV10 value, so
        ''' the first transfer range and most of the second are shared by both maps.
        ''' </summary>
        ClientAccountNumber = 60
        PhoneNumberPrimary = 72
        PhoneNumberSecondary = 102
        PhoneNumberMobile1 = 132
        PhoneNumberMobile2 = 162
        Server1URL = 192
        Server1PortNumber = 227
        Server2URL = 232
        Server2PortNumber = 267
        RadioKey1IDCode = 272
        RadioKey2IDCode = 276
        RadioKey3IDCode = 280
        RadioKey4IDCode = 284
        RadioKey5IDCode = 288
        RadioKey6IDCode = 292
        RadioKey7IDCode = 296
        RadioKey8IDCode = 300
        RadioDetector1IDCode = 304
        RadioDetector2IDCode = 308
        RadioDetector3IDCode = 312
        RadioDetector4IDCode = 316
        RadioDetector5IDCode = 320
        RadioDetector6IDCode = 324
        RadioDetector7IDCode = 328
        RadioDetector8IDCode = 332
        RadioKey1Type = 336
        RadioKey2Type = 337
        RadioKey3Type = 338
        RadioKey4Type = 339
        RadioKey5Type = 340
        RadioKey6Type = 341
        RadioKey7Type = 342
        RadioKey8Type = 343
        RadioDetector1Type = 344
        RadioDetector2Type = 345
        RadioDetector3Type = 346
        RadioDetector4Type = 347
        RadioDetector5Type = 348
        RadioDetector6Type = 349
        RadioDetector7Type = 350
        RadioDetector8Type = 351
        RadioKey1Option = 352
        RadioKey2Option = 353
        RadioKey3Option = 354
        RadioKey4Option = 355
        RadioKey5Option = 356
        RadioKey6Option = 357
        RadioKey7Option = 358
        RadioKey8Option = 359
        RadioDetector1Option = 360
        RadioDetector2Option = 361
        RadioDetector3Option = 362
        RadioDetector4Option = 363
        RadioDetector5Option = 364
        RadioDetector6Option = 365
        RadioDetector7Option = 366
        RadioDetector8Option = 367
        RadioKey1EncryptionKey = 368
        RadioKey2EncryptionKey = 372
        RadioKey3EncryptionKey = 376
        RadioKey4EncryptionKey = 380
        RadioKey5EncryptionKey = 384
        RadioKey6EncryptionKey = 388
        RadioKey7EncryptionKey = 392
        RadioKey8EncryptionKey = 396
        RadioDetector1EncryptionKey = 400
        RadioDetector2EncryptionKey = 404
        RadioDetector3EncryptionKey = 408
        RadioDetector4EncryptionKey = 412
        RadioDetector5EncryptionKey = 416
        RadioDetector6EncryptionKey = 420
        RadioDetector7EncryptionKey = 424
        RadioDetector8EncryptionKey = 428
        RadioKey1EncryptionCounter = 432
        RadioKey2EncryptionCounter = 434
        RadioKey3EncryptionCounter = 436
        RadioKey4EncryptionCounter = 438
        RadioKey5EncryptionCounter = 440
        RadioKey6EncryptionCounter = 442
        RadioKey7EncryptionCounter = 444
        RadioKey8EncryptionCounter = 446
        RadioDetector1EncryptionCounter = 448
        RadioDetector2EncryptionCounter = 450
        RadioDetector3EncryptionCounter = 452
        RadioDetector4EncryptionCounter = 454
        RadioDetector5EncryptionCounter = 456
        RadioDetector6EncryptionCounter = 458
        RadioDetector7EncryptionCounter = 460
        RadioDetector8EncryptionCounter = 462
        Input1 = 464
        Input2 = 465
        Output1 = 484
        Output2 = 485
        Output3 = 486
        OutputRadio = 487
        PreferencesUnitButtonsFunction = 504
        PreferencesUnitButtonsChannel = 505
        PreferencesExitTime = 506
        PreferencesPreAlarmTime = 507
        PreferencesLockout = 508
        PreferencesSupervision = 509
        PreferencesInactivityTimer = 510
        PreferencesInactivityRestore = 511
        PreferencesQuite = 512
        PreferencesPhonePriority = 513
        PreferencesAnswerCall = 514
        PreferencesCallbackMainUnit = 515
        PreferencesCallbackPendant = 516
        PreferencesCallbackDetector = 517
        PreferencesCallbackInput = 518
        PreferencesPABXTones = 519
        PreferencesPhoneRings = 520
        PreferencesCountryDial = 521
        PreferencesRemoteAccess = 522
        PreferencesRS232BaudRate = 523
        SystemLightDim = 544
        SystemListenPin = 545
        SystemMicrophoneSensitivity = 546
        SystemSpeakerVolume = 547
        SystemLineBalance = 548
        SystemLineInLevel = 549
        SystemLineOutLevel = 550
        SystemLineInLevelDTMF = 551
        SystemLineInLevelTone = 552
        SystemLineInLevelModem = 553
        SystemLineOutLevelDTMF = 554
        SystemLineOutLevelTone = 555
        SystemLineOutLevelModem = 556
        SystemReportPreTime = 557
        SystemReportToneTime = 558
        SystemReportQuiteTime = 559
        SystemReportBetweenTime = 560
        SystemRadioRepeater = 561
        ''' <summary>
        ''' Four call slots of three bytes each: slot n starts at 564 + 3(n - 1), so slot 4 is at
        ''' 573 to 575. In MemoryMapV10 these same bytes hold the single call time followed by the
        ''' other timers.
        ''' </summary>
        TimersSystemCall1Day = 564
        TimersSystemCall1Hour = 565
        TimersSystemCall1Minute = 566
        TimersSystemCall2Day = 567
        TimersSystemCall2Hour = 568
        TimersSystemCall2Minute = 569
        TimersSystemCall3Day = 570
        TimersSystemCall3Hour = 571
        TimersSystemCall3Minute = 572
        TimersSystemCall4Day = 573
        TimersSystemCall4Hour = 574
        TimersSystemCall4Minute = 575
        ''' <summary>
        ''' The repeat count lives in bits 0 to 6 of byte 576. DecodeProgramDataV22 reads it back
        ''' with the mask &amp;H7F.
        ''' </summary>
        TimersSystemCallRepeat = 576
        ''' <summary>
        ''' TimersSystemCallAwayMode shares offset 576 with TimersSystemCallRepeat. Bit 7 of that
        ''' byte is away mode and bits 0 to 6 are the repeat count. The two members have the same
        ''' value, so turning a value back into a member name cannot tell them apart.
        ''' </summary>
        TimersSystemCallAwayMode = 576
        ''' <summary>
        ''' The interval sits directly after the packed repeat byte, at 577. The test call time then
        ''' starts at 578.
        ''' </summary>
        TimersSystemCallInterval = 577
        ''' <summary>
        ''' The test call time takes 578 to 580 and the overdue time 581 to 583. The report block
        ''' resumes at 584, as in the older map.
        ''' </summary>
        TimersTestCallDay = 578
        TimersTestCallHour = 579
        TimersTestCallMinute = 580
        TimersOverdueDay = 581
        TimersOverdueHour = 582
        TimersOverdueMinute = 583
        ''' <summary>
        ''' From ReportMode to the end, every offset again equals its MemoryMapV10 value.
        ''' </summary>
        ReportMode = 584
        ReportManualTest = 585
        ReportRestore = 586
        ReportOpenClose = 587
        ReportMainsFailDelay = 588
        ReportMainsFailRepeat = 589
        ReportLowBatteryMainUnit = 590
        ReportLowBatteryDetectors = 591
        ReportRS232Tx = 592
        ReportRS232TxZenritro = 593
        ReportRS232TxPoll = 594
        ReportSMSTx = 595
        ReportSMSTxZenritro = 596
        ReportSMSTxPoll = 597
        ReportSMSResponse = 598
        MelodyDoorbell1Tempo = 604
        MelodyDoorbell1Tune = 605
        MelodyDoorbell2Tempo = 636
        MelodyDoorbell2Tune = 637
        MelodyDoorbell3Tempo = 668
        MelodyDoorbell3Tune = 669
        MelodyRingTempo = 700
        MelodyRingTune = 701
        DaylightSavingBeginOrdinal = 732
        DaylightSavingBeginDay = 733
        DaylightSavingBeginMonth = 734
        DaylightSavingEndOrdinal = 735
        DaylightSavingEndDay = 736
        DaylightSavingEndMonth = 737
        CellularAPN = 752
        CellularPollTime = 773
        CellularMode = 774
        CellularInLevel = 775
        CellularInAttenuation = 776
        CellularOutLevel = 777
        CellularOutAttenuation = 778
        CellularSidetoneGain = 779
        CellularNetworkAMR = 780
        CellularNetworkRate = 781
        CellularNetworkUser = 784
        CellularNetworkPassword = 832
        ''' <summary>
        ''' FinalAddress equals FinalAddressV21, so images for version 21 and for version 22 and
        ''' later are both 849 bytes long.
        ''' </summary>
        FinalAddress = 848
    End Enum

    ''' <summary>
    ''' Codes stored in the RadioDetector option bytes. Unprogrammed is 0 in all three option enums,
    ''' so a zeroed image reads as unprogrammed whatever the model.
    ''' </summary>
    Public Enum DetectorOptions
        Unprogrammed = 0
        ''' <summary>
        ''' Fire, Alarm, Home and Silent take 1 to 4. getOptionsList offers Home and Silent only for
        ''' the two ContactID models.
        ''' </summary>
        Fire = 1
        Alarm = 2
        Home = 3
        Silent = 4
        ''' <summary>
        ''' 15 is Inactivity here but Dementia in both pendant enums. A stored 15 therefore only has
        ''' meaning together with whether the slot is a detector or a key.
        ''' </summary>
        Inactivity = 15
        ''' <summary>
        ''' The doorbell codes 16 to 18 are the same in all three option enums, so a doorbell value
        ''' reads the same whatever the model.
        ''' </summary>
        Doorbell1 = 16
        Doorbell2 = 17
        Doorbell3 = 18
    End Enum

    ''' <summary>
    ''' Codes for key options on the two ContactID models. Panic and DelayPanic are 13 and 12 here
    ''' but 12 and 13 in PendantOptions. Value 10 means Medical here but Security in PendantOptions.
    ''' A stored code must therefore be read with the enum that matches the customer's model.
    ''' </summary>
    Public Enum SecurityPendantOptions
        Unprogrammed = 0
        ''' <summary>
        ''' Security is 9 here but 10 in PendantOptions. That shift is also why the value 10 means
        ''' Medical here and Security there.
        ''' </summary>
        Security = 9
        Medical = 10
        Duress = 11
        ''' <summary>
        ''' Declared before DelayPanic, but only the values matter. getOptionsList lists Delay Panic
        ''' (12) before Panic (13).
        ''' </summary>
        Panic = 13
        DelayPanic = 12
        Answer = 14
        Dementia = 15
        Doorbell1 = 16
        Doorbell2 = 17
        Doorbell3 = 18
    End Enum

    ''' <summary>
    ''' Codes for key and input options on every model except the two ContactID models. See
    ''' SecurityPendantOptions for the values whose meaning differs.
    ''' </summary>
    Public Enum PendantOptions
        Unprogrammed = 0
        ''' <summary>
        ''' Help, Call and their two combined orders take 5 to 8. The ContactID enum does not use
        ''' these codes at all.
        ''' </summary>
        Help = 5
        ''' <summary>
        ''' The square brackets are needed because Call is a reserved word in Visual Basic.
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

    ''' <summary>
    ''' Single-bit masks. Bit7 selects the away mode bit that shares byte 576 with the repeat count
    ''' from version 22 on.
    ''' </summary>
    Public Enum Bits
        ''' <summary>
        ''' Powers of two, so Bitn equals 2 raised to n; Bit7 is 128, the highest bit of a byte.
        ''' </summary>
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
    ''' Keys of the daylight saving ordinal list (getOptionsList DaylightSavingBeginOrdinal) that
    ''' the daylight saving pages test: First is key 0, the fixed date whose day list is the days
    ''' of the month; CustomDay is key 6, which keeps the day list already shown.
    ''' </summary>
    Public Enum DaylightSavingTimes
        First = 0
        CustomDay = 6
    End Enum

    ''' <summary>
    ''' Always returns True, whatever model or data is involved.
    ''' </summary>
    Friend ReadOnly Property VerifyClientCode() As Boolean Implements ILorroTix.VerifyClientCode
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Read from tblMediMinder on every access, not from the unit image, using cCustomer's
    ''' CustomerID.
    ''' </summary>
    Friend ReadOnly Property ClientAccountNumber() As String Implements ILorroTix.ClientAccountNumber
        Get
            Return LorroTix.getClientAccountNumber(cCustomer.CustomerID, "tblMediMinder", "ClientAccountNumber")
        End Get
    End Property

    Friend ReadOnly Property MaximumPacketDataLength() As Integer Implements ILorroTix.MaximumPacketDataLength
        Get
            ' The same 124 for every model and version.
            Return MAX_PACKET_DATA_LENGTH
        End Get
    End Property

    ''' <summary>
    ''' Returns the last valid address of the program image, inclusive. The encoders use it as the
    ''' ReDim upper bound, so their buffer is one byte longer than this value. Version 22 and up,
    ''' and version 21, both end at 848 (849 bytes). Anything older ends at 781 (782 bytes), which
    ''' has no room for the cellular network user at 784 or the password at 832.
    ''' </summary>
    Friend Default ReadOnly Property PanelDataEndAddress(ByVal ProductModel As LorroTix.ProductModels, ByVal ProductVersion As Integer) As Integer
        Get
            ' Version 22 is tested first, so those versions never reach the LATEST_VERSION test
            ' below.
            If ProductVersion >= 22 Then
                Return MemoryMapV22.FinalAddress
            ElseIf ProductVersion >= LATEST_VERSION Then
                ' Only exactly version 21 reaches this branch, since 22 and above were caught
                ' first; it returns 848.
                Return MemoryMapV10.FinalAddressV21
            Else
                ' Versions 20 and below end at 781.
                Return MemoryMapV10.FinalAddressV10
            End If
        End Get
    End Property

    Public ReadOnly Property NumberOfEventHistoryRecords() As Integer
        Get
            ' Fixed at 192 records for every model and version.
            Return EVENT_HISTORY_RECORDS
        End Get
    End Property

    Public ReadOnly Property LatestVersion() As Integer Implements ILorroTix.LatestVersion
        Get
            Return LATEST_VERSION
        End Get
    End Property

    Public ReadOnly Property DatabaseVersionMSB() As Integer Implements ILorroTix.DatabaseVersionMSB
        Get
            Return DATABASE_VERSION_MSB
        End Get
    End Property

    Public ReadOnly Property DatabaseVersionLSB() As Integer Implements ILorroTix.DatabaseVersionLSB
        Get
            Return DATABASE_VERSION_LSB
        End Get
    End Property

    Public Property UploadCompleted() As Boolean Implements ILorroTix.UploadCompleted
        Get
            Return blnUploadCompleted
        End Get
        Set(ByVal Completed As Boolean)
            blnUploadCompleted = Completed
        End Set
    End Property

    ''' <summary>
    ''' Types not listed return DefaultValue unchanged, so the caller's fallback applies to anything
    ''' this product does not override. ProductTime returns the last value set or decoded, which is
    ''' DateTime.MinValue until then.
    ''' </summary>
    Public Function getValue(ByVal ValueType As ILorroTix.ValueTypes, ByVal DefaultValue As Object) As Object Implements ILorroTix.getValue
        ' Every Case returns at once, so the order of the Cases has no effect on the result.
        Select Case ValueType
            Case ILorroTix.ValueTypes.DirectConnectBaudRate
                Return DirectConnectBaudRate
            Case ILorroTix.ValueTypes.AutoBaudRates
                ' A new list on every call, so the caller can reorder or trim it without affecting
                ' later calls.
                Return getAutoBaudRateList()
            Case ILorroTix.ValueTypes.DirectConnectReceiveTransmitGap
                Return DirectConnectReceiveTransmitGap  '1 second gap between receiving and transmitting
            Case ILorroTix.ValueTypes.ModemCommsReceiveTransmitGap
                Return ModemCommsReceiveTransmitGap '1 second gap between receiving and transmitting
            Case ILorroTix.ValueTypes.ConstantCarrier
                ' Always True for this product.
                Return True
            Case ILorroTix.ValueTypes.UDLCommsFunctionList
                ' Returns the stored list object itself, not a copy. It is Nothing until
                ' CreateUDLCommsFunctionList or RequestSendStructuredCommand has run once.
                Return UDLCommsFunctionList
            Case ILorroTix.ValueTypes.ProductTime
                Return ProductTime
            Case ILorroTix.ValueTypes.ModemBaudRate
                ' A fixed 1200 for modem links, whatever the model or version.
                Return 1200
            Case Else
                ' Any value type not listed above falls through here and gets the caller's own
                ' default.
                Return DefaultValue
        End Select
    End Function

    ''' <summary>
    ''' Built fresh on each call, fastest rate first, so callers may change the returned list
    ''' freely.
    ''' </summary>
    Public Function getAutoBaudRateList() As List(Of Integer)
        Dim ReturnList As New List(Of Integer)
        ReturnList.Add(115200)
        ReturnList.Add(57600)
        ReturnList.Add(38400)
        ReturnList.Add(19200)
        ReturnList.Add(9600)
        Return ReturnList
    End Function

    ''' <summary>
    ''' Clears the change flags of all NumberOfItems options.
    ''' </summary>
    Friend Sub ResetProductOptionsChanged()
        CheckData.ResetItemsChanged(ProductOption.NumberOfItems)
    End Sub

    ''' <summary>
    ''' Interface entry point that only forwards to the Friend method, so both names clear the same
    ''' NumberOfItems flags.
    ''' </summary>
    Private Sub ResetProductOptionsChanged1() Implements ILorroTix.ResetProductOptionsChanged
        ResetProductOptionsChanged()
    End Sub


    ''' <summary>
    ''' True only for the two ContactID models. getOptionsList gives the same two models the
    ''' security key, input and button lists.
    ''' </summary>
    Public Shared Function IsSecurity(ProductModel As LorroTix.ProductModels) As Boolean
        ' Both ContactID models are matched by a single Case.
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinderContactID,
                 LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' True only for the British DTMF model. Every other model, including Unknown, gives False.
    ''' </summary>
    Public Shared Function IsBritishDTMF(ProductModel As LorroTix.ProductModels) As Boolean
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinderBritishDTMF   'Zensavio MediMinder
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Remembers the selected page key, so a later getProductDetailsDisplay with CurrentPage can
    ''' reopen it.
    ''' </summary>
    Private Sub SetCurrentPage(ByVal SelectedPage As String) Handles MediMinderPages.SelectedPageChanged
        strCurrentPage = SelectedPage
    End Sub

    ''' <summary>
    ''' Program options move as two inclusive address ranges. Bytes 0 to 59 lie before them and are
    ''' never sent or received. The radio encryption keys and counters at 368 to 463 lie between
    ''' them and are also never moved. Example for version 21: 60 to 367 (308 bytes) and 464 to 848
    ''' (385 bytes). For version 16 the second range is 464 to 781 (318 bytes). A data type not
    ''' handled below returns an empty list.
    ''' </summary>
    Friend Function getAddressBlocks(ByVal CustomerProductDetails As clsCustomer, ByVal CommsFunction As UDLCommsFunction) As List(Of AddressRange)
        ' Starts empty; a data type that matches no Case below is returned this way.
        Dim AddressBlocks As New List(Of AddressRange)
        Select Case CommsFunction.DataType
            Case LorroTix.ProductDataTypes.ProgramOptionsData
                ' Send and receive use the same two ranges, so a receive covers exactly the bytes
                ' a send would overwrite. A transmission type other than SendData or ReceiveData
                ' adds nothing and returns an empty list.
                If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then  'REAL TASK SEND DATA TO UNIT(s)
                    ' The V22 and V10 names resolve to the same numbers for the fixed range ends,
                    ' 60, 367 and 464. The two branches therefore differ only in the end address
                    ' that PanelDataEndAddress supplies.
                    If CustomerProductDetails.Version >= 22 Then
                        AddressBlocks.Add(New AddressRange(MemoryMapV22.ClientAccountNumber, MemoryMapV22.RadioDetector8Option))
                        ' PanelDataEndAddress returns 848 for these versions, so the second range
                        ' here is 464 to 848, 385 bytes.
                        AddressBlocks.Add(New AddressRange(MemoryMapV22.Input1, PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                    Else
                        ' Version 21 and below take this branch.
                        AddressBlocks.Add(New AddressRange(MemoryMapV10.ClientAccountNumber, MemoryMapV10.RadioDetector8Option))
                        ' The end is 848 for version 21 and 781 for anything older, which gives
                        ' 385 or 318 bytes for this range.
                        AddressBlocks.Add(New AddressRange(MemoryMapV10.Input1, PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                    End If
                ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                    ' Mirrors the send branch exactly, so a receive covers the same bytes a send
                    ' writes.
                    If CustomerProductDetails.Version >= 22 Then
                        AddressBlocks.Add(New AddressRange(MemoryMapV22.ClientAccountNumber, MemoryMapV22.RadioDetector8Option))
                        AddressBlocks.Add(New AddressRange(MemoryMapV22.Input1, PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                    Else
                        AddressBlocks.Add(New AddressRange(MemoryMapV10.ClientAccountNumber, MemoryMapV10.RadioDetector8Option))
                        AddressBlocks.Add(New AddressRange(MemoryMapV10.Input1, PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                    End If
                End If
            Case LorroTix.ProductDataTypes.EventsHistoryData
                ' 192 records of 16 bytes each, 0 to 3071 inclusive; DecodeEventHistoryDataV10
                ' walks exactly this span.
                AddressBlocks.Add(New AddressRange(0, EVENT_HISTORY_LENGTH - 1))
            Case LorroTix.ProductDataTypes.ProductStatus
                ' Status is requested from 512 to 601 inclusive. DecodeStatusDataV1 reads these
                ' same absolute addresses.
                AddressBlocks.Add(New AddressRange(MemoryMapEventsV1.StatusMainUnit, MemoryMapEventsV1.StatusOutputs))
            Case LorroTix.ProductDataTypes.SmartHouseControlCommand
                ' Three bytes, addresses 0 to 2 inclusive.
                AddressBlocks.Add(New AddressRange(0, 2))
        End Select
        ' A new list on every call; nothing here keeps a reference to it.
        Return AddressBlocks
    End Function

    ''' <summary>
    ''' Interface wrapper that passes both arguments through unchanged.
    ''' </summary>
    Private Function getAddressBlocks1(CustomerProductDetails As clsCustomer, CommsFunction As UDLCommsFunction) As List(Of AddressRange) Implements ILorroTix.getAddressBlocks
        Return getAddressBlocks(CustomerProductDetails, CommsFunction)
    End Function

    ''' <summary>
    ''' Pages that have not been built are Nothing and are skipped. Only one of the two timer pages
    ''' exists at a time, because setNodes creates one according to cCustomer.Version.
    ''' </summary>
    Friend Sub UpdateDatabaseFromPages()
        ' Each built page's SaveFormData is called in turn. The event history page is the only
        ' built page with no save call in this routine.
        If MediMinderClientPhoneServer IsNot Nothing Then MediMinderClientPhoneServer.SaveFormData()
        If MediMinderReport IsNot Nothing Then MediMinderReport.SaveFormData()
        If MediMinderCellular IsNot Nothing Then MediMinderCellular.SaveFormData()
        If MediMinderClientPhoneServer IsNot Nothing Then MediMinderClientPhoneServer.SaveFormData()
        If MediMinderPreferences IsNot Nothing Then MediMinderPreferences.SaveFormData()
        If MediMinderRadioDevices IsNot Nothing Then MediMinderRadioDevices.SaveFormData()
        If MediMinderDoorbellTunes IsNot Nothing Then MediMinderDoorbellTunes.SaveFormData()
        If MediMinderIO IsNot Nothing Then MediMinderIO.SaveFormData()
        If MediMinderSystem IsNot Nothing Then MediMinderSystem.SaveFormData()
        If MediMinderTimers IsNot Nothing Then MediMinderTimers.SaveFormData()
        ' Only one of the two timer saves can run, because only one timer page exists at a time.
        If MediMinderTimersV22 IsNot Nothing Then MediMinderTimersV22.SaveFormData()
        If MediMinderDaylightSaving IsNot Nothing Then MediMinderDaylightSaving.SaveFormData()
        ' The time page is saved last.
        If MediMinderTime IsNot Nothing Then MediMinderTime.SaveFormData()
    End Sub

    ''' <summary>
    ''' Interface wrapper for the save routine.
    ''' </summary>
    Private Sub UpdateDatabaseFromPages1() Implements ILorroTix.UpdateDatabaseFromPages
        UpdateDatabaseFromPages()
    End Sub

    ''' <summary>
    ''' Full refresh, including the radio devices page.
    ''' </summary>
    Friend Sub RefreshFormData()
        RefreshFormData(False)
    End Sub

    ''' <summary>
    ''' Interface wrapper; it calls the full refresh, including the radio devices page.
    ''' </summary>
    Private Sub RefreshFormData1() Implements ILorroTix.RefreshFormData
        RefreshFormData()
    End Sub

    ''' <summary>
    ''' With DefaultOptionsOnly the radio devices page keeps what it shows. This matches the default
    ''' reset, which leaves tblMediMinderRadio alone.
    ''' </summary>
    Friend Sub RefreshFormData(DefaultOptionsOnly As Boolean)
        ' Each built page is refreshed in turn; pages that are Nothing are skipped by the checks.
        If MediMinderClientPhoneServer IsNot Nothing Then MediMinderClientPhoneServer.RefreshFormData()
        If MediMinderReport IsNot Nothing Then MediMinderReport.RefreshFormData()
        If MediMinderCellular IsNot Nothing Then MediMinderCellular.RefreshFormData()
        If MediMinderPreferences IsNot Nothing Then MediMinderPreferences.RefreshFormData()
        If MediMinderDoorbellTunes IsNot Nothing Then MediMinderDoorbellTunes.RefreshFormData()
        If MediMinderIO IsNot Nothing Then MediMinderIO.RefreshFormData()
        If MediMinderSystem IsNot Nothing Then MediMinderSystem.RefreshFormData()
        If MediMinderTimers IsNot Nothing Then MediMinderTimers.RefreshFormData()
        If MediMinderTimersV22 IsNot Nothing Then MediMinderTimersV22.RefreshFormData()
        If MediMinderDaylightSaving IsNot Nothing Then MediMinderDaylightSaving.RefreshFormData()
        If MediMinderTime IsNot Nothing Then MediMinderTime.RefreshFormData()
        ' Unlike the save routine, the refresh also covers the event history page.
        If MediMinderEventsHistory IsNot Nothing Then MediMinderEventsHistory.RefreshFormData()
        ' Only a full refresh reaches the radio devices page.
        If Not DefaultOptionsOnly Then
            If MediMinderRadioDevices IsNot Nothing Then MediMinderRadioDevices.RefreshFormData()
        End If
    End Sub

    ''' <summary>
    ''' Every call disposes the previous page set and builds a new one. Edits on the old pages are
    ''' lost unless UpdateDatabaseFromPages ran first.
    ''' </summary>
    Friend Function getProductDetailsDisplay(DataForm As LorroTix.PagesToShow) As Control
        ' A host left by an earlier call exists here. It and its pages are disposed before the new
        ' set is built.
        If MediMinderPages IsNot Nothing Then
            CloseProductForms()
        End If
        ' Assigning the WithEvents field attaches this class's Handles clauses to the new host, so
        ' its page change, close, hang up, default and transfer requests reach the handlers here.
        MediMinderPages = New pageProductDetails3
        ' Showing the default button lets the host raise RequestDefault, which
        ' MediMinderPages_RequestDefault handles.
        MediMinderPages.ShowDefaultButton = True
        ' This Select has only Case Else, so every model gets the same logo.
        Select Case cCustomer.ProductModel
            Case Else
                MediMinderPages.LogoImage = My.Resources.ZensavioLogo40
        End Select
        ' The two models matched here share one product image; every other model, including
        ' Unknown, gets the other.
        Select Case cCustomer.ProductModel
            Case LorroTix.ProductModels.ZensavioMediGuardian_ContactID,
                 LorroTix.ProductModels.ZensavioMediGuardian_Ademco
                MediMinderPages.ProductImage = My.Resources.MediGuardian58x40
            Case Else
                MediMinderPages.ProductImage = My.Resources.MediMinder40H
        End Select
        ' setNodes creates the pages and the tree before any page is selected, so the node keys
        ' used below already exist.
        setNodes(MediMinderPages)
        ' The name text comes from the shared product type lookup for cCustomer's model.
        MediMinderPages.lblProductName.Text = LorroTix.ProductTypeText(cCustomer.ProductModel)
        ' The version is stored times ten: 16 shows as Version 1.6 and 22 as Version 2.2.
        MediMinderPages.lblProductVersion.Text = "Version " & CSng(cCustomer.Version / 10).ToString("F1")
        ' Set only when the display is built; a later change of connection state is not reflected
        ' until the next rebuild.
        MediMinderPages.ShowHangUpButton = cCustomer.Connected
        ' This text must stay in step with MediMinderPages_RequestDefault, which keeps the radio
        ' table and refreshes without the radio page.
        MediMinderPages.DefaultMessage = "All Options will be set to Default Values except Radio Devices." & vbNewLine &
                                         "Are you sure you want to continue?"
        ' Any other PagesToShow value leaves the selection to pageProductDetails3. CurrentPage
        ' uses strCurrentPage, which is Nothing until a page has been selected.
        Select Case DataForm
            Case LorroTix.PagesToShow.FirstPage
                ' ClientPhoneReports is the key of the first child node that setNodes builds.
                MediMinderPages.SelectedPage = "ClientPhoneReports"
            Case LorroTix.PagesToShow.CurrentPage
                MediMinderPages.SelectedPage = strCurrentPage
        End Select
        ' Returned as a Control for the caller to place; this method does not set its parent.
        Return MediMinderPages
    End Function

    ''' <summary>
    ''' Interface wrapper for the display builder.
    ''' </summary>
    Private Function getProductDetailsDisplay1(DataForm As LorroTix.PagesToShow) As Control Implements ILorroTix.getProductDetailsDisplay
        Return getProductDetailsDisplay(DataForm)
    End Function

    ''' <summary>
    ''' Creates every page and the tree. Node keys are what SelectedPage and strCurrentPage refer
    ''' to, and image keys must match the names added to NodeImages.
    ''' </summary>
    Private Sub setNodes(ProductForm As pageProductDetails3)
        ' New page instances every time; getProductDetailsDisplay has already disposed any earlier
        ' set.
        MediMinderClientPhoneServer = New pageMediMinderClientPhoneServer
        MediMinderReport = New pageMediMinderReport
        MediMinderCellular = New pageMediMinderCellular
        MediMinderPreferences = New pageMediMinderPreferences
        MediMinderRadioDevices = New pageMediMinderRadioDevices
        MediMinderDoorbellTunes = New pageMediMinderMelody
        MediMinderIO = New pageMediMinderIO
        MediMinderSystem = New pageMediMinderSystem
        MediMinderDaylightSaving = New pageMediMinderDaylightSaving
        ' The only page given a reference to this handler when it is constructed.
        MediMinderTime = New pageMediMinderTime(Me)
        ' Because the field is WithEvents, this assignment also hooks the page's upload and
        ' download requests to the shared handler.
        MediMinderEventsHistory = New pageMediMinderEventHistory

        ' 32-bit colour at 16 by 16 pixels. Each name added below is a key that the node builders
        ' pass as ImageKey.
        Dim NodeImages As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
        NodeImages.Images.Add("Options", My.Resources.Options16)
        NodeImages.Images.Add("ProductOptions", My.Resources.ProgramIcon)
        NodeImages.Images.Add("Phone", My.Resources.Phone16B)
        NodeImages.Images.Add("Report", My.Resources.Report16)
        NodeImages.Images.Add("Time", My.Resources.Clock16)
        NodeImages.Images.Add("Sun", My.Resources.Sun16)
        NodeImages.Images.Add("IO", My.Resources.IO16)
        NodeImages.Images.Add("Timer", My.Resources.Timer16)
        NodeImages.Images.Add("Note", My.Resources.NoteB16)
        NodeImages.Images.Add("Transmit", My.Resources.Transmit16)
        NodeImages.Images.Add("Event", My.Resources.Events16)
        NodeImages.Images.Add("Level", My.Resources.Levels16)
        NodeImages.Images.Add("MobilePhone", My.Resources.MobilePhone16)
        NodeImages.Images.Add("History", My.Resources.ClockHistory16)
        ' Handed to the host before the tree nodes, whose image keys refer to names in this list.
        ProductForm.TreeImageList = NodeImages
        ' Top-level nodes go in MainPageList. The option pages go in SubPageList, which becomes
        ' the children of Product Options.
        Dim MainPageList As New List(Of TreeNode)
        Dim SubPageList As New List(Of TreeNode)
        MainPageList.Clear()
        SubPageList.Clear()
        ' The first child. Its key is the one getProductDetailsDisplay selects for
        ' PagesToShow.FirstPage.
        SubPageList.Add(NewTreeNode("ClientPhoneReports", "Client / Phone / Server", MediMinderClientPhoneServer, "Phone"))
        SubPageList.Add(NewTreeNode("RadioDevices", "Radio Devices", MediMinderRadioDevices, "Transmit"))
        SubPageList.Add(NewTreeNode("InputOutput", "Input / Output", MediMinderIO, "IO"))
        ' Built with the overload that sets no image key, so this node shows the tree's default
        ' image.
        SubPageList.Add(NewTreeNode("Preferences", "Preferences", MediMinderPreferences))
        SubPageList.Add(NewTreeNode("System", "System", MediMinderSystem, "Level"))
        SubPageList.Add(NewTreeNode("Cellular", "Cellular", MediMinderCellular, "MobilePhone"))

        ' The remaining children follow in display order: daylight saving, timers, report, then
        ' melody.
        SubPageList.Add(NewTreeNode("DaylightSaving", "Daylight Saving", MediMinderDaylightSaving, "Sun"))
        ' Only one timer page is built, chosen by version. Both use the node key Timers, so a
        ' remembered page key reopens whichever one exists.
        If cCustomer.Version >= 22 Then
            MediMinderTimersV22 = New pageMediMinderTimersV2_2
            SubPageList.Add(NewTreeNode("Timers", "Timers", MediMinderTimersV22, "Timer"))
        Else
            MediMinderTimers = New pageMediMinderTimers
            SubPageList.Add(NewTreeNode("Timers", "Timers", MediMinderTimers, "Timer"))
        End If
        SubPageList.Add(NewTreeNode("Report", "Report", MediMinderReport, "Report"))
        SubPageList.Add(NewTreeNode("Melody", "Melody", MediMinderDoorbellTunes, "Note"))

        ' The Product Options parent carries no page in its Tag; its children hold the option
        ' pages.
        MainPageList.Add(NewTreeNodeWithChildren("ProductOptions", "Product Options", Nothing, SubPageList.ToArray, "ProductOptions"))
        ' Time and Events History are top-level siblings of Product Options, not its children.
        MainPageList.Add(NewTreeNode("Time", "Set Time & Date", MediMinderTime, "Time"))
        MainPageList.Add(NewTreeNode("EventsHistory", "Events History", MediMinderEventsHistory, "History"))
        ' Assigned once, after every node has been built.
        ProductForm.TreeNodes = MainPageList.ToArray
    End Sub

    Private Function NewTreeNode(NodeKey As String, NodeText As String, Page As Control, ImageKey As String) As TreeNode
        ' Name carries the node key that SelectedPage refers to and Tag carries the page control.
        ' ImageKey and SelectedImageKey are the same, so the icon does not change when the node is
        ' selected.
        Dim NewNode As New TreeNode(NodeText)
        NewNode.Name = NodeKey
        NewNode.Tag = Page
        NewNode.ImageKey = ImageKey
        NewNode.SelectedImageKey = ImageKey
        Return NewNode
    End Function

    ''' <summary>
    ''' Leaves ImageKey unset, so the node shows the tree's default image.
    ''' </summary>
    Private Function NewTreeNode(NodeKey As String, NodeText As String, Page As Control) As TreeNode
        Dim NewNode As New TreeNode(NodeText)
        NewNode.Name = NodeKey
        NewNode.Tag = Page
        Return NewNode
    End Function

    Private Function NewTreeNodeWithChildren(NodeKey As String, NodeText As String, Page As Control,
                                             Children As TreeNode(),
                                             ImageKey As String) As TreeNode
        ' The constructor that takes a child array adds those nodes as this node's children.
        Dim NewNode As New TreeNode(NodeText, Children)
        NewNode.Name = NodeKey
        NewNode.Tag = Page
        NewNode.ImageKey = ImageKey
        NewNode.SelectedImageKey = ImageKey
        Return NewNode
    End Function


    ''' <summary>
    ''' Detaches the host from its parent, disposes each page, then disposes the host last. Every
    ''' field is then cleared, so the IsNot Nothing checks elsewhere skip them. A second call finds
    ''' only Nothing and does nothing.
    ''' </summary>
    Friend Sub CloseProductForms()
        If Not MediMinderPages Is Nothing Then
            ' Detaching first removes the host from its container before any of its pages are
            ' disposed.
            MediMinderPages.Parent = Nothing
        End If
        If MediMinderClientPhoneServer IsNot Nothing Then
            MediMinderClientPhoneServer.Dispose()
        End If
        If MediMinderReport IsNot Nothing Then
            MediMinderReport.Dispose()
        End If
        If MediMinderCellular IsNot Nothing Then
            MediMinderCellular.Dispose()
        End If
        If MediMinderPreferences IsNot Nothing Then
            MediMinderPreferences.Dispose()
        End If
        If MediMinderRadioDevices IsNot Nothing Then
            MediMinderRadioDevices.Dispose()
        End If
        If MediMinderDoorbellTunes IsNot Nothing Then
            MediMinderDoorbellTunes.Dispose()
        End If
        If MediMinderIO IsNot Nothing Then
            MediMinderIO.Dispose()
        End If
        If MediMinderSystem IsNot Nothing Then
            MediMinderSystem.Dispose()
        End If
        ' Only one of the two timer pages can be non-Nothing here.
        If MediMinderTimers IsNot Nothing Then
            MediMinderTimers.Dispose()
        End If
        If MediMinderTimersV22 IsNot Nothing Then
            MediMinderTimersV22.Dispose()
        End If
        If MediMinderDaylightSaving IsNot Nothing Then
            MediMinderDaylightSaving.Dispose()
        End If
        If MediMinderTime IsNot Nothing Then
            MediMinderTime.Dispose()
        End If
        If MediMinderEventsHistory IsNot Nothing Then
            MediMinderEventsHistory.Dispose()
        End If
        If MediMinderPages IsNot Nothing Then
            ' The host is disposed last, after every page it displayed.
            MediMinderPages.Dispose()
        End If
        MediMinderClientPhoneServer = Nothing
        MediMinderReport = Nothing
        MediMinderCellular = Nothing
        MediMinderPreferences = Nothing
        MediMinderRadioDevices = Nothing
        MediMinderDoorbellTunes = Nothing
        MediMinderIO = Nothing
        MediMinderSystem = Nothing
        MediMinderTimers = Nothing
        MediMinderTimersV22 = Nothing
        MediMinderDaylightSaving = Nothing
        MediMinderTime = Nothing
        MediMinderEventsHistory = Nothing
        ' Setting the WithEvents field to Nothing also detaches its Handles clauses from the
        ' disposed host.
        MediMinderPages = Nothing
    End Sub

    ''' <summary>
    ''' Interface wrapper for the close routine.
    ''' </summary>
    Private Sub CloseProductForms1() Implements ILorroTix.CloseProductForms
        CloseProductForms()
    End Sub

    ''' <summary>
    ''' Pages are saved to the database before the close request goes out, so edits are kept when
    ''' the host removes the pages.
    ''' </summary>
    Friend Sub CloseProductPages() Handles MediMinderPages.RequestCloseProductDetails
        UpdateDatabaseFromPages()
        RaiseEvent RequestCloseProductPages()
    End Sub

    Friend Sub HangUp() Handles MediMinderPages.RequestHangup
        ' Forwards the host's hang up request as this class's own event and does nothing else.
        RaiseEvent RequestHangUp()
    End Sub

    ''' <summary>
    ''' Accepts only the five models below. While cCustomer.ProductModel is Unknown, the first
    ''' accepted ID fixes the model; after that only the same model matches. Example: with Unknown
    ''' stored, an ID for ZensavioMediGuardian_Ademco is adopted and returned, and a later ID for
    ''' ZensavioMediMinderBritishDTMF returns Unknown. Any other ID returns Unknown and leaves
    ''' cCustomer unchanged.
    ''' </summary>
    Friend Function MatchProductID(ByVal intProductID As Integer) As LorroTix.ProductModels
        ' CType does not check that the integer is a defined model, so an undefined value simply
        ' falls through to Case Else.
        Dim ProductModel As LorroTix.ProductModels = CType(intProductID, LorroTix.ProductModels)
        ' Only the five models listed are accepted; any other value returns Unknown.
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinderAustralia,  'V1 to V21 (ZensaVioMediMinder)
                 LorroTix.ProductModels.ZensavioMediMinderBritishDTMF,
                 LorroTix.ProductModels.ZensavioMediMinderContactID,
                 LorroTix.ProductModels.ZensavioMediGuardian_Ademco,
                 LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                If cCustomer.ProductModel = LorroTix.ProductModels.Unknown Then            'If no version known assume it is correct message
                    ' Side effect: the shared customer now records this model for the rest of the
                    ' session.
                    cCustomer.ProductModel = ProductModel
                End If
                ' After adoption this comparison is true, so the first accepted ID returns its own
                ' model.
                If cCustomer.ProductModel = ProductModel Then
                    Return ProductModel
                Else
                    Return LorroTix.ProductModels.Unknown
                End If
            Case Else
                Return LorroTix.ProductModels.Unknown
        End Select
    End Function

    ''' <summary>
    ''' Interface wrapper for the ID match.
    ''' </summary>
    Private Function MatchProductID1(ByVal intProductID As Integer) As LorroTix.ProductModels Implements ILorroTix.MatchProductID
        Return MatchProductID(intProductID)
    End Function

    ''' <summary>
    ''' Returns the result of running all the deletes in one call.
    ''' </summary>
    Friend Function DeleteProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.DeleteProductDetails
        Dim SQLStatements As New List(Of String)
        ' Passing False means the radio table rows are removed as well.
        DeleteProductDetailsSQLStatements(CustomerProductDetails, SQLStatements, False)
        ' The Boolean from the database layer is returned as the result.
        Return clsDatabase.ExecuteSQLStatements(SQLStatements)
    End Function

    ''' <summary>
    ''' Appends deletes to SQLList without running them. With DefaultOptionsOnly the radio table is
    ''' kept, but event history is always removed.
    ''' </summary>
    Friend Sub DeleteProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer,
                                                 ByVal SQLList As List(Of String),
                                                 ByVal DefaultOptionsOnly As Boolean)
        ' The customer ID is concatenated into every statement in its string form.
        Dim strCustomerID As String = CustomerProductDetails.CustomerID.ToString
        ' The main options row is always deleted and re-added in the same pass as its insert when
        ' defaults are applied.
        SQLList.Add("DELETE from tblMediMinder WHERE CustomerID = " & strCustomerID)
        ' The timers row is deleted in every mode, so its defaults are restored by a default reset
        ' too.
        SQLList.Add("DELETE from tblMediMinderTimers WHERE CustomerID = " & strCustomerID)
        ' Only a full delete removes radio devices.
        If Not DefaultOptionsOnly Then
            SQLList.Add("DELETE from tblMediMinderRadio WHERE CustomerID = " & strCustomerID)
        End If
        ' Event history is removed in every mode, including the defaults reset.
        SQLList.Add("DELETE from tblMediMinderEventHistory WHERE CustomerID = " & strCustomerID)
    End Sub

    Friend Function AddProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.AddProductDetails
        ' DefaultOptionsOnly False means a radio row is inserted alongside the options and timers
        ' rows.
        Dim SQLStatements As New List(Of String)
        AddProductDetailsSQLStatements(CustomerProductDetails, SQLStatements, False)
        ' The Boolean from the database layer is returned as the result.
        Return clsDatabase.ExecuteSQLStatements(SQLStatements)
    End Function

    ''' <summary>
    ''' Appends inserts for fresh rows without running them; columns not named take the table's own
    ''' defaults. The only per-model difference is PreferencesUnitButtonsFunction = 13 for the two
    ''' ContactID models, which is Panic in SecurityPendantOptions. ReportMode 0 is the 0 - GSM
    ''' entry of getOptionsList. SystemSpeakerVolume 2 and SystemMicrophoneSensitivity 0 fall in
    ''' that function's 0 to 3 lists.
    ''' </summary>
    Private Sub AddProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer,
                                               ByVal SQLList As List(Of String),
                                               ByVal DefaultOptionsOnly As Boolean)
        Dim strCustomerID As String = CustomerProductDetails.CustomerID.ToString
        ' Two of these cases insert the same text. The first case inserts the same text as Case
        ' Else. Only the two ContactID cases add a unit button default.
        Select Case CustomerProductDetails.ProductModel
            Case LorroTix.ProductModels.ZensavioMediGuardian_Ademco
                ' The same six columns and values as Case Else: CellularOutLevel 0,
                ' CellularOutAttenuation 136, CellularSidetoneGain 16, ReportMode 0,
                ' SystemMicrophoneSensitivity 0 and SystemSpeakerVolume 2.
                SQLList.Add("INSERT INTO tblMediMinder (" &
                            "CustomerID, " &
                            "CellularOutLevel, " &
                            "CellularOutAttenuation, " &
                            "CellularSidetoneGain, " &
                            "ReportMode, " &
                            "SystemMicrophoneSensitivity, " &
                            "SystemSpeakerVolume) " &
                            "VALUES (" & strCustomerID & ", " &
                            "0, " &
                            "136, " &
                            "16, " &
                            "0, " &
                            "0, " &
                            "2)")
            ' Adds PreferencesUnitButtonsFunction = 13 ahead of the six shared values.
            Case LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                SQLList.Add("INSERT INTO tblMediMinder (" &
                            "CustomerID, " &
                            "PreferencesUnitButtonsFunction, " &
                            "CellularOutLevel, " &
                            "CellularOutAttenuation, " &
                            "CellularSidetoneGain, " &
                            "ReportMode, " &
                            "SystemMicrophoneSensitivity, " &
                            "SystemSpeakerVolume) " &
                            "VALUES (" & strCustomerID & ", " &
                            "13, " &
                            "0, " &
                            "136, " &
                            "16, " &
                            "0, " &
                            "0, " &
                            "2)")
            ' Identical to the previous case.
            Case LorroTix.ProductModels.ZensavioMediMinderContactID
                SQLList.Add("INSERT INTO tblMediMinder (" &
                            "CustomerID, " &
                            "PreferencesUnitButtonsFunction, " &
                            "CellularOutLevel, " &
                            "CellularOutAttenuation, " &
                            "CellularSidetoneGain, " &
                            "ReportMode, " &
                            "SystemMicrophoneSensitivity, " &
                            "SystemSpeakerVolume) " &
                            "VALUES (" & strCustomerID & ", " &
                            "13, " &
                            "0, " &
                            "136, " &
                            "16, " &
                            "0, " &
                            "0, " &
                            "2)")
            ' Every other model, including Unknown, gets only the six shared values.
            Case Else
                SQLList.Add("INSERT INTO tblMediMinder (" &
                            "CustomerID, " &
                            "CellularOutLevel, " &
                            "CellularOutAttenuation, " &
                            "CellularSidetoneGain, " &
                            "ReportMode, " &
                            "SystemMicrophoneSensitivity, " &
                            "SystemSpeakerVolume) " &
                            "VALUES (" & strCustomerID & ", " &
                            "0, " &
                            "136, " &
                            "16, " &
                            "0, " &
                            "0, " &
                            "2)")
        End Select
        ' When resetting to defaults the radio row is not inserted, because its delete was skipped
        ' and the existing row is still there.
        If Not DefaultOptionsOnly Then
            SQLList.Add("INSERT INTO tblMediMinderRadio (" &
                        "CustomerID" &
                        ") VALUES (" & strCustomerID & ")")
        End If

        ' The timers row is inserted for every model; this Select has only the Case Else branch.
        Select Case CustomerProductDetails.ProductModel
            '============================================================================
            Case Else           'Cater for all remaining versions.
                SQLList.Add("INSERT INTO tblMediMinderTimers (" &
                            "CustomerID" &
                            ") VALUES (" & strCustomerID & ")")
        End Select
    End Sub

    ''' <summary>
    ''' Default rows are inserted and run first. The old rows are then copied in a second batch.
    ''' Only the second batch decides the return value, and the connections are closed after it.
    ''' </summary>
    Public Function ImportOldDatabaseRecords(ByVal DatabaseImport As clsDatabaseImport) As Boolean Implements ILorroTix.ImportOldDatabaseRecords

        Dim SQLStatements As New List(Of String)
        ' Passing False includes the radio row, so all three tables get fresh default rows before
        ' the copy.
        AddProductDetailsSQLStatements(DatabaseImport.NewCustomerProductDetails, SQLStatements, False)
        ' The connections are opened here and stay open until the end of the method.
        DatabaseImport.OpenConnections()
        DatabaseImport.ExecuteSQLStatements(SQLStatements)
        ' The same list is reused for the copy batch.
        SQLStatements.Clear()

        ' One row each is copied for the options, radio and timers tables.
        DatabaseImport.CopyTableRow(SQLStatements, "tblMediMinder")
        DatabaseImport.CopyTableRow(SQLStatements, "tblMediMinderRadio")
        DatabaseImport.CopyTableRow(SQLStatements, "tblMediMinderTimers")
        ' Event history uses the multi-row copy, keyed on EventHistoryNumber.
        DatabaseImport.CopyTableRows(SQLStatements, "tblMediMinderEventHistory", "EventHistoryNumber")
        Dim blnResult As Boolean = DatabaseImport.ExecuteSQLStatements(SQLStatements)
        ' Closed after the copy batch, whatever its result.
        DatabaseImport.CloseConnections()
        Return blnResult
    End Function

    ''' <summary>
    ''' Replaces the pending list each time. A function not listed leaves the list empty.
    ''' SendKeypadStringToProduct queues two steps: the keypad string and then a status read.
    ''' </summary>
    Public Sub CreateUDLCommsFunctionList(ByVal UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)
        ' A new list replaces the old one, so earlier steps are dropped even when this function
        ' queues nothing.
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        Select Case UpDownloadFunction
            Case clsCustomer.ZenritroCommsFunctions.ReceiveTimeFromProduct 'Receive time from product figure out actual time
                ' Time read as a single structured data request. DecodeData expects this reply as
                ' a List of Byte arrays and decodes only the first.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestSingleStructuredData,
                                                              LorroTix.ProductDataTypes.ProductTime))
            Case clsCustomer.ZenritroCommsFunctions.SendTimeToProduct 'Send program time to product
                ' EncodeTimeData supplies the six bytes for this step.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData,
                                                              LorroTix.ProductDataTypes.ProductTime))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProductPolled
                ' The polled request for the same event history data type.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestPolledStructuredData,
                                                              LorroTix.ProductDataTypes.EventsHistoryData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct
                ' Event history read in one request; getAddressBlocks gives it addresses 0 to
                ' 3071.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData,
                                                              LorroTix.ProductDataTypes.EventsHistoryData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct  'Receive all data from product
                ' Program options read. getAddressBlocks supplies the two ranges, and DecodeData
                ' picks the decoder by version.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEepromData,
                                                              LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveStatusFromProduct 'Receive status from product
                ' Status uses the events request command with the ProductStatus type, which
                ' getAddressBlocks maps to 512 to 601.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData,
                                                              LorroTix.ProductDataTypes.ProductStatus))
            Case clsCustomer.ZenritroCommsFunctions.SendDataToProduct
                ' Program options send; EncodeProgramData builds the image for this step.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData,
                                                              LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.RemoteControl           'Remote close relay output
                ' EncodeProductData answers the Output type with bytCommandData, so this step
                ' sends whatever RequestSendStructuredCommand last stored, or Nothing if it has
                ' never run.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData,
                                                              LorroTix.ProductDataTypes.Output))
            Case clsCustomer.ZenritroCommsFunctions.SendKeypadStringToProduct
                ' The keypad step is queued before the status read.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.KeypadString,
                                                              LorroTix.ProductDataTypes.KeypadCommand,
                                                              50))
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData,
                                                              LorroTix.ProductDataTypes.ProductStatus,
                                                              95))
            Case clsCustomer.ZenritroCommsFunctions.HangUp 'Hangup phone
                ' Hang up carries no data type.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.HangUp,
                                                              LorroTix.ProductDataTypes.NoDataType,
                                                              100))
        End Select
    End Sub

    ''' <summary>
    ''' The warning appears only for SendDataToProduct while UploadCompleted is False. Choosing
    ''' Cancel drops the request before any list is built. The list must exist before
    ''' RequestCommsFunctions, because a connected customer sends the request at once.
    ''' </summary>
    Friend Sub RequestZenritroCommsFunction(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions) Handles MediMinderPages.RequestUpDownLoad, MediMinderTime.RequestUpDownLoad, MediMinderEventsHistory.RequestUpDownLoad
        'If the request to "Send All Options to Product" request warning.  It is safer to get all the data in the product and modify  first.
        If UDLFunction = clsCustomer.ZenritroCommsFunctions.SendDataToProduct AndAlso
           Not blnUploadCompleted AndAlso
           MessageBox.Show("It is recommended that you RECEIVE current product options first to ensure you don't overwrite critical values." & vbNewLine &
                           "Do you want to continue to SEND options to product?",
                           "Synchronise Options....",
                           MessageBoxButtons.OKCancel,
                           MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button1) <> DialogResult.OK Then
            ' Cancel, or closing the box, leaves the pending list exactly as it was.
            Exit Sub
        End If
        ' The list is built before the link choice, so the request raised later finds it ready.
        CreateUDLCommsFunctionList(UDLFunction)
        ' sender is passed on because the link menu opens against the control that made the
        ' request.
        RequestCommsFunctions(sender, UDLFunction)

    End Sub

    ''' <summary>
    ''' bytCommandData is kept until the next call and is exactly what EncodeOutputControl returns.
    ''' It must therefore be set before the request is raised.
    ''' </summary>
    Private Sub RequestSendStructuredCommand(ByVal sender As Object,
                                             ByVal DataType As LorroTix.ProductDataTypes,
                                             ByVal CommandData() As Byte)
        ' Keeps the caller's array reference, not a copy.
        bytCommandData = CommandData
        ' Replaces any queued list with this single step.
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData,
                                                      DataType))
        ' Passes CommsFunctionList as the function, the same value RequestCommsFunctions raises.
        RequestCommsFunctions(sender, clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
    End Sub


    ''' <summary>
    ''' When already connected the link choice is skipped and the queued list is requested straight
    ''' away. ZensavioMediGuardian_Ademco and ZensavioMediGuardian_ContactID always use Direct Connect
    ''' without showing the menu.
    ''' </summary>
    Friend Sub RequestCommsFunctions(ByVal sender As Object,
                                     ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions)
        If cCustomer.Connected Then
            RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList) 'Request the communication function list up or downloaded
            Exit Sub
        End If
        Select Case cCustomer.ProductModel
            Case LorroTix.ProductModels.ZensavioMediGuardian_Ademco, LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                ' These two models skip the menu. setCommunicationLink sets direct connect and
                ' then raises the request.
                setCommunicationLink("Direct Connect")
            Case Else
                ' All other models let the user pick the link from the menu before anything is
                ' raised.
                setCommunicationLinkMenu(sender, UDLFunction)
        End Select
    End Sub

    ''' <summary>
    ''' sender must be a Control, or DirectCast throws; the menu opens just below it.
    ''' SelectedUDLFunction records the function for the click that follows.
    ''' </summary>
    Friend Sub setCommunicationLinkMenu(ByVal sender As Object,
                                        ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions)
        SelectedUDLFunction = UDLFunction
        ' The previous menu is disposed before a new one replaces it.
        If CommunicationLinkMenu IsNot Nothing Then CommunicationLinkMenu.Dispose()
        CommunicationLinkMenu = New ContextMenuStrip
        ' These three texts must match Case labels in setCommunicationLink. The Callback case
        ' there has no item in this menu.
        CommunicationLinkMenu.Items.Add("Fax Defeat Dial", My.Resources.Phone16B, AddressOf CommunicationLinkMenu_Click)
        CommunicationLinkMenu.Items.Add("Cellular Callback", My.Resources.MobilePhone16, AddressOf CommunicationLinkMenu_Click)
        CommunicationLinkMenu.Items.Add("Direct Connect", My.Resources.RS232_16, AddressOf CommunicationLinkMenu_Click)
        ' Using the sender's height places the menu at the sender's lower left corner.
        Dim boundary As Integer = DirectCast(sender, Control).Height
        CommunicationLinkMenu.Show(DirectCast(sender, Control), New Point(0, boundary))
    End Sub

    ''' <summary>
    ''' The clicked item's text is the key passed to setCommunicationLink, so the menu texts and the
    ''' Case labels there must match exactly.
    ''' </summary>
    Friend Sub CommunicationLinkMenu_Click(ByVal sender As Object,
                                           ByVal e As EventArgs)
        Dim strCommunicationLink As String = DirectCast(sender, ToolStripMenuItem).Text
        setCommunicationLink(strCommunicationLink)
    End Sub

    ''' <summary>
    ''' Sets dial scheme, callback and direct connect together for the chosen link. Text that
    ''' matches no case leaves them as they were, and the request is still raised.
    ''' </summary>
    Friend Sub setCommunicationLink(ByVal strCommunicationLink As String)
        Select Case strCommunicationLink
            Case "Fax Defeat Dial"
                ' Only units with both a PSTN line and cellular have two numbers to choose
                ' between; other units keep AlarmPhoneNumber as it is.
                If LorroTix.hasPSTNLine(cCustomer.ProductModel) AndAlso LorroTix.hasCellular(cCustomer.ProductModel) Then
                    ' Fax defeat dialling uses the PSTN number when the unit has both lines.
                    cCustomer.AlarmPhoneNumber = cCustomer.AlarmPSTNPhoneNumber
                End If
                ' Each case sets all three link fields, so no value from an earlier choice
                ' lingers.
                cCustomer.DirectConnect = False
                cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat
                cCustomer.CallBack = clsCustomer.CallBackTypes.None
            Case "Direct Connect"
                cCustomer.DirectConnect = True
                cCustomer.DialScheme = clsCustomer.DialSchemes.None
                cCustomer.CallBack = clsCustomer.CallBackTypes.None
            Case "Cellular Callback"
                If LorroTix.hasPSTNLine(cCustomer.ProductModel) AndAlso LorroTix.hasCellular(cCustomer.ProductModel) Then
                    ' Cellular callback uses the cellular number when the unit has both lines.
                    cCustomer.AlarmPhoneNumber = cCustomer.AlarmCellularPhoneNumber
                End If
                cCustomer.DirectConnect = False
                cCustomer.DialScheme = clsCustomer.DialSchemes.CellularCallback
                cCustomer.CallBack = clsCustomer.CallBackTypes.Cellular
            ' Reachable only with text passed in directly, since the menu has no Callback item.
            Case "Callback"
                cCustomer.DirectConnect = False
                cCustomer.DialScheme = clsCustomer.DialSchemes.SingleDial
                cCustomer.CallBack = clsCustomer.CallBackTypes.Normal
        End Select
        RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList) 'Request the communication function list up or downloaded
    End Sub

    ''' <summary>
    ''' The pages are saved first, so the delete and insert work on current rows. The deletes come
    ''' before the inserts in the same list. The radio table is kept but event history is deleted,
    ''' and the refresh then leaves the radio page untouched.
    ''' </summary>
    Private Sub MediMinderPages_RequestDefault(sender As Object) Handles MediMinderPages.RequestDefault
        Dim SQLStatements As New List(Of String)
        UpdateDatabaseFromPages()
        ' Passing True keeps the radio row by skipping its delete.
        DeleteProductDetailsSQLStatements(cCustomer, SQLStatements, True)
        ' Passing True also skips the radio insert, matching the kept row.
        AddProductDetailsSQLStatements(cCustomer, SQLStatements, True)
        clsDatabase.ExecuteSQLStatements(SQLStatements)
        RefreshFormData(True)
    End Sub

    ''' <summary>
    ''' Types other than program options, time and output return Nothing.
    ''' </summary>
    Friend Function EncodeProductData(ByVal CustomerProductDetails As clsCustomer,
                                      ByVal SendDataType As LorroTix.ProductDataTypes) As Object
        ' One branch per supported type, each returning what its encoder produces.
        If SendDataType = LorroTix.ProductDataTypes.ProgramOptionsData Then
            Return EncodeProgramData(CustomerProductDetails)
        ElseIf SendDataType = LorroTix.ProductDataTypes.ProductTime Then
            Return EncodeTimeData(CustomerProductDetails)
        ElseIf SendDataType = LorroTix.ProductDataTypes.Output Then
            Return EncodeOutputControl()
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Interface wrapper for the encoder.
    ''' </summary>
    Private Function getProductData(CustomerProductDetails As clsCustomer, SendDataType As LorroTix.ProductDataTypes) As Object Implements ILorroTix.getProductData
        Return EncodeProductData(CustomerProductDetails, SendDataType)
    End Function

    ''' <summary>
    ''' Returns the stored array itself, without copying, or Nothing if no command has been set.
    ''' </summary>
    Private Function EncodeOutputControl() As Byte()
        Return bytCommandData
    End Function

    ''' <summary>
    ''' Six bytes: year within the century, month, day, hour, minute and second. The century is
    ''' dropped by Mod 100, so a year of 2031 goes out as 31, and DecodeProductTimeV10 adds 2000
    ''' back.
    ''' </summary>
    Private Function EncodeTimeData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' Every field fits in a byte: Mod 100 keeps the year below 100 and the other parts are at
        ' most 59, so CByte cannot throw here.
        Dim bytPanelData() As Byte = New Byte() {CByte(ProductTime.Year Mod 100),
                                                 CByte(ProductTime.Month),
                                                 CByte(ProductTime.Day),
                                                 CByte(ProductTime.Hour),
                                                 CByte(ProductTime.Minute),
                                                 CByte(ProductTime.Second)}
        ' bytPanelData is never Nothing here, so change flags are always cleared when the time is
        ' encoded.
        If bytPanelData IsNot Nothing Then
            CheckData.ResetItemsChanged(ProductOption.NumberOfItems)
        End If
        Return bytPanelData
    End Function

    ''' <summary>
    ''' Change flags are cleared only when an image was built; a Nothing result leaves them set.
    ''' </summary>
    Private Function EncodeProgramData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' Stays Nothing when the chosen encoder fails.
        Dim bytData() As Byte = Nothing
        ' The version decides both the map and the buffer length, so it must match the unit before
        ' encoding.
        If CustomerProductDetails.Version >= 22 Then
            bytData = EncodeProgramDataV22(CustomerProductDetails)
        Else
            bytData = EncodeProgramDataV10(CustomerProductDetails)
        End If
        If bytData IsNot Nothing Then CheckData.ResetItemsChanged(ProductOption.NumberOfItems)
        Return bytData
    End Function

    ''' <summary>
    ''' Builds the program image for versions below 22 from the three option tables. A value over
    ''' 255, a negative value or a null column makes CByte throw; the Catch then shows the message
    ''' and returns Nothing, so nothing is sent. Fields not written below stay zero. These include
    ''' the encryption bytes, the gaps between fields, the SMS fields before version 16, and any
    ''' port out of range.
    ''' </summary>
    Private Function EncodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' Used only to build the three SELECT statements.
        Dim strCustomerID As String = CustomerProductDetails.CustomerID.ToString
        Dim bytData As Byte()
        ' One table object is reused for all three reads.
        Dim DatasetColumns As DataTable = New DataTable
        Dim SelectSQLString As String
        Dim Database As DataRow
        Dim PortNumber As Integer
        ' The bound is inclusive: 781 gives a 782-byte buffer and 848 gives 849 bytes. Every byte
        ' starts at zero, and anything the code below does not write goes to the unit as zero.
        ReDim bytData(PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version))

        Try    'Default Characters ?
            ' First read: the main options row.
            SelectSQLString = "SELECT * from tblMediMinder WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(DatasetColumns, SelectSQLString) Then
                ' Only the first row is used.
                Database = DatasetColumns.Rows(0)
                ' Each one-byte option is copied as stored. CByte throws for a value outside 0 to
                ' 255, which ends in the Catch.
                bytData(MemoryMapV10.Input1) = CByte(Database("Input1"))
                bytData(MemoryMapV10.Input2) = CByte(Database("Input2"))
                bytData(MemoryMapV10.Output1) = CByte(Database("Output1"))
                bytData(MemoryMapV10.Output2) = CByte(Database("Output2"))
                bytData(MemoryMapV10.Output3) = CByte(Database("Output3"))
                bytData(MemoryMapV10.OutputRadio) = CByte(Database("OutputRadio"))
                ' 12 bytes from 60, ending at 71.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.ClientAccountNumber, Database("ClientAccountNumber").ToString, 12)
                ' Each phone number gets 30 bytes; the primary ends at 101.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.PhoneNumberPrimary, Database("PhoneNumberPrimary").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.PhoneNumberSecondary, Database("PhoneNumberSecondary").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.PhoneNumberMobile1, Database("PhoneNumberMobile1").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.PhoneNumberMobile2, Database("PhoneNumberMobile2").ToString, 30)
                ' 30 bytes from 192 to 221.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.Server1URL, Database("Server1URL").ToString, 30)
                ' CInt throws on a null column, which also ends in the Catch.
                PortNumber = CInt(Database("Server1PortNumber"))
                ' A port outside 0 to 65535 is not written, and its five bytes stay zero. A valid
                ' port goes out as up to five ASCII digits; 8080 is written as the characters
                ' 8080.
                If PortNumber >= 0 AndAlso PortNumber <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.Server1PortNumber, PortNumber.ToString, 5)
                End If
                ' The second server URL takes 232 to 261, and its port goes to 267 to 271.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.Server2URL, Database("Server2URL").ToString, 30)
                PortNumber = CInt(Database("Server2PortNumber"))
                If PortNumber >= 0 AndAlso PortNumber <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.Server2PortNumber, PortNumber.ToString, 5)
                End If
                ' 20 bytes from 752.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.CellularAPN, Database("CellularAPN").ToString, 20)
                ' The network user and password sit at 784 and 832. Both lie past the end of the
                ' 782-byte image used below version 21, so writing them there would throw and the
                ' whole encode would return Nothing.
                If CustomerProductDetails.Version >= 21 Then
                    DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.CellularNetworkUser, Database("CellularNetworkUser").ToString, 48)
                    DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.CellularNetworkPassword, Database("CellularNetworkPassword").ToString, 16)    '!!! NB Reduced to 16 charactes on 15/7/15
                End If
                ' The remaining cellular bytes run from 773 to 781 in one-byte steps.
                bytData(MemoryMapV10.CellularPollTime) = CByte(Database("CellularPollTime"))
                bytData(MemoryMapV10.CellularMode) = CByte(Database("CellularMode"))
                bytData(MemoryMapV10.CellularInLevel) = CByte(Database("CellularInLevel"))
                bytData(MemoryMapV10.CellularInAttenuation) = CByte(Database("CellularInAttenuation"))
                bytData(MemoryMapV10.CellularOutLevel) = CByte(Database("CellularOutLevel"))
                bytData(MemoryMapV10.CellularOutAttenuation) = CByte(Database("CellularOutAttenuation"))
                bytData(MemoryMapV10.CellularSidetoneGain) = CByte(Database("CellularSidetoneGain"))
                bytData(MemoryMapV10.CellularNetworkAMR) = CByte(Database("CellularNetworkAMR"))
                bytData(MemoryMapV10.CellularNetworkRate) = CByte(Database("CellularNetworkRate"))
                ' Preferences fill 504 to 523.
                bytData(MemoryMapV10.PreferencesUnitButtonsFunction) = CByte(Database("PreferencesUnitButtonsFunction"))
                bytData(MemoryMapV10.PreferencesUnitButtonsChannel) = CByte(Database("PreferencesUnitButtonsChannel"))
                bytData(MemoryMapV10.PreferencesExitTime) = CByte(Database("PreferencesExitTime"))
                bytData(MemoryMapV10.PreferencesPreAlarmTime) = CByte(Database("PreferencesPreAlarmTime"))
                bytData(MemoryMapV10.PreferencesLockout) = CByte(Database("PreferencesLockout"))
                bytData(MemoryMapV10.PreferencesSupervision) = CByte(Database("PreferencesSupervision"))
                bytData(MemoryMapV10.PreferencesInactivityTimer) = CByte(Database("PreferencesInactivityTimer"))
                bytData(MemoryMapV10.PreferencesInactivityRestore) = CByte(Database("PreferencesInactivityRestore"))
                ' The column is spelled PreferencesQuite, matching the map member.
                bytData(MemoryMapV10.PreferencesQuite) = CByte(Database("PreferencesQuite"))
                bytData(MemoryMapV10.PreferencesPhonePriority) = CByte(Database("PreferencesPhonePriority"))
                bytData(MemoryMapV10.PreferencesAnswerCall) = CByte(Database("PreferencesAnswerCall"))
                bytData(MemoryMapV10.PreferencesCallbackMainUnit) = CByte(Database("PreferencesCallbackMainUnit"))
                bytData(MemoryMapV10.PreferencesCallbackPendant) = CByte(Database("PreferencesCallbackPendant"))
                bytData(MemoryMapV10.PreferencesCallbackDetector) = CByte(Database("PreferencesCallbackDetector"))
                bytData(MemoryMapV10.PreferencesCallbackInput) = CByte(Database("PreferencesCallbackInput"))
                bytData(MemoryMapV10.PreferencesPABXTones) = CByte(Database("PreferencesPABXTones"))
                bytData(MemoryMapV10.PreferencesPhoneRings) = CByte(Database("PreferencesPhoneRings"))
                bytData(MemoryMapV10.PreferencesCountryDial) = CByte(Database("PreferencesCountryDial"))
                bytData(MemoryMapV10.PreferencesRemoteAccess) = CByte(Database("PreferencesRemoteAccess"))
                bytData(MemoryMapV10.PreferencesRS232BaudRate) = CByte(Database("PreferencesRS232BaudRate"))
                ' System options fill 544 to 561.
                bytData(MemoryMapV10.SystemLightDim) = CByte(Database("SystemLightDim"))
                bytData(MemoryMapV10.SystemListenPin) = CByte(Database("SystemListenPin"))
                bytData(MemoryMapV10.SystemMicrophoneSensitivity) = CByte(Database("SystemMicrophoneSensitivity"))
                bytData(MemoryMapV10.SystemSpeakerVolume) = CByte(Database("SystemSpeakerVolume"))
                bytData(MemoryMapV10.SystemLineInLevel) = CByte(Database("SystemLineInLevel"))
                bytData(MemoryMapV10.SystemLineInLevelDTMF) = CByte(Database("SystemLineInLevelDTMF"))
                bytData(MemoryMapV10.SystemLineInLevelTone) = CByte(Database("SystemLineInLevelTone"))
                bytData(MemoryMapV10.SystemLineInLevelModem) = CByte(Database("SystemLineInLevelModem"))
                bytData(MemoryMapV10.SystemLineOutLevel) = CByte(Database("SystemLineOutLevel"))
                bytData(MemoryMapV10.SystemLineOutLevelDTMF) = CByte(Database("SystemLineOutLevelDTMF"))
                bytData(MemoryMapV10.SystemLineOutLevelTone) = CByte(Database("SystemLineOutLevelTone"))
                bytData(MemoryMapV10.SystemLineOutLevelModem) = CByte(Database("SystemLineOutLevelModem"))
                bytData(MemoryMapV10.SystemLineBalance) = CByte(Database("SystemLineBalance"))
                bytData(MemoryMapV10.SystemReportPreTime) = CByte(Database("SystemReportPreTime"))
                bytData(MemoryMapV10.SystemReportToneTime) = CByte(Database("SystemReportToneTime"))
                bytData(MemoryMapV10.SystemReportQuiteTime) = CByte(Database("SystemReportQuiteTime"))
                bytData(MemoryMapV10.SystemReportBetweenTime) = CByte(Database("SystemReportBetweenTime"))
                bytData(MemoryMapV10.SystemRadioRepeater) = CByte(Database("SystemRadioRepeater"))

                ' Daylight saving fills 732 to 737.
                bytData(MemoryMapV10.DaylightSavingBeginOrdinal) = CByte(Database("DaylightSavingBeginOrdinal"))
                bytData(MemoryMapV10.DaylightSavingBeginDay) = CByte(Database("DaylightSavingBeginDay"))
                bytData(MemoryMapV10.DaylightSavingBeginMonth) = CByte(Database("DaylightSavingBeginMonth"))
                bytData(MemoryMapV10.DaylightSavingEndOrdinal) = CByte(Database("DaylightSavingEndOrdinal"))
                bytData(MemoryMapV10.DaylightSavingEndDay) = CByte(Database("DaylightSavingEndDay"))
                bytData(MemoryMapV10.DaylightSavingEndMonth) = CByte(Database("DaylightSavingEndMonth"))

                ' Report options start at 584.
                bytData(MemoryMapV10.ReportMode) = CByte(Database("ReportMode"))
                bytData(MemoryMapV10.ReportManualTest) = CByte(Database("ReportManualTest"))
                bytData(MemoryMapV10.ReportRestore) = CByte(Database("ReportRestore"))
                bytData(MemoryMapV10.ReportOpenClose) = CByte(Database("ReportOpenClose"))
                bytData(MemoryMapV10.ReportMainsFailDelay) = CByte(Database("ReportMainsFailDelay"))
                bytData(MemoryMapV10.ReportMainsFailRepeat) = CByte(Database("ReportMainsFailRepeat"))
                bytData(MemoryMapV10.ReportLowBatteryMainUnit) = CByte(Database("ReportLowBatteryMainUnit"))
                bytData(MemoryMapV10.ReportLowBatteryDetectors) = CByte(Database("ReportLowBatteryDetectors"))
                bytData(MemoryMapV10.ReportRS232Tx) = CByte(Database("ReportRS232Tx"))
                bytData(MemoryMapV10.ReportRS232TxZenritro) = 0
                ' Flag byte layout: bit 0 address byte, bit 1 header, bit 2 time stamp, bit 7
                ' ASCII format. The byte was zeroed just above so stale bits cannot carry over.
                ' All four set gives 1 + 2 + 4 + 128 = 135. The decoder reads bits 0, 1, 2 and 7
                ' back into the same four columns.
                If CBool(Database("ReportRS232TxZenritroIncludeAddressByte")) Then bytData(MemoryMapV10.ReportRS232TxZenritro) = CByte(bytData(MemoryMapV10.ReportRS232TxZenritro) Or 1)
                If CBool(Database("ReportRS232TxZenritroHeader")) Then bytData(MemoryMapV10.ReportRS232TxZenritro) = CByte(bytData(MemoryMapV10.ReportRS232TxZenritro) Or 2)
                If CBool(Database("ReportRS232TxZenritroIncludeTimeStamp")) Then bytData(MemoryMapV10.ReportRS232TxZenritro) = CByte(bytData(MemoryMapV10.ReportRS232TxZenritro) Or 4)
                If CBool(Database("ReportRS232TxZenritroAsciiFormat")) Then bytData(MemoryMapV10.ReportRS232TxZenritro) = CByte(bytData(MemoryMapV10.ReportRS232TxZenritro) Or 128)
                ' The RS232 poll byte follows its flag byte, at 594.
                bytData(MemoryMapV10.ReportRS232TxPoll) = CByte(Database("ReportRS232TxPoll"))

                If CustomerProductDetails.Version >= 16 Then     'Did not exist prior to 1.6 only for those built between 15/11/13 and 1/2/13 (2 serial numbers).
                    ' Bytes 595 to 598 are filled only from version 16. Below that they stay zero
                    ' but lie inside the second range, so zeros are sent.
                    bytData(MemoryMapV10.ReportSMSTx) = CByte(Database("ReportSMSTx"))
                    bytData(MemoryMapV10.ReportSMSTxZenritro) = 0
                    ' The SMS flag byte uses the same bit layout as the RS232 one: 1, 2, 4 and
                    ' 128.
                    If CBool(Database("ReportSMSTxZenritroIncludeAddressByte")) Then bytData(MemoryMapV10.ReportSMSTxZenritro) = CByte(bytData(MemoryMapV10.ReportSMSTxZenritro) Or 1)
                    If CBool(Database("ReportSMSTxZenritroHeader")) Then bytData(MemoryMapV10.ReportSMSTxZenritro) = CByte(bytData(MemoryMapV10.ReportSMSTxZenritro) Or 2)
                    If CBool(Database("ReportSMSTxZenritroIncludeTimeStamp")) Then bytData(MemoryMapV10.ReportSMSTxZenritro) = CByte(bytData(MemoryMapV10.ReportSMSTxZenritro) Or 4)
                    If CBool(Database("ReportSMSTxZenritroAsciiFormat")) Then bytData(MemoryMapV10.ReportSMSTxZenritro) = CByte(bytData(MemoryMapV10.ReportSMSTxZenritro) Or 128)
                    bytData(MemoryMapV10.ReportSMSTxPoll) = CByte(Database("ReportSMSTxPoll"))
                    bytData(MemoryMapV10.ReportSMSResponse) = CByte(Database("ReportSMSResponse"))

                End If
                ' Tunes first, then tempos. The order does not matter because the fields never
                ' overlap.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.MelodyDoorbell1Tune, Database("MelodyDoorbell1Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.MelodyDoorbell2Tune, Database("MelodyDoorbell2Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.MelodyDoorbell3Tune, Database("MelodyDoorbell3Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV10.MelodyRingTune, Database("MelodyRingTune").ToString, 30)
                bytData(MemoryMapV10.MelodyDoorbell1Tempo) = CByte(Database("MelodyDoorbell1Tempo"))
                bytData(MemoryMapV10.MelodyDoorbell2Tempo) = CByte(Database("MelodyDoorbell2Tempo"))
                bytData(MemoryMapV10.MelodyDoorbell3Tempo) = CByte(Database("MelodyDoorbell3Tempo"))
                bytData(MemoryMapV10.MelodyRingTempo) = CByte(Database("MelodyRingTempo"))
            Else
                ' With no options row this returns Nothing without a message. A failed timers
                ' read, by contrast, shows one.
                Return Nothing
            End If
            '============================================================================
            SelectSQLString = "SELECT * from tblMediMinderTimers WHERE CustomerID = " & strCustomerID
            ' Second read: the timers row, into the same table object.
            If clsDatabase.FillDataTable(DatasetColumns, SelectSQLString) Then
                Database = DatasetColumns.Rows(0)
                ' This map has one call time, at 564 to 566.
                bytData(MemoryMapV10.TimersSystemCallDay) = CByte(Database("TimersSystemCallDay"))
                bytData(MemoryMapV10.TimersSystemCallHour) = CByte(Database("TimersSystemCallHour"))
                bytData(MemoryMapV10.TimersSystemCallMinute) = CByte(Database("TimersSystemCallMinute"))
                bytData(MemoryMapV10.TimersTestCallDay) = CByte(Database("TimersTestCallDay"))
                bytData(MemoryMapV10.TimersTestCallHour) = CByte(Database("TimersTestCallHour"))
                bytData(MemoryMapV10.TimersTestCallMinute) = CByte(Database("TimersTestCallMinute"))
                bytData(MemoryMapV10.TimersOverdueDay) = CByte(Database("TimersOverdueDay"))
                bytData(MemoryMapV10.TimersOverdueHour) = CByte(Database("TimersOverdueHour"))
                bytData(MemoryMapV10.TimersOverdueMinute) = CByte(Database("TimersOverdueMinute"))
                ' Repeat, interval and away mode are three separate bytes, 567 to 569, in this
                ' layout.
                bytData(MemoryMapV10.TimersSystemCallRepeat) = CByte(Database("TimersSystemCallRepeat"))
                bytData(MemoryMapV10.TimersSystemCallInterval) = CByte(Database("TimersSystemCallInterval"))
                ' Away mode keeps its own full byte here, unlike the packed bit 7 of version 22.
                bytData(MemoryMapV10.TimersSystemCallAwayMode) = CByte(Database("TimersSystemCallAwayMode"))
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            '============================================================================
            SelectSQLString = "SELECT * from tblMediMinderRadio WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(DatasetColumns, SelectSQLString) Then

                ' Third read: the radio row.
                Database = DatasetColumns.Rows(0)
                ' Slot n (0 to 7) is at the slot 1 offset plus 4n for ID codes, and plus n for
                ' types and options. Example: n = 2 puts RadioKey3IDCode at 272 + 8 = 280 and
                ' RadioKey3Type at 336 + 2 = 338.
                For ctr0 As Integer = 0 To 7
                    '----------------------------------------------------------------------------
                    SelectSQLString = "RadioKey" & CStr(ctr0 + 1) & "IDCode"
                    ' IDs are padded on the right with 0 to eight characters for the 4-byte slot.
                    ' Example: 1A2B becomes 1A2B0000, and an empty ID becomes 00000000, which the
                    ' decoder turns back into an empty string. PadRight never shortens, so an ID
                    ' longer than eight characters is passed on at full length.
                    DataConversion.PlaceRadioCodeStringInMessage(bytData, MemoryMapV10.RadioKey1IDCode + ctr0 * 4, CStr(Database(SelectSQLString)).PadRight(8, "0"c), 4)
                    SelectSQLString = "RadioDetector" & CStr(ctr0 + 1) & "IDCode"
                    DataConversion.PlaceRadioCodeStringInMessage(bytData, MemoryMapV10.RadioDetector1IDCode + ctr0 * 4, CStr(Database(SelectSQLString)).PadRight(8, "0"c), 4)
                    '----------------------------------------------------------------------------
                    SelectSQLString = "RadioKey" & CStr(ctr0 + 1) & "Type"
                    ' Types sit at 336 plus the slot index; key slot 8 lands on 343.
                    bytData(MemoryMapV10.RadioKey1Type + ctr0) = CByte(Database(SelectSQLString))
                    SelectSQLString = "RadioDetector" & CStr(ctr0 + 1) & "Type"
                    bytData(MemoryMapV10.RadioDetector1Type + ctr0) = CByte(Database(SelectSQLString))
                    '----------------------------------------------------------------------------
                    SelectSQLString = "RadioKey" & CStr(ctr0 + 1) & "Option"
                    ' Options sit at 352 plus the slot index; detector slot 8 lands on 367.
                    bytData(MemoryMapV10.RadioKey1Option + ctr0) = CByte(Database(SelectSQLString))
                    SelectSQLString = "RadioDetector" & CStr(ctr0 + 1) & "Option"
                    bytData(MemoryMapV10.RadioDetector1Option + ctr0) = CByte(Database(SelectSQLString))
                    '----------------------------------------------------------------------------
                Next
            Else
                ' A missing radio row returns Nothing without a message.
                Return Nothing
            End If
            '============================================================================


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try
        ' Reached only when all three reads succeeded.
        Return bytData
    End Function

    ''' <summary>
    ''' Same layout as EncodeProgramDataV10 except the timers. Here they are four system call times,
    ''' then repeat and away mode packed into one byte, then the interval, test and overdue times.
    ''' The user, password and SMS fields are written without version checks, since only version 22
    ''' and up reaches this method.
    ''' </summary>
    Private Function EncodeProgramDataV22(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' Used only to build the three SELECT statements, as in the older encoder.
        Dim strCustomerID As String = CustomerProductDetails.CustomerID.ToString
        Dim bytData() As Byte
        Dim DatasetColumns As DataTable = New DataTable
        Dim SelectSQLString As String
        Dim Database As DataRow
        Dim PortNumber As Integer
        ' Always 849 bytes here, since PanelDataEndAddress returns 848 for version 22 and up.
        ReDim bytData(PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version))

        Try    'Default Characters ?
            SelectSQLString = "SELECT * from tblMediMinder WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(DatasetColumns, SelectSQLString) Then
                Database = DatasetColumns.Rows(0)
                ' The main row fills the same offsets as the older encoder; only the timer bytes
                ' further down differ.
                bytData(MemoryMapV22.Input1) = CByte(Database("Input1"))
                bytData(MemoryMapV22.Input2) = CByte(Database("Input2"))
                bytData(MemoryMapV22.Output1) = CByte(Database("Output1"))
                bytData(MemoryMapV22.Output2) = CByte(Database("Output2"))
                bytData(MemoryMapV22.Output3) = CByte(Database("Output3"))
                bytData(MemoryMapV22.OutputRadio) = CByte(Database("OutputRadio"))
                ' 12 bytes from 60.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.ClientAccountNumber, Database("ClientAccountNumber").ToString, 12)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.PhoneNumberPrimary, Database("PhoneNumberPrimary").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.PhoneNumberSecondary, Database("PhoneNumberSecondary").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.PhoneNumberMobile1, Database("PhoneNumberMobile1").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.PhoneNumberMobile2, Database("PhoneNumberMobile2").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.Server1URL, Database("Server1URL").ToString, 30)
                PortNumber = CInt(Database("Server1PortNumber"))
                If PortNumber >= 0 AndAlso PortNumber <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.Server1PortNumber, PortNumber.ToString, 5)
                End If
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.Server2URL, Database("Server2URL").ToString, 30)
                PortNumber = CInt(Database("Server2PortNumber"))
                If PortNumber >= 0 AndAlso PortNumber <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.Server2PortNumber, PortNumber.ToString, 5)
                End If
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.CellularAPN, Database("CellularAPN").ToString, 20)
                ' 48 bytes from 784 to 831, always inside the 849-byte buffer.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.CellularNetworkUser, Database("CellularNetworkUser").ToString, 48)
                ' 16 bytes from 832 to 847; byte 848 stays zero.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.CellularNetworkPassword, Database("CellularNetworkPassword").ToString, 16)    '!!! NB Reduced to 16 charactes on 15/7/15
                bytData(MemoryMapV22.CellularPollTime) = CByte(Database("CellularPollTime"))
                bytData(MemoryMapV22.CellularMode) = CByte(Database("CellularMode"))
                bytData(MemoryMapV22.CellularInLevel) = CByte(Database("CellularInLevel"))
                bytData(MemoryMapV22.CellularInAttenuation) = CByte(Database("CellularInAttenuation"))
                bytData(MemoryMapV22.CellularOutLevel) = CByte(Database("CellularOutLevel"))
                bytData(MemoryMapV22.CellularOutAttenuation) = CByte(Database("CellularOutAttenuation"))
                bytData(MemoryMapV22.CellularSidetoneGain) = CByte(Database("CellularSidetoneGain"))
                bytData(MemoryMapV22.CellularNetworkAMR) = CByte(Database("CellularNetworkAMR"))
                bytData(MemoryMapV22.CellularNetworkRate) = CByte(Database("CellularNetworkRate"))
                bytData(MemoryMapV22.PreferencesUnitButtonsFunction) = CByte(Database("PreferencesUnitButtonsFunction"))
                bytData(MemoryMapV22.PreferencesUnitButtonsChannel) = CByte(Database("PreferencesUnitButtonsChannel"))
                bytData(MemoryMapV22.PreferencesExitTime) = CByte(Database("PreferencesExitTime"))
                bytData(MemoryMapV22.PreferencesPreAlarmTime) = CByte(Database("PreferencesPreAlarmTime"))
                bytData(MemoryMapV22.PreferencesLockout) = CByte(Database("PreferencesLockout"))
                bytData(MemoryMapV22.PreferencesSupervision) = CByte(Database("PreferencesSupervision"))
                bytData(MemoryMapV22.PreferencesInactivityTimer) = CByte(Database("PreferencesInactivityTimer"))
                bytData(MemoryMapV22.PreferencesInactivityRestore) = CByte(Database("PreferencesInactivityRestore"))
                ' The same PreferencesQuite column spelling as the older encoder.
                bytData(MemoryMapV22.PreferencesQuite) = CByte(Database("PreferencesQuite"))
                bytData(MemoryMapV22.PreferencesPhonePriority) = CByte(Database("PreferencesPhonePriority"))
                bytData(MemoryMapV22.PreferencesAnswerCall) = CByte(Database("PreferencesAnswerCall"))
                bytData(MemoryMapV22.PreferencesCallbackMainUnit) = CByte(Database("PreferencesCallbackMainUnit"))
                bytData(MemoryMapV22.PreferencesCallbackPendant) = CByte(Database("PreferencesCallbackPendant"))
                bytData(MemoryMapV22.PreferencesCallbackDetector) = CByte(Database("PreferencesCallbackDetector"))
                bytData(MemoryMapV22.PreferencesCallbackInput) = CByte(Database("PreferencesCallbackInput"))
                bytData(MemoryMapV22.PreferencesPABXTones) = CByte(Database("PreferencesPABXTones"))
                bytData(MemoryMapV22.PreferencesPhoneRings) = CByte(Database("PreferencesPhoneRings"))
                bytData(MemoryMapV22.PreferencesCountryDial) = CByte(Database("PreferencesCountryDial"))
                bytData(MemoryMapV22.PreferencesRemoteAccess) = CByte(Database("PreferencesRemoteAccess"))
                bytData(MemoryMapV22.PreferencesRS232BaudRate) = CByte(Database("PreferencesRS232BaudRate"))
                bytData(MemoryMapV22.SystemLightDim) = CByte(Database("SystemLightDim"))
                bytData(MemoryMapV22.SystemListenPin) = CByte(Database("SystemListenPin"))
                bytData(MemoryMapV22.SystemMicrophoneSensitivity) = CByte(Database("SystemMicrophoneSensitivity"))
                bytData(MemoryMapV22.SystemSpeakerVolume) = CByte(Database("SystemSpeakerVolume"))
                bytData(MemoryMapV22.SystemLineInLevel) = CByte(Database("SystemLineInLevel"))
                bytData(MemoryMapV22.SystemLineInLevelDTMF) = CByte(Database("SystemLineInLevelDTMF"))
                bytData(MemoryMapV22.SystemLineInLevelTone) = CByte(Database("SystemLineInLevelTone"))
                bytData(MemoryMapV22.SystemLineInLevelModem) = CByte(Database("SystemLineInLevelModem"))
                bytData(MemoryMapV22.SystemLineOutLevel) = CByte(Database("SystemLineOutLevel"))
                bytData(MemoryMapV22.SystemLineOutLevelDTMF) = CByte(Database("SystemLineOutLevelDTMF"))
                bytData(MemoryMapV22.SystemLineOutLevelTone) = CByte(Database("SystemLineOutLevelTone"))
                bytData(MemoryMapV22.SystemLineOutLevelModem) = CByte(Database("SystemLineOutLevelModem"))
                bytData(MemoryMapV22.SystemLineBalance) = CByte(Database("SystemLineBalance"))
                bytData(MemoryMapV22.SystemReportPreTime) = CByte(Database("SystemReportPreTime"))
                bytData(MemoryMapV22.SystemReportToneTime) = CByte(Database("SystemReportToneTime"))
                bytData(MemoryMapV22.SystemReportQuiteTime) = CByte(Database("SystemReportQuiteTime"))
                bytData(MemoryMapV22.SystemReportBetweenTime) = CByte(Database("SystemReportBetweenTime"))
                bytData(MemoryMapV22.SystemRadioRepeater) = CByte(Database("SystemRadioRepeater"))

                bytData(MemoryMapV22.DaylightSavingBeginOrdinal) = CByte(Database("DaylightSavingBeginOrdinal"))
                bytData(MemoryMapV22.DaylightSavingBeginDay) = CByte(Database("DaylightSavingBeginDay"))
                bytData(MemoryMapV22.DaylightSavingBeginMonth) = CByte(Database("DaylightSavingBeginMonth"))
                bytData(MemoryMapV22.DaylightSavingEndOrdinal) = CByte(Database("DaylightSavingEndOrdinal"))
                bytData(MemoryMapV22.DaylightSavingEndDay) = CByte(Database("DaylightSavingEndDay"))
                bytData(MemoryMapV22.DaylightSavingEndMonth) = CByte(Database("DaylightSavingEndMonth"))

                bytData(MemoryMapV22.ReportMode) = CByte(Database("ReportMode"))
                bytData(MemoryMapV22.ReportManualTest) = CByte(Database("ReportManualTest"))
                bytData(MemoryMapV22.ReportRestore) = CByte(Database("ReportRestore"))
                bytData(MemoryMapV22.ReportOpenClose) = CByte(Database("ReportOpenClose"))
                bytData(MemoryMapV22.ReportMainsFailDelay) = CByte(Database("ReportMainsFailDelay"))
                bytData(MemoryMapV22.ReportMainsFailRepeat) = CByte(Database("ReportMainsFailRepeat"))
                bytData(MemoryMapV22.ReportLowBatteryMainUnit) = CByte(Database("ReportLowBatteryMainUnit"))
                bytData(MemoryMapV22.ReportLowBatteryDetectors) = CByte(Database("ReportLowBatteryDetectors"))
                bytData(MemoryMapV22.ReportRS232Tx) = CByte(Database("ReportRS232Tx"))
                ' Cleared before the four bits are ORed in.
                bytData(MemoryMapV22.ReportRS232TxZenritro) = 0
                If CBool(Database("ReportRS232TxZenritroIncludeAddressByte")) Then bytData(MemoryMapV22.ReportRS232TxZenritro) = CByte(bytData(MemoryMapV22.ReportRS232TxZenritro) Or 1)
                If CBool(Database("ReportRS232TxZenritroHeader")) Then bytData(MemoryMapV22.ReportRS232TxZenritro) = CByte(bytData(MemoryMapV22.ReportRS232TxZenritro) Or 2)
                If CBool(Database("ReportRS232TxZenritroIncludeTimeStamp")) Then bytData(MemoryMapV22.ReportRS232TxZenritro) = CByte(bytData(MemoryMapV22.ReportRS232TxZenritro) Or 4)
                If CBool(Database("ReportRS232TxZenritroAsciiFormat")) Then bytData(MemoryMapV22.ReportRS232TxZenritro) = CByte(bytData(MemoryMapV22.ReportRS232TxZenritro) Or 128)
                bytData(MemoryMapV22.ReportRS232TxPoll) = CByte(Database("ReportRS232TxPoll"))

                ' Written without the version 16 check of the older encoder.
                bytData(MemoryMapV22.ReportSMSTx) = CByte(Database("ReportSMSTx"))
                bytData(MemoryMapV22.ReportSMSTxZenritro) = 0
                If CBool(Database("ReportSMSTxZenritroIncludeAddressByte")) Then bytData(MemoryMapV22.ReportSMSTxZenritro) = CByte(bytData(MemoryMapV22.ReportSMSTxZenritro) Or 1)
                If CBool(Database("ReportSMSTxZenritroHeader")) Then bytData(MemoryMapV22.ReportSMSTxZenritro) = CByte(bytData(MemoryMapV22.ReportSMSTxZenritro) Or 2)
                If CBool(Database("ReportSMSTxZenritroIncludeTimeStamp")) Then bytData(MemoryMapV22.ReportSMSTxZenritro) = CByte(bytData(MemoryMapV22.ReportSMSTxZenritro) Or 4)
                If CBool(Database("ReportSMSTxZenritroAsciiFormat")) Then bytData(MemoryMapV22.ReportSMSTxZenritro) = CByte(bytData(MemoryMapV22.ReportSMSTxZenritro) Or 128)
                bytData(MemoryMapV22.ReportSMSTxPoll) = CByte(Database("ReportSMSTxPoll"))
                bytData(MemoryMapV22.ReportSMSResponse) = CByte(Database("ReportSMSResponse"))

                ' Tunes 30 bytes each from 605, 637, 669 and 701.
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.MelodyDoorbell1Tune, Database("MelodyDoorbell1Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.MelodyDoorbell2Tune, Database("MelodyDoorbell2Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.MelodyDoorbell3Tune, Database("MelodyDoorbell3Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(bytData, MemoryMapV22.MelodyRingTune, Database("MelodyRingTune").ToString, 30)
                bytData(MemoryMapV22.MelodyDoorbell1Tempo) = CByte(Database("MelodyDoorbell1Tempo"))
                bytData(MemoryMapV22.MelodyDoorbell2Tempo) = CByte(Database("MelodyDoorbell2Tempo"))
                bytData(MemoryMapV22.MelodyDoorbell3Tempo) = CByte(Database("MelodyDoorbell3Tempo"))
                bytData(MemoryMapV22.MelodyRingTempo) = CByte(Database("MelodyRingTempo"))
            Else
                Return Nothing
            End If
            '============================================================================
            SelectSQLString = "SELECT * from tblMediMinderTimers WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(DatasetColumns, SelectSQLString) Then
                ' Built up in a Byte variable, so the packed result needs no further conversion.
                Dim ReportRepeat As Byte
                Database = DatasetColumns.Rows(0)
                ' The first call time comes from the unnumbered TimersSystemCallDay, Hour and
                ' Minute columns. Slots 2 to 4 have numbered columns. The decoder uses the same
                ' columns, so the pairing must change on both sides together.
                bytData(MemoryMapV22.TimersSystemCall1Day) = CByte(Database("TimersSystemCallDay"))
                bytData(MemoryMapV22.TimersSystemCall1Hour) = CByte(Database("TimersSystemCallHour"))
                bytData(MemoryMapV22.TimersSystemCall1Minute) = CByte(Database("TimersSystemCallMinute"))
                ' Slot 2 at 567 to 569, from the numbered columns.
                bytData(MemoryMapV22.TimersSystemCall2Day) = CByte(Database("TimersSystemCall2Day"))
                bytData(MemoryMapV22.TimersSystemCall2Hour) = CByte(Database("TimersSystemCall2Hour"))
                bytData(MemoryMapV22.TimersSystemCall2Minute) = CByte(Database("TimersSystemCall2Minute"))
                ' Slot 3 at 570 to 572.
                bytData(MemoryMapV22.TimersSystemCall3Day) = CByte(Database("TimersSystemCall3Day"))
                bytData(MemoryMapV22.TimersSystemCall3Hour) = CByte(Database("TimersSystemCall3Hour"))
                bytData(MemoryMapV22.TimersSystemCall3Minute) = CByte(Database("TimersSystemCall3Minute"))
                ' Slot 4 at 573 to 575.
                bytData(MemoryMapV22.TimersSystemCall4Day) = CByte(Database("TimersSystemCall4Day"))
                bytData(MemoryMapV22.TimersSystemCall4Hour) = CByte(Database("TimersSystemCall4Hour"))
                bytData(MemoryMapV22.TimersSystemCall4Minute) = CByte(Database("TimersSystemCall4Minute"))
                ' Test time at 578 to 580.
                bytData(MemoryMapV22.TimersTestCallDay) = CByte(Database("TimersTestCallDay"))
                bytData(MemoryMapV22.TimersTestCallHour) = CByte(Database("TimersTestCallHour"))
                bytData(MemoryMapV22.TimersTestCallMinute) = CByte(Database("TimersTestCallMinute"))
                ' Overdue time at 581 to 583.
                bytData(MemoryMapV22.TimersOverdueDay) = CByte(Database("TimersOverdueDay"))
                bytData(MemoryMapV22.TimersOverdueHour) = CByte(Database("TimersOverdueHour"))
                bytData(MemoryMapV22.TimersOverdueMinute) = CByte(Database("TimersOverdueMinute"))
                ' CByte throws above 255. Values 128 to 255 pass and then mix with the away bit.
                ReportRepeat = CByte(Database("TimersSystemCallRepeat"))
                ' Away mode is shifted into bit 7 and ORed with the repeat count. Example: repeat
                ' 3 with away mode 1 gives 3 Or 128 = 131. The repeat count must stay within 0 to
                ' 127; a larger count sets bit 7, and the decoder then reads it back as away mode.
                ' The shift is done on a Byte, so only bit 0 of the away value survives: 1 becomes
                ' 128 and 2 becomes 0.
                ReportRepeat = ReportRepeat Or (CByte(Database("TimersSystemCallAwayMode")) << 7)
                ' The packed byte lands at 576.
                bytData(MemoryMapV22.TimersSystemCallRepeat) = ReportRepeat
                ' Interval at 577.
                bytData(MemoryMapV22.TimersSystemCallInterval) = CByte(Database("TimersSystemCallInterval"))
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            '============================================================================
            SelectSQLString = "SELECT * from tblMediMinderRadio WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(DatasetColumns, SelectSQLString) Then

                ' First row of the radio table.
                Database = DatasetColumns.Rows(0)
                For ctr0 As Integer = 0 To 7
                    '----------------------------------------------------------------------------
                    SelectSQLString = "RadioKey" & CStr(ctr0 + 1) & "IDCode"
                    ' The same ID packing as the older encoder: padded to eight characters, four
                    ' bytes per slot.
                    DataConversion.PlaceRadioCodeStringInMessage(bytData, MemoryMapV22.RadioKey1IDCode + ctr0 * 4, CStr(Database(SelectSQLString)).PadRight(8, "0"c), 4)
                    SelectSQLString = "RadioDetector" & CStr(ctr0 + 1) & "IDCode"
                    DataConversion.PlaceRadioCodeStringInMessage(bytData, MemoryMapV22.RadioDetector1IDCode + ctr0 * 4, CStr(Database(SelectSQLString)).PadRight(8, "0"c), 4)
                    '----------------------------------------------------------------------------
                    SelectSQLString = "RadioKey" & CStr(ctr0 + 1) & "Type"
                    ' Types at 336 plus the slot index.
                    bytData(MemoryMapV22.RadioKey1Type + ctr0) = CByte(Database(SelectSQLString))
                    SelectSQLString = "RadioDetector" & CStr(ctr0 + 1) & "Type"
                    bytData(MemoryMapV22.RadioDetector1Type + ctr0) = CByte(Database(SelectSQLString))
                    '----------------------------------------------------------------------------
                    SelectSQLString = "RadioKey" & CStr(ctr0 + 1) & "Option"
                    ' Options at 352 plus the slot index.
                    bytData(MemoryMapV22.RadioKey1Option + ctr0) = CByte(Database(SelectSQLString))
                    SelectSQLString = "RadioDetector" & CStr(ctr0 + 1) & "Option"
                    bytData(MemoryMapV22.RadioDetector1Option + ctr0) = CByte(Database(SelectSQLString))
                    '----------------------------------------------------------------------------
                Next
            Else
                ' No message for a missing radio row, as in the older encoder.
                Return Nothing
            End If
            '============================================================================


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try
        ' Reached only when all three reads succeeded.
        Return bytData
    End Function

    ''' <summary>
    ''' The runtime type of Data depends on the data type. Events, program options and status arrive
    ''' as Byte(). Time arrives as List(Of Byte()), and only its first entry is used. A mismatched
    ''' type makes CType throw. Data types not listed here are ignored.
    ''' </summary>
    Friend Sub DecodeData(ByVal CustomerProductDetails As clsCustomer,
                          ByVal ProductDataType As LorroTix.ProductDataTypes,
                          ByVal Data As Object)
        Select Case ProductDataType
            Case LorroTix.ProductDataTypes.EventsHistoryData
                ' Event history has one decoder for every version.
                DecodeEventHistoryDataV10(CustomerProductDetails, CType(Data, Byte()))
            Case LorroTix.ProductDataTypes.ProgramOptionsData 'Data for only 1 device expected
                ' The version decides which memory map is used. It must be the same version that
                ' sized and requested the image.
                If CustomerProductDetails.Version >= 22 Then
                    DecodeProgramDataV22(CustomerProductDetails, CType(Data, Byte()))
                Else
                    DecodeProgramDataV10(CustomerProductDetails, CType(Data, Byte()))
                End If
            Case LorroTix.ProductDataTypes.ProductTime 'Update receive time
                ' Only the first array in the list is decoded.
                DecodeProductTimeV10(CustomerProductDetails, CType(Data, List(Of Byte())).Item(0))
            Case LorroTix.ProductDataTypes.ProductStatus
                ' The status bytes are indexed by absolute address.
                DecodeStatusDataV1(CustomerProductDetails, CType(Data, Byte()))
        End Select
    End Sub

    ''' <summary>
    ''' Interface wrapper for the decoder.
    ''' </summary>
    Private Sub UpdateProductData(CustomerProductDetails As clsCustomer, ProductDataType As LorroTix.ProductDataTypes, Data As Object) Implements ILorroTix.UpdateProductData
        DecodeData(CustomerProductDetails, ProductDataType, Data)
    End Sub

    ''' <summary>
    ''' Needs at least six bytes: year, month, day, hour, minute, second. A month outside 1 to 12
    ''' becomes January, and the day is clamped to the length of that month. Example: year 24, month
    ''' 2, day 31 gives day 29. An hour above 23, or a minute or second above 59, becomes 0.
    ''' </summary>
    Public Sub DecodeProductTimeV10(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        'Update receive time
        Dim ProductYear As Integer
        Dim ProductMonth As Integer
        Dim ProductDay As Integer
        Dim ProductHour As Integer
        Dim ProductMinute As Integer
        Dim ProductSecond As Integer
        Dim DaysInMonth As Integer


        ' The byte holds the year within the century, so 0 to 255 maps to 2000 to 2255. This
        ' reverses the Mod 100 in EncodeTimeData.
        ProductYear = ProductData(0) + 2000
        '----------------------------------------------------------------------------
        ProductMonth = ProductData(1)
        ' Or evaluates both sides; both are plain comparisons, so that makes no difference.
        If ProductMonth < 1 Or ProductMonth > 12 Then ProductMonth = 1
        ' Safe to call, because the month is now 1 to 12 and the year is 2000 to 2255.
        DaysInMonth = Date.DaysInMonth(ProductYear, ProductMonth)
        '----------------------------------------------------------------------------
        ProductDay = ProductData(2)
        ' Day 0 becomes 1.
        If ProductDay < 1 Then ProductDay = 1
        If ProductDay > DaysInMonth Then ProductDay = DaysInMonth
        '----------------------------------------------------------------------------
        ProductHour = ProductData(3)
        ProductMinute = ProductData(4)
        ProductSecond = ProductData(5)
        ' Byte values cannot be negative, so only the upper bounds need checks.
        If ProductHour > 23 Then ProductHour = 0
        If ProductMinute > 59 Then ProductMinute = 0
        If ProductSecond > 59 Then ProductSecond = 0
        ' Every part is now in range, so the constructor cannot throw.
        ProductTime = New DateTime(ProductYear, ProductMonth, ProductDay, ProductHour, ProductMinute, ProductSecond)
    End Sub

    ''' <summary>
    ''' Builds one UPDATE per table by comparing each decoded value with the stored row through
    ''' SLSQLEncoder and CheckData, then runs all of them in one call. A table whose row cannot be
    ''' read is left out while the other tables are still updated. A single failure message covers
    ''' both a skipped table and a failed update.
    ''' </summary>
    Private Sub DecodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        ' One table object is reused for all three SELECTs.
        Dim ProductDataset As DataTable = New DataTable
        Dim Database As DataRow
        Dim strCommand As String
        Dim ctr0 As Integer
        Dim strRadioID, strRadioItem As String
        ' Collects one UPDATE for each table that could be read; they all run together at the end.
        Dim SQLList As New List(Of String)
        Dim CustomerID As String
        Dim TableName As String
        ' Wraps the received bytes. Its getNewSQL methods build each SET fragment from the byte
        ' image and the stored row.
        Dim ProductDetails As New SLSQLEncoder(ProductData)
        ' Change flags are cleared before the comparisons below run.
        CheckData.ResetItemsChanged(ProductOption.NumberOfItems)
        CustomerID = CustomerProductDetails.CustomerID.ToString
        ' Despite its name, True here means some step below failed.
        Dim blnDataExists As Boolean
        Try    'Default Characters ?
            ' The main options table comes first.
            TableName = "tblMediMinder"
            strCommand = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(ProductDataset, strCommand) Then
                ' Only the first row is compared.
                Database = ProductDataset.Rows(0)
                ' Every fragment, including the hand-built phone number fragments, ends in a comma
                ' and a space. The Remove(Length - 2) before WHERE strips the last one, so a new
                ' fragment must follow the same pattern.
                strCommand = "UPDATE " & TableName & " SET "
                'Does not include the account as Primary Key. It can only be updated in Customer page
                strCommand = strCommand & ProductDetails.getNewSQLByte("Input1", MemoryMapV10.Input1, ProductOption.Input1, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("Input2", MemoryMapV10.Input2, ProductOption.Input2, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("Output1", MemoryMapV10.Output1, ProductOption.Output1, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("Output2", MemoryMapV10.Output2, ProductOption.Output2, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("Output3", MemoryMapV10.Output3, ProductOption.Output3, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("OutputRadio", MemoryMapV10.OutputRadio, ProductOption.OutputRadio, Database)

                ' ClientAccountNumber is read from offset 60, 12 bytes, and goes into this UPDATE
                ' with the other fields.
                strCommand = strCommand & ProductDetails.getNewSQLString("ClientAccountNumber", MemoryMapV10.ClientAccountNumber, 12, ProductOption.ClientAccountNumber, Database)
                ' Phone numbers are read with getAsciiPhoneNoString, and single quotes are doubled
                ' before the value is wrapped in quotes for the SQL.
                strCommand = strCommand & "PhoneNumberPrimary = '" & CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, MemoryMapV10.PhoneNumberPrimary, 30), CStr(Database("PhoneNumberPrimary")), ProductOption.PhoneNumberPrimary).Replace("'", "''") & "', "
                strCommand = strCommand & "PhoneNumberSecondary = '" & CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, MemoryMapV10.PhoneNumberSecondary, 30), CStr(Database("PhoneNumberSecondary")), ProductOption.PhoneNumberSecondary).Replace("'", "''") & "', "
                strCommand = strCommand & "PhoneNumberMobile1 = '" & CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, MemoryMapV10.PhoneNumberMobile1, 30), CStr(Database("PhoneNumberMobile1")), ProductOption.PhoneNumberMobile1).Replace("'", "''") & "', "
                strCommand = strCommand & "PhoneNumberMobile2 = '" & CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, MemoryMapV10.PhoneNumberMobile2, 30), CStr(Database("PhoneNumberMobile2")), ProductOption.PhoneNumberMobile2).Replace("'", "''") & "', "
                ' Read as text of up to 30 bytes from 192.
                strCommand = strCommand & ProductDetails.getNewSQLString("Server1URL", MemoryMapV10.Server1URL, 30, ProductOption.Server1URL, Database)
                ' Reads up to five ASCII digits from 227, the inverse of the encoder's port text.
                strCommand = strCommand & ProductDetails.getNewSQLIntegerAscii("Server1PortNumber", MemoryMapV10.Server1PortNumber, 5, ProductOption.Server1PortNumber, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("Server2URL", MemoryMapV10.Server2URL, 30, ProductOption.Server2URL, Database)
                strCommand = strCommand & ProductDetails.getNewSQLIntegerAscii("Server2PortNumber", MemoryMapV10.Server2PortNumber, 5, ProductOption.Server2PortNumber, Database)
                ' APN read as 20 bytes from 752.
                strCommand = strCommand & ProductDetails.getNewSQLString("CellularAPN", MemoryMapV10.CellularAPN, 20, ProductOption.CellularAPN, Database)
                ' Only version 21 and up carries the user and password; older images end at 781
                ' and hold neither.
                If CustomerProductDetails.Version >= 21 Then
                    strCommand = strCommand & ProductDetails.getNewSQLString("CellularNetworkUser", MemoryMapV10.CellularNetworkUser, 48, ProductOption.CellularNetworkUser, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLString("CellularNetworkPassword", MemoryMapV10.CellularNetworkPassword, 16, ProductOption.CellularNetworkPassword, Database)    '!!! NB Reduced to 16 charactes on 15/7/15
                End If
                ' The cellular bytes 773 to 781 follow one by one.
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularPollTime", MemoryMapV10.CellularPollTime, ProductOption.CellularPollTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularMode", MemoryMapV10.CellularMode, ProductOption.CellularMode, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularInLevel", MemoryMapV10.CellularInLevel, ProductOption.CellularInLevel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularInAttenuation", MemoryMapV10.CellularInAttenuation, ProductOption.CellularInAttenuation, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularOutLevel", MemoryMapV10.CellularOutLevel, ProductOption.CellularOutLevel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularOutAttenuation", MemoryMapV10.CellularOutAttenuation, ProductOption.CellularOutAttenuation, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularSidetoneGain", MemoryMapV10.CellularSidetoneGain, ProductOption.CellularSidetoneGain, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularNetworkAMR", MemoryMapV10.CellularNetworkAMR, ProductOption.CellularNetworkAMR, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularNetworkRate", MemoryMapV10.CellularNetworkRate, ProductOption.CellularNetworkRate, Database)

                ' Preferences read from 504 to 523.
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesUnitButtonsFunction", MemoryMapV10.PreferencesUnitButtonsFunction, ProductOption.PreferencesUnitButtonsFunction, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesUnitButtonsChannel", MemoryMapV10.PreferencesUnitButtonsChannel, ProductOption.PreferencesUnitButtonsChannel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesExitTime", MemoryMapV10.PreferencesExitTime, ProductOption.PreferencesExitTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesPreAlarmTime", MemoryMapV10.PreferencesPreAlarmTime, ProductOption.PreferencesPreAlarmTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesLockout", MemoryMapV10.PreferencesLockout, ProductOption.PreferencesLockout, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesSupervision", MemoryMapV10.PreferencesSupervision, ProductOption.PreferencesSupervision, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesInactivityTimer", MemoryMapV10.PreferencesInactivityTimer, ProductOption.PreferencesInactivityTimer, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesInactivityRestore", MemoryMapV10.PreferencesInactivityRestore, ProductOption.PreferencesInactivityRestore, Database)
                ' Column PreferencesQuite is paired with option PreferencesQuiet, as in the
                ' encoders.
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesQuite", MemoryMapV10.PreferencesQuite, ProductOption.PreferencesQuiet, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesPhonePriority", MemoryMapV10.PreferencesPhonePriority, ProductOption.PreferencesPhonePriority, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesAnswerCall", MemoryMapV10.PreferencesAnswerCall, ProductOption.PreferencesAnswerCall, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCallbackMainUnit", MemoryMapV10.PreferencesCallbackMainUnit, ProductOption.PreferencesCallbackMainUnit, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCallbackPendant", MemoryMapV10.PreferencesCallbackPendant, ProductOption.PreferencesCallbackPendant, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCallbackDetector", MemoryMapV10.PreferencesCallbackDetector, ProductOption.PreferencesCallbackDetector, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCallbackInput", MemoryMapV10.PreferencesCallbackInput, ProductOption.PreferencesCallbackInput, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesPABXTones", MemoryMapV10.PreferencesPABXTones, ProductOption.PreferencesPABXTones, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesPhoneRings", MemoryMapV10.PreferencesPhoneRings, ProductOption.PreferencesPhoneRings, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCountryDial", MemoryMapV10.PreferencesCountryDial, ProductOption.PreferencesCountryDial, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesRemoteAccess", MemoryMapV10.PreferencesRemoteAccess, ProductOption.PreferencesRemoteAccess, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesRS232BaudRate", MemoryMapV10.PreferencesRS232BaudRate, ProductOption.PreferencesRS232BaudRate, Database)

                ' System options read from 544 to 561.
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLightDim", MemoryMapV10.SystemLightDim, ProductOption.SystemLightDim, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemListenPin", MemoryMapV10.SystemListenPin, ProductOption.SystemListenPin, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemMicrophoneSensitivity", MemoryMapV10.SystemMicrophoneSensitivity, ProductOption.SystemMicrophoneSensitivity, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemSpeakerVolume", MemoryMapV10.SystemSpeakerVolume, ProductOption.SystemSpeakerVolume, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineBalance", MemoryMapV10.SystemLineBalance, ProductOption.SystemLineBalance, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineInLevel", MemoryMapV10.SystemLineInLevel, ProductOption.SystemLineInLevel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineInLevelDTMF", MemoryMapV10.SystemLineInLevelDTMF, ProductOption.SystemLineInLevelDTMF, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineInLevelTone", MemoryMapV10.SystemLineInLevelTone, ProductOption.SystemLineInLevelTone, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineInLevelModem", MemoryMapV10.SystemLineInLevelModem, ProductOption.SystemLineInLevelModem, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineOutLevel", MemoryMapV10.SystemLineOutLevel, ProductOption.SystemLineOutLevel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineOutLevelDTMF", MemoryMapV10.SystemLineOutLevelDTMF, ProductOption.SystemLineOutLevelDTMF, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineOutLevelTone", MemoryMapV10.SystemLineOutLevelTone, ProductOption.SystemLineOutLevelTone, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineOutLevelModem", MemoryMapV10.SystemLineOutLevelModem, ProductOption.SystemLineOutLevelModem, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemReportPreTime", MemoryMapV10.SystemReportPreTime, ProductOption.SystemReportPreTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemReportToneTime", MemoryMapV10.SystemReportToneTime, ProductOption.SystemReportToneTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemReportQuiteTime", MemoryMapV10.SystemReportQuiteTime, ProductOption.SystemReportQuiteTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemReportBetweenTime", MemoryMapV10.SystemReportBetweenTime, ProductOption.SystemReportBetweenTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemRadioRepeater", MemoryMapV10.SystemRadioRepeater, ProductOption.SystemRadioRepeater, Database)

                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingBeginOrdinal", MemoryMapV10.DaylightSavingBeginOrdinal, ProductOption.DaylightSavingBeginOrdinal, Database)
                ' This SET order differs from the encoder's write order. Column order inside an
                ' UPDATE does not change its effect.
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingEndOrdinal", MemoryMapV10.DaylightSavingEndOrdinal, ProductOption.DaylightSavingEndOrdinal, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingBeginMonth", MemoryMapV10.DaylightSavingBeginMonth, ProductOption.DaylightSavingBeginMonth, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingEndMonth", MemoryMapV10.DaylightSavingEndMonth, ProductOption.DaylightSavingEndMonth, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingBeginDay", MemoryMapV10.DaylightSavingBeginDay, ProductOption.DaylightSavingBeginDay, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingEndDay", MemoryMapV10.DaylightSavingEndDay, ProductOption.DaylightSavingEndDay, Database)

                ' Report options read from 584.
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportMode", MemoryMapV10.ReportMode, ProductOption.ReportMode, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportManualTest", MemoryMapV10.ReportManualTest, ProductOption.ReportManualTest, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportRestore", MemoryMapV10.ReportRestore, ProductOption.ReportRestore, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportOpenClose", MemoryMapV10.ReportOpenClose, ProductOption.ReportOpenClose, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportMainsFailDelay", MemoryMapV10.ReportMainsFailDelay, ProductOption.ReportMainsFailDelay, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportMainsFailRepeat", MemoryMapV10.ReportMainsFailRepeat, ProductOption.ReportMainsFailRepeat, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportLowBatteryMainUnit", MemoryMapV10.ReportLowBatteryMainUnit, ProductOption.ReportLowBatteryMainUnit, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportLowBatteryDetectors", MemoryMapV10.ReportLowBatteryDetectors, ProductOption.ReportLowBatteryDetectors, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportRS232Tx", MemoryMapV10.ReportRS232Tx, ProductOption.ReportRS232Tx, Database)
                ' Bit positions 0, 1, 2 and 7 match the masks 1, 2, 4 and 128 that the encoder
                ' sets, so changing one side means changing the other.
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportRS232TxZenritroIncludeAddressByte", MemoryMapV10.ReportRS232TxZenritro, 0, ProductOption.ReportRS232TxZenritroIncludeAddressByte, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportRS232TxZenritroHeader", MemoryMapV10.ReportRS232TxZenritro, 1, ProductOption.ReportRS232TxZenritroHeader, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportRS232TxZenritroIncludeTimeStamp", MemoryMapV10.ReportRS232TxZenritro, 2, ProductOption.ReportRS232TxZenritroIncludeTimeStamp, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportRS232TxZenritroAsciiFormat", MemoryMapV10.ReportRS232TxZenritro, 7, ProductOption.ReportRS232TxZenritroAsciiFormat, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportRS232TxPoll", MemoryMapV10.ReportRS232TxPoll, ProductOption.ReportRS232TxPoll, Database)

                ' Below version 16 the SMS columns are left out of the UPDATE and keep their
                ' stored values.
                If CustomerProductDetails.Version >= 16 Then            'SMS options added at this version
                    strCommand = strCommand & ProductDetails.getNewSQLByte("ReportSMSTx", MemoryMapV10.ReportSMSTx, ProductOption.ReportSMSTx, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportSMSTxZenritroIncludeAddressByte", MemoryMapV10.ReportSMSTxZenritro, 0, ProductOption.ReportSMSTxZenritroIncludeAddressByte, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportSMSTxZenritroHeader", MemoryMapV10.ReportSMSTxZenritro, 1, ProductOption.ReportSMSTxZenritroHeader, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportSMSTxZenritroIncludeTimeStamp", MemoryMapV10.ReportSMSTxZenritro, 2, ProductOption.ReportSMSTxZenritroIncludeTimeStamp, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportSMSTxZenritroAsciiFormat", MemoryMapV10.ReportSMSTxZenritro, 7, ProductOption.ReportSMSTxZenritroAsciiFormat, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLByte("ReportSMSTxPoll", MemoryMapV10.ReportSMSTxPoll, ProductOption.ReportSMSTxPoll, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLByte("ReportSMSResponse", MemoryMapV10.ReportSMSResponse, ProductOption.ReportSMSResponse, Database)
                End If

                ' Tunes are read as 30-byte text, the length the encoder writes.
                strCommand = strCommand & ProductDetails.getNewSQLString("MelodyDoorbell1Tune", MemoryMapV10.MelodyDoorbell1Tune, 30, ProductOption.MelodyDoorbell1Tune, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("MelodyDoorbell2Tune", MemoryMapV10.MelodyDoorbell2Tune, 30, ProductOption.MelodyDoorbell2Tune, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("MelodyDoorbell3Tune", MemoryMapV10.MelodyDoorbell3Tune, 30, ProductOption.MelodyDoorbell3Tune, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("MelodyRingTune", MemoryMapV10.MelodyRingTune, 30, ProductOption.MelodyRingTune, Database)

                ' Tempos read from 604, 636, 668 and 700.
                strCommand = strCommand & ProductDetails.getNewSQLByte("MelodyDoorbell1Tempo", MemoryMapV10.MelodyDoorbell1Tempo, ProductOption.MelodyDoorbell1Tempo, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("MelodyDoorbell2Tempo", MemoryMapV10.MelodyDoorbell2Tempo, ProductOption.MelodyDoorbell2Tempo, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("MelodyDoorbell3Tempo", MemoryMapV10.MelodyDoorbell3Tempo, ProductOption.MelodyDoorbell3Tempo, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("MelodyRingTempo", MemoryMapV10.MelodyRingTempo, ProductOption.MelodyRingTempo, Database)
                ' Removes the trailing comma and space left by the last fragment, then limits the
                ' UPDATE to this customer.
                strCommand = strCommand.Remove(strCommand.Length - 2) & " WHERE CustomerID = " & CustomerID
                ' Queued; nothing runs until all tables are processed.
                SQLList.Add(strCommand)
            Else
                ' Marks the failure; the timers and radio tables below are still processed.
                blnDataExists = True
            End If
            '============================================================================
            TableName = "tblMediMinderTimers"
            ' The timers table comes second.
            strCommand = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(ProductDataset, strCommand) Then
                Database = ProductDataset.Rows(0)
                strCommand = "UPDATE " & TableName & " SET "

                ' The single call time in this map goes into the slot 1 columns. The numbered
                ' columns for slots 2 to 4 are not touched.
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallDay", MemoryMapV10.TimersSystemCallDay, ProductOption.TimersSystemCall1Day, Database)  'TimersSystemCallDay is the first timer day (not actually a repeat after)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallHour", MemoryMapV10.TimersSystemCallHour, ProductOption.TimersSystemCall1Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallMinute", MemoryMapV10.TimersSystemCallMinute, ProductOption.TimersSystemCall1Minute, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersTestCallDay", MemoryMapV10.TimersTestCallDay, ProductOption.TimersTestCall1Day, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersTestCallHour", MemoryMapV10.TimersTestCallHour, ProductOption.TimersTestCall1Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersTestCallMinute", MemoryMapV10.TimersTestCallMinute, ProductOption.TimersTestCall1Minute, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersOverdueDay", MemoryMapV10.TimersOverdueDay, ProductOption.TimersOverdue1Day, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersOverdueHour", MemoryMapV10.TimersOverdueHour, ProductOption.TimersOverdue1Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersOverdueMinute", MemoryMapV10.TimersOverdueMinute, ProductOption.TimersOverdue1Minute, Database)
                ' Repeat, interval and away mode are whole bytes here, unlike version 22.
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallRepeat", MemoryMapV10.TimersSystemCallRepeat, ProductOption.TimersSystemCallRepeat, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallInterval", MemoryMapV10.TimersSystemCallInterval, ProductOption.TimersSystemCallInterval, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallAwayMode", MemoryMapV10.TimersSystemCallAwayMode, ProductOption.TimersSystemCallAwayMode, Database)

                ' Same trailing comma removal as for the main table.
                strCommand = strCommand.Remove(strCommand.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLList.Add(strCommand)
            Else
                blnDataExists = True
            End If
            '============================================================================
            TableName = "tblMediMinderRadio"
            ' The radio table comes last.
            strCommand = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(ProductDataset, strCommand) Then
                Database = ProductDataset.Rows(0)
                strCommand = "UPDATE " & TableName & " SET "

                ' Slots 1 to 8. ID codes step 4 bytes in the memory map, while ProductOption steps
                ' by 1; both rely on the consecutive members of their enums. Example: slot 3 reads
                ' from 272 + 8 = 280 and tracks option 84 + 2 = 86.
                For ctr0 = 1 To 8
                    '----------------------------------------------------------------------------
                    strRadioItem = "RadioKey" & CStr(ctr0) & "IDCode"
                    ' Four bytes give the eight-character text compared just below.
                    strRadioID = DataConversion.getHexString(ProductData, MemoryMapV10.RadioKey1IDCode + (ctr0 - 1) * 4, 4)
                    ' An all-zero ID is stored as an empty string, the same value the encoder
                    ' turns into zeros, so an empty slot survives a send and receive unchanged.
                    If strRadioID = "00000000" Then strRadioID = ""
                    ' The option index is RadioKey1IDCode + slot - 1, so slot 8 tracks 84 + 7 =
                    ' 91.
                    strCommand = strCommand & strRadioItem & " = '" & CheckData.CheckString(strRadioID, CStr(Database(strRadioItem)), ProductOption.RadioKey1IDCode + ctr0 - 1) & "', "

                    strRadioItem = "RadioDetector" & CStr(ctr0) & "IDCode"
                    strRadioID = DataConversion.getHexString(ProductData, MemoryMapV10.RadioDetector1IDCode + (ctr0 - 1) * 4, 4)
                    If strRadioID = "00000000" Then strRadioID = ""
                    strCommand = strCommand & strRadioItem & " = '" & CheckData.CheckString(strRadioID, CStr(Database(strRadioItem)), ProductOption.RadioDetector1IDCode + ctr0 - 1) & "', "
                    '----------------------------------------------------------------------------
                    strCommand = strCommand & ProductDetails.getNewSQLByte("RadioKey" & CStr(ctr0) & "Type", MemoryMapV10.RadioKey1Type + ctr0 - 1, ProductOption.RadioKey1Type + ctr0 - 1, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLByte("RadioDetector" & CStr(ctr0) & "Type", MemoryMapV10.RadioDetector1Type + ctr0 - 1, ProductOption.RadioDetector1Type + ctr0 - 1, Database)
                    '----------------------------------------------------------------------------
                    strCommand = strCommand & ProductDetails.getNewSQLByte("RadioKey" & CStr(ctr0) & "Option", MemoryMapV10.RadioKey1Option + ctr0 - 1, ProductOption.RadioKey1Option + ctr0 - 1, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLByte("RadioDetector" & CStr(ctr0) & "Option", MemoryMapV10.RadioDetector1Option + ctr0 - 1, ProductOption.RadioDetector1Option + ctr0 - 1, Database)
                    '----------------------------------------------------------------------------
                Next
                ' Same trailing comma removal as for the other tables.
                strCommand = strCommand.Remove(strCommand.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLList.Add(strCommand)
            Else
                blnDataExists = True
            End If
            '============================================================================
            If Not clsDatabase.ExecuteSQLUpdateStatement(SQLList) Then
                blnDataExists = True
            End If
            If blnDataExists Then
                ' One message whether a read or the update failed.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            ' Any exception ends the whole decode, including queued updates not yet run.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same as DecodeProgramDataV10 but uses the version 22 map and four system call times. The
    ''' user, password and SMS fields are read without version checks.
    ''' </summary>
    Private Sub DecodeProgramDataV22(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim ProductDataset As DataTable = New DataTable
        Dim Database As DataRow
        Dim strCommand As String
        Dim ctr0 As Integer
        Dim strRadioID, strRadioItem As String
        Dim SQLList As New List(Of String)
        Dim CustomerID As String
        Dim TableName As String
        Dim ProductDetails As New SLSQLEncoder(ProductData)
        ' Change flags are cleared before any comparison.
        CheckData.ResetItemsChanged(ProductOption.NumberOfItems)
        CustomerID = CustomerProductDetails.CustomerID.ToString
        Dim blnDataExists As Boolean
        Try    'Default Characters ?
            TableName = "tblMediMinder"
            strCommand = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(ProductDataset, strCommand) Then
                Database = ProductDataset.Rows(0)
                strCommand = "UPDATE " & TableName & " SET "
                'Does not include the account as Primary Key. It can only be updated in Customer page
                strCommand = strCommand & ProductDetails.getNewSQLByte("Input1", MemoryMapV22.Input1, ProductOption.Input1, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("Input2", MemoryMapV22.Input2, ProductOption.Input2, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("Output1", MemoryMapV22.Output1, ProductOption.Output1, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("Output2", MemoryMapV22.Output2, ProductOption.Output2, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("Output3", MemoryMapV22.Output3, ProductOption.Output3, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("OutputRadio", MemoryMapV22.OutputRadio, ProductOption.OutputRadio, Database)

                ' Account number from 60, 12 bytes.
                strCommand = strCommand & ProductDetails.getNewSQLString("ClientAccountNumber", MemoryMapV22.ClientAccountNumber, 12, ProductOption.ClientAccountNumber, Database)
                strCommand = strCommand & "PhoneNumberPrimary = '" & CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, MemoryMapV22.PhoneNumberPrimary, 30), CStr(Database("PhoneNumberPrimary")), ProductOption.PhoneNumberPrimary).Replace("'", "''") & "', "
                strCommand = strCommand & "PhoneNumberSecondary = '" & CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, MemoryMapV22.PhoneNumberSecondary, 30), CStr(Database("PhoneNumberSecondary")), ProductOption.PhoneNumberSecondary).Replace("'", "''") & "', "
                strCommand = strCommand & "PhoneNumberMobile1 = '" & CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, MemoryMapV22.PhoneNumberMobile1, 30), CStr(Database("PhoneNumberMobile1")), ProductOption.PhoneNumberMobile1).Replace("'", "''") & "', "
                strCommand = strCommand & "PhoneNumberMobile2 = '" & CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, MemoryMapV22.PhoneNumberMobile2, 30), CStr(Database("PhoneNumberMobile2")), ProductOption.PhoneNumberMobile2).Replace("'", "''") & "', "
                strCommand = strCommand & ProductDetails.getNewSQLString("Server1URL", MemoryMapV22.Server1URL, 30, ProductOption.Server1URL, Database)
                strCommand = strCommand & ProductDetails.getNewSQLIntegerAscii("Server1PortNumber", MemoryMapV22.Server1PortNumber, 5, ProductOption.Server1PortNumber, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("Server2URL", MemoryMapV22.Server2URL, 30, ProductOption.Server2URL, Database)
                strCommand = strCommand & ProductDetails.getNewSQLIntegerAscii("Server2PortNumber", MemoryMapV22.Server2PortNumber, 5, ProductOption.Server2PortNumber, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("CellularAPN", MemoryMapV22.CellularAPN, 20, ProductOption.CellularAPN, Database)
                ' 48 bytes from 784 with no version check, since every version 22 image reaches
                ' 848.
                strCommand = strCommand & ProductDetails.getNewSQLString("CellularNetworkUser", MemoryMapV22.CellularNetworkUser, 48, ProductOption.CellularNetworkUser, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("CellularNetworkPassword", MemoryMapV22.CellularNetworkPassword, 16, ProductOption.CellularNetworkPassword, Database)    '!!! NB Reduced to 16 charactes on 15/7/15
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularPollTime", MemoryMapV22.CellularPollTime, ProductOption.CellularPollTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularMode", MemoryMapV22.CellularMode, ProductOption.CellularMode, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularInLevel", MemoryMapV22.CellularInLevel, ProductOption.CellularInLevel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularInAttenuation", MemoryMapV22.CellularInAttenuation, ProductOption.CellularInAttenuation, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularOutLevel", MemoryMapV22.CellularOutLevel, ProductOption.CellularOutLevel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularOutAttenuation", MemoryMapV22.CellularOutAttenuation, ProductOption.CellularOutAttenuation, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularSidetoneGain", MemoryMapV22.CellularSidetoneGain, ProductOption.CellularSidetoneGain, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularNetworkAMR", MemoryMapV22.CellularNetworkAMR, ProductOption.CellularNetworkAMR, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("CellularNetworkRate", MemoryMapV22.CellularNetworkRate, ProductOption.CellularNetworkRate, Database)

                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesUnitButtonsFunction", MemoryMapV22.PreferencesUnitButtonsFunction, ProductOption.PreferencesUnitButtonsFunction, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesUnitButtonsChannel", MemoryMapV22.PreferencesUnitButtonsChannel, ProductOption.PreferencesUnitButtonsChannel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesExitTime", MemoryMapV22.PreferencesExitTime, ProductOption.PreferencesExitTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesPreAlarmTime", MemoryMapV22.PreferencesPreAlarmTime, ProductOption.PreferencesPreAlarmTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesLockout", MemoryMapV22.PreferencesLockout, ProductOption.PreferencesLockout, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesSupervision", MemoryMapV22.PreferencesSupervision, ProductOption.PreferencesSupervision, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesInactivityTimer", MemoryMapV22.PreferencesInactivityTimer, ProductOption.PreferencesInactivityTimer, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesInactivityRestore", MemoryMapV22.PreferencesInactivityRestore, ProductOption.PreferencesInactivityRestore, Database)
                ' Column PreferencesQuite with option PreferencesQuiet, as elsewhere.
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesQuite", MemoryMapV22.PreferencesQuite, ProductOption.PreferencesQuiet, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesPhonePriority", MemoryMapV22.PreferencesPhonePriority, ProductOption.PreferencesPhonePriority, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesAnswerCall", MemoryMapV22.PreferencesAnswerCall, ProductOption.PreferencesAnswerCall, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCallbackMainUnit", MemoryMapV22.PreferencesCallbackMainUnit, ProductOption.PreferencesCallbackMainUnit, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCallbackPendant", MemoryMapV22.PreferencesCallbackPendant, ProductOption.PreferencesCallbackPendant, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCallbackDetector", MemoryMapV22.PreferencesCallbackDetector, ProductOption.PreferencesCallbackDetector, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCallbackInput", MemoryMapV22.PreferencesCallbackInput, ProductOption.PreferencesCallbackInput, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesPABXTones", MemoryMapV22.PreferencesPABXTones, ProductOption.PreferencesPABXTones, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesPhoneRings", MemoryMapV22.PreferencesPhoneRings, ProductOption.PreferencesPhoneRings, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesCountryDial", MemoryMapV22.PreferencesCountryDial, ProductOption.PreferencesCountryDial, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesRemoteAccess", MemoryMapV22.PreferencesRemoteAccess, ProductOption.PreferencesRemoteAccess, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("PreferencesRS232BaudRate", MemoryMapV22.PreferencesRS232BaudRate, ProductOption.PreferencesRS232BaudRate, Database)

                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLightDim", MemoryMapV22.SystemLightDim, ProductOption.SystemLightDim, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemListenPin", MemoryMapV22.SystemListenPin, ProductOption.SystemListenPin, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemMicrophoneSensitivity", MemoryMapV22.SystemMicrophoneSensitivity, ProductOption.SystemMicrophoneSensitivity, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemSpeakerVolume", MemoryMapV22.SystemSpeakerVolume, ProductOption.SystemSpeakerVolume, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineBalance", MemoryMapV22.SystemLineBalance, ProductOption.SystemLineBalance, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineInLevel", MemoryMapV22.SystemLineInLevel, ProductOption.SystemLineInLevel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineInLevelDTMF", MemoryMapV22.SystemLineInLevelDTMF, ProductOption.SystemLineInLevelDTMF, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineInLevelTone", MemoryMapV22.SystemLineInLevelTone, ProductOption.SystemLineInLevelTone, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineInLevelModem", MemoryMapV22.SystemLineInLevelModem, ProductOption.SystemLineInLevelModem, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineOutLevel", MemoryMapV22.SystemLineOutLevel, ProductOption.SystemLineOutLevel, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineOutLevelDTMF", MemoryMapV22.SystemLineOutLevelDTMF, ProductOption.SystemLineOutLevelDTMF, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineOutLevelTone", MemoryMapV22.SystemLineOutLevelTone, ProductOption.SystemLineOutLevelTone, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemLineOutLevelModem", MemoryMapV22.SystemLineOutLevelModem, ProductOption.SystemLineOutLevelModem, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemReportPreTime", MemoryMapV22.SystemReportPreTime, ProductOption.SystemReportPreTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemReportToneTime", MemoryMapV22.SystemReportToneTime, ProductOption.SystemReportToneTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemReportQuiteTime", MemoryMapV22.SystemReportQuiteTime, ProductOption.SystemReportQuiteTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemReportBetweenTime", MemoryMapV22.SystemReportBetweenTime, ProductOption.SystemReportBetweenTime, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("SystemRadioRepeater", MemoryMapV22.SystemRadioRepeater, ProductOption.SystemRadioRepeater, Database)

                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingBeginOrdinal", MemoryMapV22.DaylightSavingBeginOrdinal, ProductOption.DaylightSavingBeginOrdinal, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingEndOrdinal", MemoryMapV22.DaylightSavingEndOrdinal, ProductOption.DaylightSavingEndOrdinal, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingBeginMonth", MemoryMapV22.DaylightSavingBeginMonth, ProductOption.DaylightSavingBeginMonth, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingEndMonth", MemoryMapV22.DaylightSavingEndMonth, ProductOption.DaylightSavingEndMonth, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingBeginDay", MemoryMapV22.DaylightSavingBeginDay, ProductOption.DaylightSavingBeginDay, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("DaylightSavingEndDay", MemoryMapV22.DaylightSavingEndDay, ProductOption.DaylightSavingEndDay, Database)

                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportMode", MemoryMapV22.ReportMode, ProductOption.ReportMode, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportManualTest", MemoryMapV22.ReportManualTest, ProductOption.ReportManualTest, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportRestore", MemoryMapV22.ReportRestore, ProductOption.ReportRestore, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportOpenClose", MemoryMapV22.ReportOpenClose, ProductOption.ReportOpenClose, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportMainsFailDelay", MemoryMapV22.ReportMainsFailDelay, ProductOption.ReportMainsFailDelay, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportMainsFailRepeat", MemoryMapV22.ReportMainsFailRepeat, ProductOption.ReportMainsFailRepeat, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportLowBatteryMainUnit", MemoryMapV22.ReportLowBatteryMainUnit, ProductOption.ReportLowBatteryMainUnit, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportLowBatteryDetectors", MemoryMapV22.ReportLowBatteryDetectors, ProductOption.ReportLowBatteryDetectors, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportRS232Tx", MemoryMapV22.ReportRS232Tx, ProductOption.ReportRS232Tx, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportRS232TxZenritroIncludeAddressByte", MemoryMapV22.ReportRS232TxZenritro, 0, ProductOption.ReportRS232TxZenritroIncludeAddressByte, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportRS232TxZenritroHeader", MemoryMapV22.ReportRS232TxZenritro, 1, ProductOption.ReportRS232TxZenritroHeader, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportRS232TxZenritroIncludeTimeStamp", MemoryMapV22.ReportRS232TxZenritro, 2, ProductOption.ReportRS232TxZenritroIncludeTimeStamp, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportRS232TxZenritroAsciiFormat", MemoryMapV22.ReportRS232TxZenritro, 7, ProductOption.ReportRS232TxZenritroAsciiFormat, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportRS232TxPoll", MemoryMapV22.ReportRS232TxPoll, ProductOption.ReportRS232TxPoll, Database)

                ' The SMS group is read with no version check.
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportSMSTx", MemoryMapV22.ReportSMSTx, ProductOption.ReportSMSTx, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportSMSTxZenritroIncludeAddressByte", MemoryMapV22.ReportSMSTxZenritro, 0, ProductOption.ReportSMSTxZenritroIncludeAddressByte, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportSMSTxZenritroHeader", MemoryMapV22.ReportSMSTxZenritro, 1, ProductOption.ReportSMSTxZenritroHeader, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportSMSTxZenritroIncludeTimeStamp", MemoryMapV22.ReportSMSTxZenritro, 2, ProductOption.ReportSMSTxZenritroIncludeTimeStamp, Database)
                strCommand = strCommand & ProductDetails.getNewSQLBoolean("ReportSMSTxZenritroAsciiFormat", MemoryMapV22.ReportSMSTxZenritro, 7, ProductOption.ReportSMSTxZenritroAsciiFormat, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportSMSTxPoll", MemoryMapV22.ReportSMSTxPoll, ProductOption.ReportSMSTxPoll, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("ReportSMSResponse", MemoryMapV22.ReportSMSResponse, ProductOption.ReportSMSResponse, Database)

                strCommand = strCommand & ProductDetails.getNewSQLString("MelodyDoorbell1Tune", MemoryMapV22.MelodyDoorbell1Tune, 30, ProductOption.MelodyDoorbell1Tune, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("MelodyDoorbell2Tune", MemoryMapV22.MelodyDoorbell2Tune, 30, ProductOption.MelodyDoorbell2Tune, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("MelodyDoorbell3Tune", MemoryMapV22.MelodyDoorbell3Tune, 30, ProductOption.MelodyDoorbell3Tune, Database)
                strCommand = strCommand & ProductDetails.getNewSQLString("MelodyRingTune", MemoryMapV22.MelodyRingTune, 30, ProductOption.MelodyRingTune, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("MelodyDoorbell1Tempo", MemoryMapV22.MelodyDoorbell1Tempo, ProductOption.MelodyDoorbell1Tempo, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("MelodyDoorbell2Tempo", MemoryMapV22.MelodyDoorbell2Tempo, ProductOption.MelodyDoorbell2Tempo, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("MelodyDoorbell3Tempo", MemoryMapV22.MelodyDoorbell3Tempo, ProductOption.MelodyDoorbell3Tempo, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("MelodyRingTempo", MemoryMapV22.MelodyRingTempo, ProductOption.MelodyRingTempo, Database)
                strCommand = strCommand.Remove(strCommand.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLList.Add(strCommand)
            Else
                blnDataExists = True
            End If
            '============================================================================
            TableName = "tblMediMinderTimers"
            strCommand = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(ProductDataset, strCommand) Then
                Database = ProductDataset.Rows(0)
                strCommand = "UPDATE " & TableName & " SET "
                ' Slot 1 goes into the unnumbered TimersSystemCallDay, Hour and Minute columns,
                ' matching EncodeProgramDataV22.
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallDay", MemoryMapV22.TimersSystemCall1Day, ProductOption.TimersSystemCall1Day, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallHour", MemoryMapV22.TimersSystemCall1Hour, ProductOption.TimersSystemCall1Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallMinute", MemoryMapV22.TimersSystemCall1Minute, ProductOption.TimersSystemCall1Minute, Database)

                ' Slot 2 at 567 to 569, into the numbered columns.
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall2Day", MemoryMapV22.TimersSystemCall2Day, ProductOption.TimersSystemCall2Day, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall2Hour", MemoryMapV22.TimersSystemCall2Hour, ProductOption.TimersSystemCall2Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall2Minute", MemoryMapV22.TimersSystemCall2Minute, ProductOption.TimersSystemCall2Minute, Database)

                ' Slot 3 at 570 to 572.
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall3Day", MemoryMapV22.TimersSystemCall3Day, ProductOption.TimersSystemCall3Day, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall3Hour", MemoryMapV22.TimersSystemCall3Hour, ProductOption.TimersSystemCall3Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall3Minute", MemoryMapV22.TimersSystemCall3Minute, ProductOption.TimersSystemCall3Minute, Database)

                ' Slot 4 at 573 to 575.
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall4Day", MemoryMapV22.TimersSystemCall4Day, ProductOption.TimersSystemCall4Day, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall4Hour", MemoryMapV22.TimersSystemCall4Hour, ProductOption.TimersSystemCall4Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCall4Minute", MemoryMapV22.TimersSystemCall4Minute, ProductOption.TimersSystemCall4Minute, Database)
                '---------------------------------------------------------
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersTestCallDay", MemoryMapV22.TimersTestCallDay, ProductOption.TimersTestCall1Day, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersTestCallHour", MemoryMapV22.TimersTestCallHour, ProductOption.TimersTestCall1Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersTestCallMinute", MemoryMapV22.TimersTestCallMinute, ProductOption.TimersTestCall1Minute, Database)
                '---------------------------------------------------------
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersOverdueDay", MemoryMapV22.TimersOverdueDay, ProductOption.TimersOverdue1Day, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersOverdueHour", MemoryMapV22.TimersOverdueHour, ProductOption.TimersOverdue1Hour, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersOverdueMinute", MemoryMapV22.TimersOverdueMinute, ProductOption.TimersOverdue1Minute, Database)
                '---------------------------------------------------------
                'Store the Timers System Call Repeat & Away Mode in the same byte position in the ZensaVio DB.
                strCommand = strCommand & ProductDetails.getNewSQLBits("TimersSystemCallRepeat", MemoryMapV22.TimersSystemCallRepeat, &H7F, ProductOption.TimersSystemCallRepeat, Database)
                strCommand = strCommand & ProductDetails.getNewSQLByte("TimersSystemCallInterval", MemoryMapV22.TimersSystemCallInterval, ProductOption.TimersSystemCallInterval, Database)
                ' Example: byte 131 masked with Bit7 gives 128, which shifted right by 7 gives 1,
                ' away mode on.
                strCommand = strCommand & ProductDetails.getNewSQLByteBits("TimersSystemCallAwayMode", MemoryMapV22.TimersSystemCallRepeat, Bits.Bit7, 7, ProductOption.TimersSystemCallAwayMode, Database)
                '==========================================================================================================
                strCommand = strCommand.Remove(strCommand.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLList.Add(strCommand)
            Else
                blnDataExists = True
            End If
            '============================================================================
            TableName = "tblMediMinderRadio"
            strCommand = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(ProductDataset, strCommand) Then
                Database = ProductDataset.Rows(0)
                strCommand = "UPDATE " & TableName & " SET "

                ' The same slot walk as the older decoder, with the version 22 offsets, which are
                ' equal.
                For ctr0 = 1 To 8
                    '----------------------------------------------------------------------------
                    strRadioItem = "RadioKey" & CStr(ctr0) & "IDCode"
                    strRadioID = DataConversion.getHexString(ProductData, MemoryMapV22.RadioKey1IDCode + (ctr0 - 1) * 4, 4)
                    If strRadioID = "00000000" Then strRadioID = ""
                    strCommand = strCommand & strRadioItem & " = '" & CheckData.CheckString(strRadioID, CStr(Database(strRadioItem)), ProductOption.RadioKey1IDCode + ctr0 - 1) & "', "

                    strRadioItem = "RadioDetector" & CStr(ctr0) & "IDCode"
                    strRadioID = DataConversion.getHexString(ProductData, MemoryMapV22.RadioDetector1IDCode + (ctr0 - 1) * 4, 4)
                    If strRadioID = "00000000" Then strRadioID = ""
                    strCommand = strCommand & strRadioItem & " = '" & CheckData.CheckString(strRadioID, CStr(Database(strRadioItem)), ProductOption.RadioDetector1IDCode + ctr0 - 1) & "', "
                    '----------------------------------------------------------------------------
                    strCommand = strCommand & ProductDetails.getNewSQLByte("RadioKey" & CStr(ctr0) & "Type", MemoryMapV22.RadioKey1Type + ctr0 - 1, ProductOption.RadioKey1Type + ctr0 - 1, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLByte("RadioDetector" & CStr(ctr0) & "Type", MemoryMapV22.RadioDetector1Type + ctr0 - 1, ProductOption.RadioDetector1Type + ctr0 - 1, Database)
                    '----------------------------------------------------------------------------
                    strCommand = strCommand & ProductDetails.getNewSQLByte("RadioKey" & CStr(ctr0) & "Option", MemoryMapV22.RadioKey1Option + ctr0 - 1, ProductOption.RadioKey1Option + ctr0 - 1, Database)
                    strCommand = strCommand & ProductDetails.getNewSQLByte("RadioDetector" & CStr(ctr0) & "Option", MemoryMapV22.RadioDetector1Option + ctr0 - 1, ProductOption.RadioDetector1Option + ctr0 - 1, Database)
                    '----------------------------------------------------------------------------
                Next
                strCommand = strCommand.Remove(strCommand.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLList.Add(strCommand)
            Else
                blnDataExists = True
            End If
            '============================================================================
            If Not clsDatabase.ExecuteSQLUpdateStatement(SQLList) Then
                blnDataExists = True
            End If
            If blnDataExists Then
                ' One message covers every failure.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub

    ''' <summary>
    ''' ProductData is indexed by absolute address, not from zero, so it must reach at least index
    ''' 601 (602 bytes). Only an existing tblMediMinderStatus row is updated; if the select fails,
    ''' no row is inserted and the failure message is shown.
    ''' </summary>
    Private Sub DecodeStatusDataV1(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim ProductDataset As DataTable = New DataTable
        Dim Database As DataRow
        Dim strCommand As String
        Dim SQLList As New List(Of String)
        Dim CustomerID As String
        CustomerID = CustomerProductDetails.CustomerID.ToString
        ' Despite its name, True means the read or the update failed.
        Dim blnDataExists As Boolean
        Try    'Default Characters ?
            Dim TableName As String
            TableName = "tblMediMinderStatus"
            ' Status goes to its own status table, not to the option tables.
            strCommand = "SELECT * from " & TableName & " WHERE CustomerID = " & CustomerID
            If clsDatabase.FillDataTable(ProductDataset, strCommand) Then
                Database = ProductDataset.Rows(0)
                ' Only an UPDATE is built; no INSERT path exists here.
                strCommand = "UPDATE " & TableName & " SET "

                ' Each radio status is four bytes, least significant first.
                strCommand = strCommand & "StatusMainUnit = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusMainUnit).ToString & ", "
                ' Key n starts at 516 + 4(n - 1).
                strCommand = strCommand & "StatusRadioKey1 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioKey1).ToString & ", "
                strCommand = strCommand & "StatusRadioKey2 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioKey2).ToString & ", "
                strCommand = strCommand & "StatusRadioKey3 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioKey3).ToString & ", "
                strCommand = strCommand & "StatusRadioKey4 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioKey4).ToString & ", "
                strCommand = strCommand & "StatusRadioKey5 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioKey5).ToString & ", "
                strCommand = strCommand & "StatusRadioKey6 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioKey6).ToString & ", "
                strCommand = strCommand & "StatusRadioKey7 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioKey7).ToString & ", "
                strCommand = strCommand & "StatusRadioKey8 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioKey8).ToString & ", "
                ' Detector n starts at 548 + 4(n - 1).
                strCommand = strCommand & "StatusRadioDetector1 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioDetector1).ToString & ", "
                strCommand = strCommand & "StatusRadioDetector2 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioDetector2).ToString & ", "
                strCommand = strCommand & "StatusRadioDetector3 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioDetector3).ToString & ", "
                strCommand = strCommand & "StatusRadioDetector4 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioDetector4).ToString & ", "
                strCommand = strCommand & "StatusRadioDetector5 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioDetector5).ToString & ", "
                strCommand = strCommand & "StatusRadioDetector6 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioDetector6).ToString & ", "
                strCommand = strCommand & "StatusRadioDetector7 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioDetector7).ToString & ", "
                strCommand = strCommand & "StatusRadioDetector8 = " & getLitteIndianValue32(ProductData, MemoryMapEventsV1.StatusRadioDetector8).ToString & ", "
                ' StatusMainSystem: bits 0 and 1 give the armed value 0 to 3, and bit 2 is the
                ' alarm flag.
                strCommand = strCommand & "StatusArmed = " & (ProductData(MemoryMapEventsV1.StatusMainSystem) And 3).ToString & ", "
                ' Boolean values enter the SQL as the text True or False.
                strCommand = strCommand & "StatusAlarm = " & ((ProductData(MemoryMapEventsV1.StatusMainSystem) And 4) <> 0).ToString & ", "
                ' Bit 0 of the fault byte is mains fail reported.
                strCommand = strCommand & "StatusMainsFailReported = " & ((ProductData(MemoryMapEventsV1.StatusSystemFault) And 1) <> 0).ToString & ", "
                ' Bits 1 to 3 masked with 14 and divided by 2 give 0 to 7. Example: a fault byte
                ' of 6 gives 6 \ 2 = 3.
                strCommand = strCommand & "StatusMainsFailMinutes = " & (((ProductData(MemoryMapEventsV1.StatusSystemFault) And (2 + 4 + 8)) \ 2)).ToString & ", " 'Resolution is 120s (not minutes)
                ' Bits 4 and 5 of the fault byte divided by 16 give 0 to 3; 0x30 gives 3.
                strCommand = strCommand & "StatusLineFailMinutes = " & (((ProductData(MemoryMapEventsV1.StatusSystemFault) And (16 + 32)) / 16)).ToString & ", " 'Resolution is 960s (not hours)
                ' Bit 6 of the fault byte is port fail and bit 7 is battery fail.
                strCommand = strCommand & "StatusPortFail = " & ((ProductData(MemoryMapEventsV1.StatusSystemFault) And 64) <> 0).ToString & ", "
                strCommand = strCommand & "StatusBatteryFail = " & ((ProductData(MemoryMapEventsV1.StatusSystemFault) And 128) <> 0).ToString & ", "

                ' Bits 0 to 2 of StatusOutputs are outputs 1 to 3.
                strCommand = strCommand & "StatusOutput1 = " & ((ProductData(MemoryMapEventsV1.StatusOutputs) And 1) <> 0).ToString & ", "
                ' Outputs 2 and 3 are bits 1 and 2.
                strCommand = strCommand & "StatusOutput2 = " & ((ProductData(MemoryMapEventsV1.StatusOutputs) And 2) <> 0).ToString & ", "
                strCommand = strCommand & "StatusOutput3 = " & ((ProductData(MemoryMapEventsV1.StatusOutputs) And 4) <> 0).ToString & ", "

                ' Removes the trailing comma and space from the last fragment before WHERE is
                ' added.
                strCommand = strCommand.Remove(strCommand.Length - 2) & " WHERE CustomerID = " & CustomerID
                SQLList.Add(strCommand)
            Else
                ' Nothing is written if the status row cannot be read.
                blnDataExists = True
            End If
            '============================================================================
            If Not clsDatabase.ExecuteSQLUpdateStatement(SQLList) Then
                blnDataExists = True
            End If
            If blnDataExists Then
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub

    ''' <summary>
    ''' Each list entry must hold at least three bytes: type, identity and area. Numbering restarts
    ''' at 1 on every call. An empty list still removes the stored events.
    ''' </summary>
    Private Sub DecodeEventHistoryDataV21Polled(ByVal CustomerProductDetails As clsCustomer, ByVal EventsList As List(Of Byte()))
        Dim SQLList As List(Of String)
        Dim CustomerID As String
        ' Used in the delete and in every insert.
        CustomerID = CustomerProductDetails.CustomerID.ToString
        Dim EventNumber As Integer
        Dim bytPanedData() As Byte
        'Delete old events as they will be renumbered
        clsDatabase.ExecuteSQLStatement("DELETE from tblMediMinderEventHistory WHERE CustomerID = " & CustomerID)
        'If there are new events add them and number them
        If EventsList.Count > 0 Then
            ' Created only when there is at least one event.
            SQLList = New List(Of String)
            For Each bytPanedData In EventsList
                ' EventNumber starts at 0, so the first entry is numbered 1.
                EventNumber = EventNumber + 1
                ' Each entry's first three bytes become type, identity and area; any later bytes
                ' are ignored.
                SQLList.Add("INSERT INTO tblMediMinder " &
                           "(CustomerID, EventHistoryNumber, " &
                           "EventHistoryType, EventHistoryIdentity, EventHistoryArea" &
                           ") VALUES (" &
                           CustomerID & ", " &
                           EventNumber.ToString & ", " &
                           bytPanedData(0).ToString & ", " &
                           bytPanedData(1).ToString & ", " &
                           bytPanedData(2).ToString &
                           ")")
            Next
            ' All inserts run in one call.
            clsDatabase.ExecuteSQLStatements(SQLList)
        End If
    End Sub

    ''' <summary>
    ''' Expects the full 3072-byte history: 192 records of 16 bytes, stored as EventHistoryNumber 1
    ''' to 192. Every record is inserted, including ones the unit has left blank. Bytes 10 to
    ''' 15 of each record are not stored. The delete runs on its own before the insert batch, so if
    ''' the batch fails the customer is left with no history rows.
    ''' </summary>
    Private Sub DecodeEventHistoryDataV10(ByVal CustomerProductDetails As clsCustomer, ByVal bytPanelData() As Byte)
        Dim SQLList As New List(Of String)
        Dim CustomerID As String
        ' Used in the delete and in every insert.
        CustomerID = CustomerProductDetails.CustomerID.ToString
        'Delete the old events and replace with the new set from the panel
        clsDatabase.ExecuteSQLStatement("DELETE from tblMediMinderEventHistory WHERE CustomerID = " & CustomerID)
        ' ctr0 is the byte offset of the current record and ctr1 its number; they advance by 16
        ' and by 1.
        Dim ctr0 As Integer = 0
        Dim ctr1 As Integer = 1
        ' The body runs before the first test, and there is always at least one record.
        Do
            ' Byte 2 keeps only its low five bits as the day. Byte 3 holds the daylight saving
            ' value in its top three bits and the hour in its low five. Example: byte 3 = 46 gives
            ' 46 \ 32 = 1 for daylight saving and 46 And 31 = 14 for the hour. Byte 9 is a flag
            ' byte: bit 4 display, bit 3 mobile, bit 2 phone 2, bit 1 phone 1, bit 0 RS232.
            ' Example: 19 (16 + 2 + 1) sets display, phone 1 and RS232. Integer division binds
            ' tighter than And, so each flag term is a shift followed by a one-bit mask.
            SQLList.Add("INSERT INTO tblMediMinderEventHistory " &
                        "(CustomerID, EventHistoryNumber, " &
                        "EventHistoryYear, EventHistoryMonth, " &
                        "EventHistoryDay, EventHistoryDaylightSavings, " &
                        "EventHistoryHour, EventHistoryMinutes, " &
                        "EventHistorySeconds, " &
                        "EventHistoryType, EventHistoryIdentity, EventHistoryArea, " &
                        "EventHistoryEventDisplayed, " &
                        "EventHistoryReportMobile, EventHistoryReportPhone2, " &
                        "EventHistoryReportPhone1, EventHistoryReportRS232" &
                        ") VALUES (" &
                        CustomerID & ", " &
                        ctr1.ToString & ", " &
                        bytPanelData(ctr0 + 0).ToString & ", " &        'Year 2 digits
                        bytPanelData(ctr0 + 1).ToString & ", " &        'Month 1-12 are valid
                        (bytPanelData(ctr0 + 2) And 31).ToString & ", " &           'Last 5 bits (Days 1 to 31 are valid). Day 'type' is not kept.
                        (bytPanelData(ctr0 + 3) \ 32).ToString & ", " &
                        (bytPanelData(ctr0 + 3) And 31).ToString & ", " &           'Hour 0-23 are valid
                        bytPanelData(ctr0 + 4).ToString & ", " &        'Minutes
                        bytPanelData(ctr0 + 5).ToString & ", " &        'Seconds
                        bytPanelData(ctr0 + 6).ToString & ", " &             'Event Type
                        bytPanelData(ctr0 + 7).ToString & ", " &         'Device ID
                        bytPanelData(ctr0 + 8).ToString & ", " &         'Device Area
                        (bytPanelData(ctr0 + 9) \ 16 And 1).ToString & ", " & 'Show Event on Product
                        (bytPanelData(ctr0 + 9) \ 8 And 1).ToString & ", " &  'Report To Mobile
                        (bytPanelData(ctr0 + 9) \ 4 And 1).ToString & ", " &  'Report to Phone 2
                        (bytPanelData(ctr0 + 9) \ 2 And 1).ToString & ", " &  'Report to Phone 1
                        (bytPanelData(ctr0 + 9) \ 1 And 1).ToString &   'Report to RS232
                        ")")
            ' Moves on by one 16-byte record; the 192nd record ends at offset 3071, the last byte
            ' of the requested range.
            ctr0 = ctr0 + 16
            ' Record numbers run from 1 to 192.
            ctr1 = ctr1 + 1
        Loop While ctr1 <= EVENT_HISTORY_RECORDS
        ' All 192 inserts run in one call.
        clsDatabase.ExecuteSQLStatements(SQLList)
    End Sub

    ''' <summary>
    ''' Reads four bytes starting at MSBAddress, with the byte at MSBAddress as the least
    ''' significant. Example: bytes 01 02 00 00 give 1 + 2 x 256 = 513. With the language's default
    ''' overflow checking, a top byte of 128 or more overflows Integer and throws.
    ''' </summary>
    Public Function getLitteIndianValue32(ByVal DataArray() As Byte, ByVal MSBAddress As Integer) As Integer
        ' Each byte is widened to Integer before it is multiplied, so only the top term can leave
        ' the Integer range.
        Return (DataArray(MSBAddress + 3) * 16777216) + (DataArray(MSBAddress + 2) * 65536) + (DataArray(MSBAddress + 1) * 256) + DataArray(MSBAddress)
    End Function

    ''' <summary>
    ''' Returns value and label pairs for one option, or Nothing for options without a fixed list,
    ''' so callers must check for Nothing rather than for an empty list. The radio key, radio
    ''' detector and report mode lists follow cCustomer.ProductModel. The other lists follow the
    ''' ProductModel argument.
    ''' </summary>
    Public Shared Function getOptionsList(ByVal ProgrammingOption As clsMediMinder.ProductOption,
                                           ProductModel As LorroTix.ProductModels,
                                           ProductVersion As Integer) As List(Of KeyValuePair(Of Integer, String))
        ' Used only by the timer hour and minute loops.
        Dim ctr1 As Integer
        ' Filled by the matching Case.
        Dim OptionsList As New List(Of KeyValuePair(Of Integer, String))
        Select Case ProgrammingOption
            ' Only RadioKey1Option is matched here; the other key option members fall to Case Else
            ' and return Nothing.
            Case clsMediMinder.ProductOption.RadioKey1Option
                ' Reads the shared customer, not the ProductModel argument.
                Select Case cCustomer.ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinderContactID,
                         LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                        ' Starts with DetectorOptions.Unprogrammed, which is 0, the same value as
                        ' SecurityPendantOptions.Unprogrammed.
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Unprogrammed, "Unprogrammed"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Security, "Security"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Medical, "Medical"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Duress, "Duress"))
                        ' Listed with Delay Panic (12) before Panic (13).
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.DelayPanic, "Delay Panic"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Panic, "Panic"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Answer, "Answer"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Dementia, "Dementia")) 'Medical Alarm is Dementia
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Doorbell1, "Doorbell 1"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Doorbell2, "Doorbell 2"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Doorbell3, "Doorbell 3"))
                    Case Else
                        ' Unprogrammed 0, Help to CallHelp 5 to 8, Security 10, then Answer,
                        ' Dementia and the doorbells 14 to 18. Duress, Panic and DelayPanic are
                        ' not offered.
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Unprogrammed, "Unprogrammed"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Help, "Help"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Call, "Call"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.HelpCall, "Help / Call"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.CallHelp, "Call / Help"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Security, "Security"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Answer, "Answer"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Dementia, "Dementia"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Doorbell1, "Doorbell 1"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Doorbell2, "Doorbell 2"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Doorbell3, "Doorbell 3"))
                End Select

            ' Only RadioDetector1Option is matched here; the ContactID models add Home and Silent
            ' to the detector list.
            Case clsMediMinder.ProductOption.RadioDetector1Option
                ' Reads the shared customer.
                Select Case cCustomer.ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinderContactID,
                         LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Unprogrammed, "Unprogrammed"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Fire, "Fire"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Alarm, "Alarm"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Home, "Home"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Silent, "Silent"))
                        ' Inactivity 15 follows the first five codes.
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Inactivity, "Inactivity"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Doorbell1, "Doorbell 1"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Doorbell2, "Doorbell 2"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Doorbell3, "Doorbell 3"))
                    Case Else
                        ' The same list without Home and Silent.
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Unprogrammed, "Unprogrammed"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Fire, "Fire"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Alarm, "Alarm"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Inactivity, "Inactivity"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Doorbell1, "Doorbell 1"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Doorbell2, "Doorbell 2"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.DetectorOptions.Doorbell3, "Doorbell 3"))
                End Select

            ' For inputs, Disable (value 0) is listed last rather than first.
            Case clsMediMinder.ProductOption.Input1, clsMediMinder.ProductOption.Input2      'Added CallHelp option to allow activation of the the phones but does NOT generate alarms
                ' Uses the argument, not the shared customer.
                Select Case ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinderContactID,
                         LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                        ' The input lists start at a real option; 0 appears only as Disable at the
                        ' end.
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Security, "Security"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Medical, "Medical"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Duress, "Duress"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Answer, "Answer"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Doorbell1, "Doorbell 1"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Doorbell2, "Doorbell 2"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Doorbell3, "Doorbell 3"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Unprogrammed, "Disable"))
                    Case Else
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Help, "Help"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Call, "Call"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Answer, "Answer"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Doorbell1, "Doorbell 1"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Doorbell2, "Doorbell 2"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Doorbell3, "Doorbell 3"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Unprogrammed, "Disable"))
                End Select

            Case clsMediMinder.ProductOption.Output1, clsMediMinder.ProductOption.Output2, clsMediMinder.ProductOption.Output3
                ' Values 1 to 9 are minutes and 10 is toggle.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "8 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(9, "9 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(10, "Toggle"))

            Case clsMediMinder.ProductOption.OutputRadio
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))


            ' For the ContactID models the inserted default 13 is the Panic entry in this list.
            Case clsMediMinder.ProductOption.PreferencesUnitButtonsFunction
                Select Case ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinderContactID,
                         LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Security, "Security"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Medical, "Medical"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Duress, "Duress"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.DelayPanic, "Delay Panic"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Panic, "Panic"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.SecurityPendantOptions.Answer, "Answer"))
                    Case Else
                        ' Other models offer only Help and Call for the unit button.
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Help, "Help"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(clsMediMinder.PendantOptions.Call, "Call"))
                End Select

            Case clsMediMinder.ProductOption.PreferencesUnitButtonsChannel
                ' Channels 1 to 8; there is no 0.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "8"))

            Case clsMediMinder.ProductOption.PreferencesExitTime
                ' 10 to 60 seconds in steps of 10; there is no 0.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(10, "10 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(20, "20 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(30, "30 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(40, "40 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(50, "50 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(60, "60 Seconds"))

            Case clsMediMinder.ProductOption.PreferencesPreAlarmTime
                ' Only the label for 0 changes by model; the values are the same.
                Select Case ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinderContactID,
                         LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "No Entry Time"))
                    Case Else
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "No PreAlarm"))
                End Select
                OptionsList.Add(New KeyValuePair(Of Integer, String)(10, "10 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(20, "20 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(30, "30 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(40, "40 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(50, "50 Seconds"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(60, "60 Seconds"))
            Case clsMediMinder.ProductOption.PreferencesLockout
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.PreferencesInactivityRestore
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.PreferencesQuiet
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.PreferencesPhonePriority
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 - Alternates between the programmed phone numbers"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 - Priority to base station phones"))

            Case clsMediMinder.ProductOption.PreferencesAnswerCall
                ' Only 3, 6 and 9 are offered.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 Minutes"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(9, "9 Minutes"))

            Case clsMediMinder.ProductOption.PreferencesCallbackMainUnit, clsMediMinder.ProductOption.PreferencesCallbackPendant, clsMediMinder.ProductOption.PreferencesCallbackDetector, clsMediMinder.ProductOption.PreferencesCallbackInput
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.PreferencesPABXTones
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.PreferencesPhoneRings
                ' Two to nine rings.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 Rings"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 Rings"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4 Rings"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5 Rings"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 Rings"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7 Rings"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "8 Rings"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(9, "9 Rings"))

            Case clsMediMinder.ProductOption.PreferencesCountryDial
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Country 1 - Australia"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Country 2 - New Zealand"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Country 3 - Singapore, USA & Canada"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Country 4 - UK & Europe"))

            Case clsMediMinder.ProductOption.PreferencesRemoteAccess
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 - Enabled Up/Download in program only and disabled DTMF control"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 - Enabled Up/Download and DTMF control at all times"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 - Enable DTMF control, disable Up/Download"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 - Enable Up/Download, disable DTMF control"))

            Case clsMediMinder.ProductOption.PreferencesRS232BaudRate
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disabled"))
                ' Codes 1 to 5 select the rates and 0 turns the port off. getAutoBaudRateList
                ' holds the same rates in the opposite order.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "9600"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "19200"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "38400"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "57600"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "115200"))

            Case clsMediMinder.ProductOption.SystemLightDim
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 = Off"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 = Dimmed"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 = Bright"))

            ' Listen pin and radio repeater share one Disable and Enable list.
            Case clsMediMinder.ProductOption.SystemListenPin, clsMediMinder.ProductOption.SystemRadioRepeater
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.SystemMicrophoneSensitivity
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 - Least sensitive"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 - Most sensitive"))

            Case clsMediMinder.ProductOption.SystemSpeakerVolume
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 - Soft"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 - Loudest"))

            Case clsMediMinder.ProductOption.SystemLineOutLevel, clsMediMinder.ProductOption.SystemLineInLevel
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Normal"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "High"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Custom"))

            Case clsMediMinder.ProductOption.SystemLineInLevelDTMF, clsMediMinder.ProductOption.SystemLineInLevelTone
                ' Nine steps, 0 to 8, where 8 selects automatic adjustment.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 = -10.5 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 = -9 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 = -7.5 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 = -6 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4 = -4.5 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5 = -3 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 = -1.6 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7 = 0 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "8 = Auto Adjust"))

            Case clsMediMinder.ProductOption.SystemLineInLevelModem, clsMediMinder.ProductOption.SystemLineOutLevelDTMF, clsMediMinder.ProductOption.SystemLineOutLevelTone, clsMediMinder.ProductOption.SystemLineOutLevelModem
                ' The same steps without automatic adjustment.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 = -10.5 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 = -9 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 = -7.5 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 = -6 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4 = -4.5 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5 = -3 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 = -1.6 dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7 = 0 dB"))

            Case clsMediMinder.ProductOption.CellularMode
                ' Mode values start at 1; there is no 0 entry.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Cellular manufacturer default"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Cellular manufacturer basic hands free"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Cellular manufacturer mono head set"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Cellular manufacturer user hand set"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "MediLink setting"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "Mode 6"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "Simcom Mode"))

            Case clsMediMinder.ProductOption.CellularInLevel
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 = 7.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 = 9.0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 = 10.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 = 12dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4 = 13.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5 = 16.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 = 19.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7 = 22.5dB"))

            ' Each step is 1.5 dB from 0, so value n is 1.5 x n dB; 8 is 12.0 dB.
            Case clsMediMinder.ProductOption.CellularInLevelSimcomMode
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 = 0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 = 1.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 = 3.0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 = 4.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4 = 6.0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5 = 7.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 = 9.0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7 = 10.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "8 = 12.0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(9, "9 = 13.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(10, "10 = 15.0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(11, "11 = 16.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(12, "12 = 18.0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(13, "13 = 19.5dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(14, "14 = 21.0dB"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(15, "15 = 22.5dB"))

            Case clsMediMinder.ProductOption.CellularOutLevel
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3"))

            Case clsMediMinder.ProductOption.CellularNetworkAMR
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.CellularNetworkRate
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Network decides"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Full rate preferred"))

            Case clsMediMinder.ProductOption.ReportMode
                Select Case cCustomer.ProductModel
                    ' These two models get only the cellular paths 0 to 2; the other models add
                    ' the PSTN orders 3 to 8.
                    Case LorroTix.ProductModels.ZensavioMediGuardian_Ademco,
                         LorroTix.ProductModels.ZensavioMediGuardian_ContactID
                        ' Cellular paths 0 to 2 only.
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 - GSM"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 - GPRS"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 - GPRS, GSM"))
                    Case Else
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 - GSM"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 - GPRS"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 - GPRS, GSM"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "3 - GPRS, PSTN"))  'GPRS first
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "4 - GPRS, GSM, PSTN")) 'gprs first
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "5 - PSTN"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "6 - PSTN, GPRS"))
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "7 - PSTN, GPRS, GSM"))  'PSTN first
                        OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "8 - PSTN, GSM, GPRS"))  'PSTN first
                End Select

            Case clsMediMinder.ProductOption.ReportManualTest
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "ADSL"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Phone"))

            Case clsMediMinder.ProductOption.ReportRestore
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.ReportOpenClose
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))


            Case clsMediMinder.ProductOption.ReportLowBatteryMainUnit
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "0 = No low battery reporting"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "1 = Report low battery once"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "2 = Report low battery daily"))

            Case clsMediMinder.ProductOption.ReportLowBatteryDetectors
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case clsMediMinder.ProductOption.ReportRS232Tx
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                ' Four codes, 0 to 3.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "ZENRITRO header protocol"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "ADSL"))            'Older ADSL models
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "ArmorIP"))          'Newer ADSL models

            Case clsMediMinder.ProductOption.ReportSMSTx
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                ' The same four codes as RS232.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "ZENRITRO header protocol"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "ADSL"))            'Older ADSL models
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "ArmorIP"))           'Newer ADSL models

            Case clsMediMinder.ProductOption.ReportSMSResponse
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))


            Case clsMediMinder.ProductOption.DaylightSavingBeginOrdinal
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Fixed"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "First"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Second"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Third"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Forth"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "Last"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "Disabled"))

            Case clsMediMinder.ProductOption.DaylightSavingBeginDay
                ' Monday is 0 and Sunday 6, the same numbering the timer day lists use.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Monday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Tuesday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Wednesday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Thursday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Friday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "Saturday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "Sunday"))

            Case clsMediMinder.ProductOption.DaylightSavingBeginMonth
                ' Months 1 to 12, the numbering getDaysOfMonth also expects.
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

            Case clsMediMinder.ProductOption.TimersSystemCall1Day,
                clsMediMinder.ProductOption.TimersTestCall1Day,
                clsMediMinder.ProductOption.TimersOverdue1Day
                ' 0 to 6 are Monday to Sunday, 7 is every day and 255 disables the timer.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Monday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Tuesday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Wednesday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Thursday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Friday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "Saturday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "Sunday"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "Every Day"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))

            Case clsMediMinder.ProductOption.TimersSystemCall1Weeks, clsMediMinder.ProductOption.TimersTestCall1Weeks, clsMediMinder.ProductOption.TimersOverdue1Weeks
                ' Value n means every n + 1 weeks: 0 is weekly and 31 is every 32 weeks. 255
                ' disables.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Every week"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Every 2 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(2, "Every 3 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(3, "Every 4 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(4, "Every 5 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(5, "Every 6 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(6, "Every 7 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(7, "Every 8 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(8, "Every 9 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(9, "Every 10 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(10, "Every 11 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(11, "Every 12 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(12, "Every 13 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(13, "Every 14 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(14, "Every 15 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(15, "Every 16 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(16, "Every 17 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(17, "Every 18 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(18, "Every 19 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(19, "Every 20 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(20, "Every 21 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(21, "Every 22 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(22, "Every 23 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(23, "Every 24 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(24, "Every 25 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(25, "Every 26 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(26, "Every 27 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(27, "Every 28 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(28, "Every 29 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(29, "Every 30 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(30, "Every 31 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(31, "Every 32 weeks"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))

            Case clsMediMinder.ProductOption.TimersSystemCall1Hour, clsMediMinder.ProductOption.TimersTestCall1Hour, clsMediMinder.ProductOption.TimersOverdue1Hour
                ' Labels are zero-padded to two digits, so 5 shows as 05; 255 disables.
                For ctr1 = 0 To 23
                    OptionsList.Add(New KeyValuePair(Of Integer, String)(ctr1, ctr1.ToString("d2")))
                Next
                OptionsList.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))


            Case clsMediMinder.ProductOption.TimersSystemCall1Minute, clsMediMinder.ProductOption.TimersTestCall1Minute, clsMediMinder.ProductOption.TimersOverdue1Minute
                ' Labelled 00 to 59.
                For ctr1 = 0 To 59
                    OptionsList.Add(New KeyValuePair(Of Integer, String)(ctr1, ctr1.ToString("d2")))
                Next
                OptionsList.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))

            Case clsMediMinder.ProductOption.TimersSystemCallAwayMode
                ' In version 22 images this 0 or 1 becomes bit 7 of byte 576.
                OptionsList.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                OptionsList.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case Else
                ' Nothing, not an empty list.
                Return Nothing
        End Select
        ' Reached only by the Cases that filled a list.
        Return OptionsList
    End Function

    ''' <summary>
    ''' Year 2000 is a leap year, so February always offers 29 days. Keys are zero-based: day 1 has
    ''' key 0. A month outside 1 to 12 gives January's 31 days.
    ''' </summary>
    Public Shared Function getDaysOfMonth(ByVal Month As Integer) As List(Of KeyValuePair(Of Integer, String))
        Dim DaysOfMonthList As New List(Of KeyValuePair(Of Integer, String))
        Dim DaysInMonth As Integer
        Dim ctr1 As Integer
        'Description: get number of days in month for 1 to 12 months
        'Input: 1 to 12 (January to December)
        If Month < 1 OrElse Month > 12 Then
            ' An invalid month is replaced rather than rejected, so a list is always returned.
            Month = 1
        End If
        ' Example: Month 2 gives 29 entries, keys 0 to 28.
        DaysInMonth = Date.DaysInMonth(2000, Month)
        For ctr1 = 1 To DaysInMonth
            DaysOfMonthList.Add(New KeyValuePair(Of Integer, String)(ctr1 - 1, ctr1.ToString))
        Next
        Return DaysOfMonthList
    End Function

    ''' <summary>
    ''' Returns the text of a builder that nothing is appended to, which is an empty string.
    ''' </summary>
    Public Shared Function ProgramOptionsPrintText() As String
        Dim OptionsPrintLines As New StringBuilder

        Return OptionsPrintLines.ToString
    End Function

    ''' <summary>
    ''' The labels start with E or d.
    ''' </summary>
    Private Shared Function getBooleanPrintText(ByVal BooleanValue As Boolean) As String
        If BooleanValue Then
            Return "E - Enabled"
        Else
            Return "d - Disabled"
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing for every option and model.
    ''' </summary>
    Public Shared Function getPrintOptionSelections(ByVal ProgrammingOption As clsMediMinder.ProductOption, ProductModel As LorroTix.ProductModels) As Object()
        Return Nothing
    End Function

End Class
