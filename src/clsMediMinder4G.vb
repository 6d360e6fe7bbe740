Imports System.Xml

''' <summary>
''' This class implements ILorroTix for the _4G_Medi and _4G_Security models. It builds the
''' option pages, turns the database rows into the unit's memory image and back, and decodes time
''' and event history. The current customer is read from Globals.cCustomer throughout.
''' </summary>
Public Class clsMediMinder4G
    Implements ILorroTix

    ''' <summary>
    ''' These are byte offsets into the unit's option memory image for version 10 of the layout. A
    ''' field's size is the distance to the next entry: phone numbers take 30 bytes (&amp;H34 to
    ''' &amp;H52), server URLs 43 (&amp;HAC to &amp;HD7), ports 5 (&amp;HD7 to &amp;HDC) and radio
    ''' IDs 4. DecodeProgramDataV10 and getAddressBlocks use the same offsets as literals, so a
    ''' change here must be made there too.
    ''' </summary>
    Public Enum MemoryMapV10
        ''' <summary>
        ''' No method in this class reads or writes ProductCustomer, ProductType or ProductVersion.
        ''' The encode never assigns these three bytes, so they stay zero in its array. The decode
        ''' never reads an address below &amp;H30.
        ''' </summary>
        ProductCustomer = &H2
        ProductType = &H3
        ProductVersion = &H4
        ''' <summary>
        ''' The account number opens every program-options range in getAddressBlocks, so both the
        ''' send and the receive begin here at &amp;H30 (48). It occupies four bytes, &amp;H30 to
        ''' &amp;H33, ending right before the first phone slot.
        ''' </summary>
        ClientAccountNumber = &H30
        ''' <summary>
        ''' The four phone slots follow each other directly, each &amp;H1E (30) past the one before:
        ''' &amp;H34, &amp;H52, &amp;H70 and &amp;H8E. Slot 4 therefore ends at &amp;H8E + 29 =
        ''' &amp;HAB, one byte before Server1URL at &amp;HAC.
        ''' </summary>
        PhoneNumber1 = &H34
        PhoneNumber2 = &H52
        PhoneNumber3 = &H70
        PhoneNumber4 = &H8E
        ''' <summary>
        ''' Each server block is 48 bytes, a 43-byte URL followed by a 5-byte port, so the four
        ''' blocks start &amp;H30 apart. The starts are &amp;HAC, &amp;HDC, &amp;H10C and &amp;H13C.
        ''' A change to the URL length moves every later server address, and the literals in
        ''' EncodeProgramDataV10 and DecodeProgramDataV10 with them.
        ''' </summary>
        Server1URL = &HAC
        ''' <summary>
        ''' The port is kept as decimal text, not as a binary number. Five bytes are exactly enough
        ''' for the five digits of the largest port, 65535.
        ''' </summary>
        Server1PortNumber = &HD7
        Server2URL = &HDC
        Server2PortNumber = &H107
        Server3URL = &H10C
        Server3PortNumber = &H137
        Server4URL = &H13C
        ''' <summary>
        ''' The last port slot runs from &amp;H167 to &amp;H16B, so the radio ID table starts
        ''' immediately after it at &amp;H16C. No gap is left between the server blocks and the
        ''' radio IDs.
        ''' </summary>
        Server4PortNumber = &H167
        ''' <summary>
        ''' Each group holds eight 4-byte IDs, and slot n starts at RadioKey1IDCode + (n - 1) * 4.
        ''' </summary>
        RadioKey1IDCode = &H16C
        RadioKey2IDCode = &H170
        RadioKey3IDCode = &H174
        RadioKey4IDCode = &H178
        RadioKey5IDCode = &H17C
        RadioKey6IDCode = &H180
        RadioKey7IDCode = &H184
        RadioKey8IDCode = &H188
        ''' <summary>
        ''' Eight key IDs of 4 bytes fill &amp;H16C to &amp;H18B, so the detector IDs begin here at
        ''' &amp;H18C. They run to &amp;H1AB, which is exactly the inclusive end of the first send
        ''' range in getAddressBlocks.
        ''' </summary>
        RadioDetector1IDCode = &H18C
        RadioDetector2IDCode = &H190
        RadioDetector3IDCode = &H194
        RadioDetector4IDCode = &H198
        RadioDetector5IDCode = &H19C
        RadioDetector6IDCode = &H1A0
        RadioDetector7IDCode = &H1A4
        ''' <summary>
        ''' The last detector ID occupies &amp;H1A8 to &amp;H1AB. The Type bytes start at the very
        ''' next address, so the first send range stops here.
        ''' </summary>
        RadioDetector8IDCode = &H1A8
        ''' <summary>
        ''' getAddressBlocks leaves the sixteen Type bytes (&amp;H1AC to &amp;H1BB) out of every
        ''' send.
        ''' </summary>
        RadioKey1Type = &H1AC
        RadioKey2Type = &H1AD
        RadioKey3Type = &H1AE
        RadioKey4Type = &H1AF
        RadioKey5Type = &H1B0
        RadioKey6Type = &H1B1
        RadioKey7Type = &H1B2
        RadioKey8Type = &H1B3
        RadioDetector1Type = &H1B4
        RadioDetector2Type = &H1B5
        RadioDetector3Type = &H1B6
        RadioDetector4Type = &H1B7
        RadioDetector5Type = &H1B8
        RadioDetector6Type = &H1B9
        RadioDetector7Type = &H1BA
        RadioDetector8Type = &H1BB
        ''' <summary>
        ''' The option bytes begin the second send range, which runs from here to FinalAddress. Key
        ''' options are one byte per slot, so slot n of a key is at &amp;H1BC + (n - 1) and slot 8
        ''' is &amp;H1C3.
        ''' </summary>
        RadioKey1Option = &H1BC
        RadioKey2Option = &H1BD
        RadioKey3Option = &H1BE
        RadioKey4Option = &H1BF
        RadioKey5Option = &H1C0
        RadioKey6Option = &H1C1
        RadioKey7Option = &H1C2
        RadioKey8Option = &H1C3
        ''' <summary>
        ''' Detector options continue straight after the key options. Slot n is at &amp;H1C4 + (n -
        ''' 1), so slot 8 is &amp;H1CB, the byte just before Input1.
        ''' </summary>
        RadioDetector1Option = &H1C4
        RadioDetector2Option = &H1C5
        RadioDetector3Option = &H1C6
        RadioDetector4Option = &H1C7
        RadioDetector5Option = &H1C8
        RadioDetector6Option = &H1C9
        RadioDetector7Option = &H1CA
        RadioDetector8Option = &H1CB
        ''' <summary>
        ''' The input bytes follow directly after the last detector option. Each holds an option
        ''' value chosen from PendantOptions or SecurityPendantOptions, according to the list
        ''' getOptionsList offers for the model.
        ''' </summary>
        Input1 = &H1CC
        Input2 = &H1CD
        Input3 = &H1CE
        Input4 = &H1CF
        ''' <summary>
        ''' Bytes &amp;H1D0 to &amp;H1D3 have no entry in this map. The outputs start after them at
        ''' &amp;H1D4, and OutputRadio is the fourth output byte at &amp;H1D7.
        ''' </summary>
        Output1 = &H1D4
        Output2 = &H1D5
        Output3 = &H1D6
        OutputRadio = &H1D7
        ''' <summary>
        ''' The value here comes from PendantOptions or from SecurityPendantOptions, depending on
        ''' the model. For the _4G_Security model, AddProductDetails and the default reset both
        ''' write SecurityPendantOptions.Panic (&amp;HD) into the matching column through
        ''' SetSecurityButtonsFunction.
        ''' </summary>
        PreferencesUnitButtonsFunction = &H1DC
        PreferencesUnitButtonsChannel = &H1DD
        PreferencesExitTime = &H1DE
        PreferencesPreAlarmTime = &H1DF
        PreferencesLockout = &H1E0
        PreferencesSupervision = &H1E1
        PreferencesInactivityTimer = &H1E2
        PreferencesInactivityRestore = &H1E3
        PreferencesQuite = &H1E4
        PreferencesReport = &H1E5
        PreferencesAnswerCall = &H1E6
        PreferencesCallbackMainUnit = &H1E7
        PreferencesCallbackPendant = &H1E8
        PreferencesCallbackDetector = &H1E9
        PreferencesCallbackInput = &H1EA
        PreferencesPABXTones = &H1EB
        PreferencesPhoneRings = &H1EC
        PreferencesCountryDial = &H1ED
        PreferencesRemoteOption = &H1EE
        PreferencesRemoteUpdate = &H1EF
        ''' <summary>
        ''' The system settings take eleven consecutive bytes, &amp;H1FC to &amp;H206. Before them,
        ''' &amp;H1F0 to &amp;H1FB have no entry. Each system byte is copied one to one between the
        ''' column and the image.
        ''' </summary>
        SystemLightDim = &H1FC
        SystemListenPin = &H1FD
        SystemMicrophoneSensitivity = &H1FE
        SystemSpeakerVolume = &H1FF
        SystemLineBalance = &H200
        SystemRS232BaudRate = &H201
        SystemReportPreTime = &H202
        SystemReportToneTime = &H203
        SystemReportQuiteTime = &H204
        SystemReportBetweenTime = &H205
        SystemRadioRepeater = &H206
        ''' <summary>
        ''' Each scheduled call is three bytes, in the order day, hour, minute. Call n therefore
        ''' starts at &amp;H21C + (n - 1) * 3. For example, call 3 starts at &amp;H21C + 6 =
        ''' &amp;H222 and call 4 at &amp;H225.
        ''' </summary>
        TimersSystemCall1Day = &H21C
        TimersSystemCall1Hour = &H21D
        TimersSystemCall1Minute = &H21E
        TimersSystemCall2Day = &H21F
        TimersSystemCall2Hour = &H220
        TimersSystemCall2Minute = &H221
        TimersSystemCall3Day = &H222
        TimersSystemCall3Hour = &H223
        TimersSystemCall3Minute = &H224
        TimersSystemCall4Day = &H225
        TimersSystemCall4Hour = &H226
        TimersSystemCall4Minute = &H227
        ''' <summary>
        ''' Repeat, interval and away mode occupy &amp;H228 to &amp;H22A. They sit between the
        ''' minute byte of call 4 at &amp;H227 and the test call, which starts at &amp;H22B.
        ''' </summary>
        TimersSystemCallRepeat = &H228
        TimersSystemCallInterval = &H229
        TimersSystemCallAwayMode = &H22A
        TimersTestCallDay = &H22B
        TimersTestCallHour = &H22C
        TimersTestCallMinute = &H22D
        TimersOverdueDay = &H22E
        TimersOverdueHour = &H22F
        TimersOverdueMinute = &H230
        ''' <summary>
        ''' Network clock and the sunrise and sunset hours close the timer block at &amp;H233.
        ''' &amp;H234 to &amp;H23B have no entry, and the report block begins after them at
        ''' &amp;H23C.
        ''' </summary>
        TimersNetworkClock = &H231
        TimersSunriseHour = &H232
        TimersSunsetHour = &H233
        ''' <summary>
        ''' The report settings run from &amp;H23C to &amp;H24B as single bytes, except &amp;H245
        ''' and &amp;H248. Each of those two packs four flags into one byte instead of holding a
        ''' single value.
        ''' </summary>
        ReportMode = &H23C
        ReportManualTest = &H23D
        ReportRestore = &H23E
        ReportOpenClose = &H23F
        ReportMainsFailDelay = &H240
        ReportMainsFailRepeat = &H241
        ReportLowBatteryMainUnit = &H242
        ReportLowBatteryDetectors = &H243
        ReportRS232Tx = &H244
        ReportRS232TxZenritro = &H245
        ReportRS232TxPoll = &H246
        ReportSMSTx = &H247
        ReportSMSTxZenritro = &H248
        ReportSMSTxPoll = &H249
        ReportSMSResponse = &H24A
        ReportCSVIPAuthentication = &H24B
        ''' <summary>
        ''' The snapshot URL is written as 48 bytes of text, &amp;H24C to &amp;H27B. It ends right
        ''' before the first melody tempo at &amp;H27C.
        ''' </summary>
        ReportCameraSnapShotURL = &H24C
        ''' <summary>
        ''' Each melody block is a tempo byte followed by its tune text, and blocks are &amp;H20
        ''' apart.
        ''' </summary>
        MelodyDoorbell1Tempo = &H27C
        ''' <summary>
        ''' A tune written 30 bytes long runs from &amp;H27D to &amp;H29A. That leaves &amp;H29B
        ''' unwritten before the next tempo at &amp;H29C, since each block is 32 bytes.
        ''' </summary>
        MelodyDoorbell1Tune = &H27D
        MelodyDoorbell2Tempo = &H29C
        MelodyDoorbell2Tune = &H29D
        MelodyDoorbell3Tempo = &H2BC
        MelodyDoorbell3Tune = &H2BD
        MelodyRingTempo = &H2DC
        MelodyRingTune = &H2DD
        ''' <summary>
        ''' The begin rule and the end rule are three bytes each, in the order ordinal, weekday,
        ''' month. getOptionsList offers ordinal keys 0 to 6, weekday keys 0 to 6 and month keys 1
        ''' to 12 for the begin items.
        ''' </summary>
        DaylightSavingBeginOrdinal = &H2FC
        DaylightSavingBeginDay = &H2FD
        DaylightSavingBeginMonth = &H2FE
        DaylightSavingEndOrdinal = &H2FF
        DaylightSavingEndDay = &H300
        DaylightSavingEndMonth = &H301
        ''' <summary>
        ''' The APN starts two bytes past the last daylight-saving byte at &amp;H301. The cellular
        ''' text fields then follow back to back: APN to &amp;H323, user to &amp;H353, password to
        ''' &amp;H373 and 4G band to &amp;H383.
        ''' </summary>
        CellularAPN = &H304
        CellularNetworkUser = &H324
        CellularNetworkPassword = &H354
        ''' <summary>
        ''' The 4G band is stored as text in a 16-byte slot. By contrast, Cellular3GBand at the end
        ''' of the map is a single index byte.
        ''' </summary>
        Cellular4GBand = &H374
        ''' <summary>
        ''' Single-byte cellular settings run without gaps from &amp;H384 to &amp;H38D. Every byte
        ''' in that run is written by the encode and read by the decode.
        ''' </summary>
        CellularPollTime = &H384
        CellularMode = &H385
        CellularTransmitLevel = &H386
        CellularReceiveLevel = &H387
        CellularSidetoneGain = &H388
        CellularNoiseSuppression = &H389
        CellularEchoCanceller = &H38A
        CellularNetworkAMR = &H38B
        CellularNetworkRate = &H38C
        ''' <summary>
        ''' The 3G band is one index byte. getOptionsList offers keys 0 to 23, all of which fit the
        ''' byte.
        ''' </summary>
        Cellular3GBand = &H38D

        ''' <summary>
        ''' FinalAddress has the same value as Cellular3GBand because it is the last byte index, not
        ''' a count. EncodeProgramDataV10 sizes its buffer as ProductData(FinalAddress), which in VB
        ''' gives FinalAddress + 1 = &amp;H38E (910) elements. It is also the inclusive end of the
        ''' receive range and of the second send range. A field added past &amp;H38D needs
        ''' FinalAddress moved with it. Otherwise the write to that field throws and the encode
        ''' returns Nothing.
        ''' </summary>
        FinalAddress = &H38D
    End Enum

    ''' <summary>
    ''' These are option byte values for keys, inputs and unit buttons on models other than
    ''' _4G_Security. Panic and DelayPanic are &amp;HC and &amp;HD here but have the opposite values
    ''' in SecurityPendantOptions, so the list for the right model must be used when storing or
    ''' showing them.
    ''' </summary>
    Public Enum PendantOptions
        Unprogrammed = &H0
        ''' <summary>
        ''' Help is the first value listed for the unit buttons and for the inputs on models other
        ''' than _4G_Security.
        ''' </summary>
        Help = &H5
        [Call] = &H6
        HelpCall = &H7
        CallHelp = &H8
        Security = &HA
        Duress = &HB
        Panic = &HC
        DelayPanic = &HD
        Answer = &HE
        Dementia = &HF
        Doorbell1 = &H10
        Doorbell2 = &H11
        Doorbell3 = &H12
    End Enum

    ''' <summary>
    ''' These option byte values are used when the model is _4G_Security.
    ''' </summary>
    Public Enum SecurityPendantOptions
        Unprogrammed = &H0
        ''' <summary>
        ''' Security is &amp;H9 in this list but &amp;HA in PendantOptions, and &amp;HA here means
        ''' Medical. The same stored byte &amp;HA therefore reads as Security on a _4G_Medi record
        ''' and as Medical on a _4G_Security record.
        ''' </summary>
        Security = &H9
        Medical = &HA
        Duress = &HB
        Panic = &HD
        DelayPanic = &HC
        Answer = &HE
        Dementia = &HF
        Doorbell1 = &H10
        Doorbell2 = &H11
        Doorbell3 = &H12
    End Enum

    ''' <summary>
    ''' These are option byte values for radio detectors. getOptionsList offers Home and Silent only
    ''' for the _4G_Security model.
    ''' </summary>
    Public Enum DetectorOptions
        ''' <summary>
        ''' Detector values share Unprogrammed (0) and the three doorbells (&amp;H10 to &amp;H12)
        ''' with both pendant lists. Those keys therefore carry the same number on every model.
        ''' </summary>
        Unprogrammed = &H0
        Fire = &H1
        Alarm = &H2
        Home = &H3
        Silent = &H4
        ''' <summary>
        ''' Inactivity has the value &amp;HF, the same as Dementia in both pendant lists. Detector
        ''' option bytes and key option bytes live at different addresses, so the shared number does
        ''' not mix them up.
        ''' </summary>
        Inactivity = &HF
        Doorbell1 = &H10
        Doorbell2 = &H11
        Doorbell3 = &H12
    End Enum

    ''' <summary>
    ''' These are single-bit masks, Bit n = 2 to the power n, used to pack boolean columns into one
    ''' byte.
    ''' </summary>
    Public Enum Bits
        ''' <summary>
        ''' These members are Integer-valued. An Or between a Byte and a Bits member therefore
        ''' yields an Integer, which is why EncodeProgramDataV10 wraps each such result in CByte.
        ''' </summary>
        Bit0 = &H1
        Bit1 = &H2
        Bit2 = &H4
        Bit3 = &H8
        Bit4 = &H10
        Bit5 = &H20
        Bit6 = &H40
        Bit7 = &H80
    End Enum

    ''' <summary>
    ''' These are indexes used for change tracking through CheckData, not memory addresses.
    ''' NumberOfItems must stay last, since it is the count passed to ResetItemsChanged. Each radio
    ''' group (IDCode, Option and Type for keys and for detectors) must keep its eight members
    ''' consecutive, because DecodeProgramDataV10 reaches them by adding the slot number to the
    ''' first member. Some members, such as the packed rate bits, the Zenritro report bits and the Weeks
    ''' items, have no address of their own in MemoryMapV10.
    ''' </summary>
    Public Enum ProductOption
        ''' <summary>
        ''' The members take implicit values counting up from 0, so CellularAPN is 0. Inserting a
        ''' member anywhere shifts every later value, including NumberOfItems and the radio groups
        ''' the decode reaches by adding the slot number.
        ''' </summary>
        CellularAPN
        CellularNetworkUser
        CellularNetworkPassword
        Cellular4GBand
        CellularPollTime
        CellularMode
        CellularTransmitLevel
        CellularReceiveLevel
        CellularSidetoneGain
        CellularNoiseSuppression
        CellularEchoCanceller
        CellularNetworkAMR
        ''' <summary>
        ''' These eight items stand for single bits of the byte at &amp;H38C, not for bytes of their
        ''' own. Their order here matches bits 0 to 7 in both the encode and the decode.
        ''' </summary>
        CellularNetworkRateGSM_FR
        CellularNetworkRateGSM_EFR
        CellularNetworkRateGSM_HR
        CellularNetworkRateAMR_FR
        CellularNetworkRateAMR_HR
        CellularNetworkRateGSM_AMR_WB
        CellularNetworkRateUMTS_AMR_NB
        CellularNetworkRateUMTS_AMR_WB
        Cellular3GBand
        DaylightSavingBeginOrdinal
        DaylightSavingBeginDay
        DaylightSavingBeginMonth
        DaylightSavingEndOrdinal
        DaylightSavingEndDay
        DaylightSavingEndMonth
        Input1
        Input2
        Output1
        Output2
        Output3
        OutputRadio
        MelodyDoorbell1Tempo
        MelodyDoorbell2Tempo
        MelodyDoorbell3Tempo
        MelodyRingTempo
        MelodyDoorbell1Tune
        MelodyDoorbell2Tune
        MelodyDoorbell3Tune
        MelodyRingTune
        PreferencesUnitButtonsFunction
        PreferencesUnitButtonsChannel
        PreferencesExitTime
        PreferencesPreAlarmTime
        PreferencesLockout
        PreferencesSupervision
        PreferencesInactivityTimer
        PreferencesInactivityRestore
        PreferencesQuiet
        PreferencesReport
        PreferencesAnswerCall
        PreferencesCallbackMainUnit
        PreferencesCallbackPendant
        PreferencesCallbackDetector
        PreferencesCallbackInput
        PreferencesPABXTones
        PreferencesPhoneRings
        PreferencesCountryDial
        PreferencesRemoteOption
        PreferencesRemoteUpdate
        ClientAccountNumber
        PhoneNumber1
        PhoneNumber2
        PhoneNumber3
        PhoneNumber4
        ReportMode
        ReportManualTest
        ReportRestore
        ReportOpenClose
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
        ReportSMSTxZenritroIncludeAccountByte
        ReportSMSTxZenritroIncludeTimeStamp
        ReportSMSTxZenritroIncludeZenritroProtocolString
        ReportSMSTxZenritroIncludeText
        ReportSMSTxPoll
        ReportSMSResponse
        ReportCSVIPAuthentication
        ReportCameraSnapShotURL
        ''' <summary>
        ''' For slot 3 the decode computes RadioKey1IDCode + (3 - 1). That equals RadioKey3IDCode
        ''' only while the eight ID members follow each other directly.
        ''' </summary>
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
        Server2URL
        Server3URL
        Server4URL
        Server1PortNumber
        Server2PortNumber
        Server3PortNumber
        Server4PortNumber
        SystemLightDim
        SystemListenPin
        SystemMicrophoneSensitivity
        SystemSpeakerVolume
        SystemLineBalance
        SystemRS232BaudRate
        SystemReportPreTime
        SystemReportToneTime
        SystemReportQuiteTime
        SystemReportBetweenTime
        SystemRadioRepeater
        TimersSystemCall1Weeks
        TimersSystemCall1Day
        TimersSystemCall1Hour
        TimersSystemCall1Minute
        TimersSystemCall2Day
        TimersSystemCall2Weeks
        TimersSystemCall2Hour
        TimersSystemCall2Minute
        TimersSystemCall3Weeks
        TimersSystemCall3Day
        TimersSystemCall3Hour
        TimersSystemCall3Minute
        TimersSystemCall4Weeks
        TimersSystemCall4Day
        TimersSystemCall4Hour
        TimersSystemCall4Minute
        TimersSystemCallRepeat
        TimersSystemCallInterval
        TimersSystemCallAwayMode
        TimersTestCallDay
        TimersTestCallWeeks
        TimersTestCallHour
        TimersTestCallMinute
        TimersOverdueDay
        TimersOverdueWeeks
        TimersOverdueHour
        TimersOverdueMinute
        TimersNetworkClock
        TimersSunriseHour
        TimersSunsetHour

        ''' <summary>
        ''' This must stay last, because its value is the number of items above it.
        ''' </summary>
        NumberOfItems
    End Enum

    ''' <summary>
    ''' Because the field is declared WithEvents, every Handles clause naming it follows the field.
    ''' Assigning a new container attaches SetCurrentPage, CloseProductPages, HangUp,
    ''' RequestZenritroCommsFunction and MediMinderPages_RequestDefault to that instance. Setting
    ''' the field to Nothing detaches them.
    ''' </summary>
    Private WithEvents MediMinder4GPages As pageProductDetails3
    ''' <summary>
    ''' The page fields are created together in setNodes and cleared together in CloseProductForms.
    ''' Every other method in this class tests a page for Nothing before using it.
    ''' </summary>
    Private MediMinder4GClientPhoneServer As pageMediMinder4GClientPhoneServer
    Private MediMinder4GReport As pageMediMinder4GReport
    Private MediMinder4GCellular As pageMediMinder4GCellular
    Private MediMinder4GPreferences As pageMediMinder4GPreferences
    Private MediMinder4GRadioDevices As pageMediMinder4GRadioDevices
    Private MediMinder4GIO As pageMediMinder4GIO
    Private MediMinder4GSystem As pageMediMinder4GSystem
    Private MediMinder4GTimers As pageMediMinder4GTimers
    Private MediMinder4GDoorbellTunes As pageMediMinder4GMelody
    Private MediMinder4GDaylightSaving As pageMediMinder4GDaylightSaving
    ''' <summary>
    ''' Only the RequestUpDownLoad event of this page is handled, and it is routed to
    ''' RequestZenritroCommsFunction together with those of the container and the time page.
    ''' </summary>
    Private WithEvents MediMinder4GEventsHistory As pageMediMinder4GEventHistory
    ''' <summary>
    ''' setCommunicationLinkMenu stores here the function the link menu was opened for, before the
    ''' menu is shown.
    ''' </summary>
    Private SelectedUDLFunction As clsCustomer.ZenritroCommsFunctions
    ''' <summary>
    ''' A new menu is built on each call to setCommunicationLinkMenu. The previous one is disposed
    ''' before it is replaced.
    ''' </summary>
    Private WithEvents CommunicationLinkMenu As ContextMenuStrip

    ''' <summary>
    ''' This page is the only one constructed with a reference to this object. It is also the third
    ''' event source that feeds RequestZenritroCommsFunction.
    ''' </summary>
    Private WithEvents MediMinder4GTime As pageMediMinder4GTime

    ''' <summary>
    ''' The list stays Nothing until CreateUDLCommsFunctionList or RequestSendStructuredCommand
    ''' first runs. Until then getValue returns Nothing for UDLCommsFunctionList.
    ''' </summary>
    Private UDLCommsFunctionList As List(Of UDLCommsFunction)
    ''' <summary>
    ''' The page key starts as Nothing and is updated only by SetCurrentPage when the container
    ''' reports a page change.
    ''' </summary>
    Private strCurrentPage As String
    ''' <summary>
    ''' This holds the bytes EncodeOutputControl returns for an Output send. It keeps its value
    ''' across sends until the next RequestSendStructuredCommand replaces it.
    ''' </summary>
    Private bytCommandData() As Byte
    ''' <summary>
    ''' The flag starts False, so the first SendDataToProduct on a new object asks for confirmation.
    ''' That changes only once the caller sets UploadCompleted to True.
    ''' </summary>
    Private blnUploadCompleted As Boolean
    ''' <summary>
    ''' Until a decode or an assignment, this holds the Date default, 1 January of year 1.
    ''' EncodeTimeData would then send the year byte 1 Mod 100 = 1, with month 1 and day 1.
    ''' </summary>
    Private CurrentProductTime As Date
    ''' <summary>
    ''' This value is reported through MaximumPacketDataLength as the largest data payload for one
    ''' packet.
    ''' </summary>
    Private Const MAX_PACKET_DATA_LENGTH As Integer = 124

    ''' <summary>
    ''' This value is reported through LatestVersion. The encode and decode paths in this class
    ''' handle only the V10 layout.
    ''' </summary>
    Private Const LATEST_VERSION As Integer = 10
    ''' <summary>
    ''' The database version 1.0 is reported in two parts: 1 as the major part through
    ''' DatabaseVersionMSB and 0 as the minor part through DatabaseVersionLSB.
    ''' </summary>
    Private Const DATABASE_VERSION_MSB As Integer = 1
    Private Const DATABASE_VERSION_LSB As Integer = 0

    ''' <summary>
    ''' This record count also sizes the event history range in getAddressBlocks through
    ''' EVENT_HISTORY_LENGTH.
    ''' </summary>
    Private Const EVENT_HISTORY_RECORDS As Integer = 192
    ''' <summary>
    ''' Each event record is 16 bytes, so 192 records make 3072 bytes.
    ''' </summary>
    Private Const EVENT_HISTORY_LENGTH As Integer = EVENT_HISTORY_RECORDS * 16

    ''' <summary>
    ''' These three values are returned unchanged by getValue for the matching value types. No code
    ''' in this class reads them otherwise.
    ''' </summary>
    Private Const DirectConnectBaudRate As Integer = 0
    Private Const DirectConnectReceiveTransmitGap As Integer = 1
    Private Const ModemCommsReceiveTransmitGap As Integer = 1

    ''' <summary>
    ''' This event is raised by CloseProductPages after the pages have been written to the database.
    ''' </summary>
    Public Event RequestCloseProductPages As ILorroTix.RequestCloseProductPagesEventHandler Implements ILorroTix.RequestCloseProductPages
    ''' <summary>
    ''' Although the event is Private, it is reachable as ILorroTix.RequestHangup because it
    ''' implements that interface member. HangUp raises it.
    ''' </summary>
    Private Event RequestHangUp As ILorroTix.RequestHangupEventHandler Implements ILorroTix.RequestHangup
    ''' <summary>
    ''' RequestCommsFunctions raises this when already connected, and setCommunicationLink raises it
    ''' otherwise. Both pass CommsFunctionList, so the host runs the list built just before.
    ''' </summary>
    Public Event RequestUpDownload As ILorroTix.RequestUpDownloadEventHandler Implements ILorroTix.RequestUpDownload

    ''' <summary>
    ''' This holds the unit's clock as last decoded or assigned, and EncodeTimeData sends this
    ''' value.
    ''' </summary>
    Public Property ProductTime() As Date
        Get
            Return CurrentProductTime
        End Get
        Set(ByVal Value As Date)
            ' DecodeProductTimeV10 assigns this after a time receive. getValue and EncodeTimeData
            ' read it.
            CurrentProductTime = Value
        End Set
    End Property

    ''' <summary>
    ''' This is True for every customer and model, because the getter has no condition.
    ''' </summary>
    Friend ReadOnly Property VerifyClientCode As Boolean Implements ILorroTix.VerifyClientCode
        Get
            Return True
        End Get
    End Property

    Friend ReadOnly Property ClientAccountNumber As String Implements ILorroTix.ClientAccountNumber
        Get
            ' This is read from the ClientAccountNumber column of tblMediMinder4G for the current
            ' customer.
            Return LorroTix.getClientAccountNumber(Globals.cCustomer.CustomerID, "tblMediMinder4G", "ClientAccountNumber")
        End Get
    End Property

    Friend ReadOnly Property MaximumPacketDataLength As Integer Implements ILorroTix.MaximumPacketDataLength
        Get
            Return MAX_PACKET_DATA_LENGTH
        End Get
    End Property

    ''' <summary>
    ''' Both parameters are ignored, so every model and version ends at FinalAddress.
    ''' </summary>
    Private ReadOnly Property PanelDataEndAddress(ByVal ProductModel As LorroTix.ProductModels, ByVal ProductVersion As Integer) As Integer
        Get
            Return MemoryMapV10.FinalAddress
        End Get
    End Property

    ''' <summary>
    ''' This property is not part of ILorroTix. It exposes the same record count of 192 that sizes
    ''' the event history.
    ''' </summary>
    Public ReadOnly Property NumberOfEventHistoryRecords As Integer
        Get
            Return EVENT_HISTORY_RECORDS
        End Get
    End Property

    Public ReadOnly Property LatestVersion As Integer Implements ILorroTix.LatestVersion
        Get
            Return clsMediMinder4G.LATEST_VERSION
        End Get
    End Property

    Public ReadOnly Property DatabaseVersionMSB As Integer Implements ILorroTix.DatabaseVersionMSB
        Get
            Return DATABASE_VERSION_MSB
        End Get
    End Property

    Public ReadOnly Property DatabaseVersionLSB As Integer Implements ILorroTix.DatabaseVersionLSB
        Get
            Return DATABASE_VERSION_LSB
        End Get
    End Property

    ''' <summary>
    ''' While this is False, a send to the product asks for confirmation in
    ''' RequestZenritroCommsFunction.
    ''' </summary>
    Public Property UploadCompleted As Boolean Implements ILorroTix.UploadCompleted
        Get
            Return blnUploadCompleted
        End Get
        Set(ByVal value As Boolean)
            ' Only this setter changes the flag. Nothing else in the class sets it back or
            ' forward.
            blnUploadCompleted = value
        End Set
    End Property

    ''' <summary>
    ''' Value types not listed return DefaultValue. UDLCommsFunctionList returns the list object
    ''' itself, so a later CreateUDLCommsFunctionList or RequestSendStructuredCommand changes what
    ''' the next call returns, not a list already handed out.
    ''' </summary>
    Public Function getValue(ByVal ValueType As ILorroTix.ValueTypes, ByVal DefaultValue As Object) As Object Implements ILorroTix.getValue
        Select Case ValueType
            Case ILorroTix.ValueTypes.DirectConnectBaudRate
                Return DirectConnectBaudRate
            Case ILorroTix.ValueTypes.AutoBaudRates
                ' A new list is built on every call, so a caller may change the list it receives
                ' without affecting later calls.
                Return getAutoBaudRateList()
            Case ILorroTix.ValueTypes.DirectConnectReceiveTransmitGap
                Return DirectConnectReceiveTransmitGap
            Case ILorroTix.ValueTypes.ModemCommsReceiveTransmitGap
                Return ModemCommsReceiveTransmitGap
            Case ILorroTix.ValueTypes.ConstantCarrier
                ' Constant carrier is reported as True for every model and customer.
                Return True
            Case ILorroTix.ValueTypes.UDLCommsFunctionList
                Return UDLCommsFunctionList
            Case ILorroTix.ValueTypes.ProductTime
                Return ProductTime
            Case ILorroTix.ValueTypes.ModemBaudRate
                ' The modem rate is fixed at 1200. It does not depend on the auto-baud list, which
                ' starts at 115200.
                Return 1200
            Case Else
                Return DefaultValue
        End Select
    End Function

    ''' <summary>
    ''' Rates are listed from 115200 down to 9600.
    ''' </summary>
    Public Function getAutoBaudRateList() As List(Of Integer)
        Dim Rates As New List(Of Integer)

        Rates.Add(115200)
        Rates.Add(57600)
        Rates.Add(38400)
        Rates.Add(19200)
        Rates.Add(9600)

        Return Rates
    End Function

    ''' <summary>
    ''' This clears the change flag of every ProductOption item up to NumberOfItems.
    ''' </summary>
    Friend Sub ResetProductOptionsChanged()
        ' ResetItemsChanged is given NumberOfItems, the count of tracked items. A new
        ' ProductOption member placed before NumberOfItems is therefore cleared too, without
        ' changing this line.
        CheckData.ResetItemsChanged(ProductOption.NumberOfItems)
    End Sub

    ''' <summary>
    ''' The Friend method holds the logic, and this private member only binds it to the interface.
    ''' Calls through ILorroTix and calls from inside the assembly run the same code. The other
    ''' ILorroTix_ members below follow the same pattern.
    ''' </summary>
    Private Sub ILorroTix_ResetProductOptionsChanged() Implements ILorroTix.ResetProductOptionsChanged
        ResetProductOptionsChanged()
    End Sub

    ''' <summary>
    ''' Only _4G_Security counts, so _4G_Medi and every other model return False.
    ''' </summary>
    Public Shared Function IsSecurity(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        ' The function is Shared, so getOptionsList and SetSecurityButtonsFunction can test a
        ' model without relying on any instance state.
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                Return True
            Case Else
                Return False
        End Select
    End Function


    ''' <summary>
    ''' The selected page key is kept so that a later getProductDetailsDisplay with CurrentPage can
    ''' reopen the same page on the rebuilt page set.
    ''' </summary>
    Private Sub SetCurrentPage(ByVal SelectedPage As String) Handles MediMinder4GPages.SelectedPageChanged
        strCurrentPage = SelectedPage
    End Sub

    ''' <summary>
    ''' This returns inclusive byte ranges for each data type. A data type not listed, or a
    ''' ProgramOptionsData request with any other TransmissionType, gets an empty list.
    ''' </summary>
    Friend Function getAddressBlocks(ByVal CustomerProductDetails As clsCustomer, ByVal CommsFunction As UDLCommsFunction) As List(Of AddressRange)
        ' A new list is returned on each call, so callers may keep or change it freely.
        Dim Addresses As New List(Of AddressRange)

        ' Only DataType and TransmissionType are read from CommsFunction. The customer supplies
        ' model and version, and both pass into PanelDataEndAddress, which ignores them.
        Select Case CommsFunction.DataType
            Case LorroTix.ProductDataTypes.ProgramOptionsData
                If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
                    ' Sending is split around &H1AC to &H1BB, the sixteen RadioKey and
                    ' RadioDetector Type bytes, so those bytes are left out of every send.
                    ' Receiving reads one unbroken block from &H30, so the Type bytes are read
                    ' back and stored by DecodeProgramDataV10. Addresses below &H30
                    ' (ProductCustomer, ProductType, ProductVersion) fall outside both ranges.
                    Addresses.Add(New AddressRange(&H30, &H1AB))
                    ' The first send range covers &H30 to &H1AB, 380 bytes, and this second one
                    ' covers &H1BC to &H38D, 466 bytes. Together with the 16 skipped Type bytes
                    ' they make up the 862 bytes of the receive range.
                    Addresses.Add(New AddressRange(&H1BC, PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                    ' This is one block of 862 bytes, &H30 (48) to &H38D (909) inclusive. It
                    ' matches the span DecodeProgramDataV10 reads from.
                    Addresses.Add(New AddressRange(&H30, PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                End If

            Case LorroTix.ProductDataTypes.EventsHistoryData
                ' EVENT_HISTORY_LENGTH is 192 records times 16 bytes = 3072, so the range runs
                ' from 0 to 3071. End addresses in this method are last indexes, not counts.
                Addresses.Add(New AddressRange(0, EVENT_HISTORY_LENGTH - 1))

            Case LorroTix.ProductDataTypes.ProductStatus
                ' The status range is 512 to 601 inclusive, 90 bytes. ReceiveStatusFromProduct and
                ' the second step of SendKeypadStringToProduct both request this data type.
                Addresses.Add(New AddressRange(512, 601))

            Case LorroTix.ProductDataTypes.SmartHouseControlCommand
                ' This range is three bytes, addresses 0 to 2 inclusive.
                Addresses.Add(New AddressRange(0, 2))
        End Select

        Return Addresses
    End Function

    Private Function ILorroTix_getAddressBlocks(ByVal CustomerProductDetails As clsCustomer, ByVal CommsFunction As UDLCommsFunction) As List(Of AddressRange) Implements ILorroTix.getAddressBlocks
        Return getAddressBlocks(CustomerProductDetails, CommsFunction)
    End Function

    ''' <summary>
    ''' The pages are only saved here, not refreshed, so what is on screen stays as typed.
    ''' CloseProductPages and MediMinderPages_RequestDefault both run this before they touch the
    ''' database.
    ''' </summary>
    Friend Sub UpdateDatabaseFromPages()
        ' A page exists only between setNodes and CloseProductForms. The events history page is
        ' not saved here.
        If MediMinder4GClientPhoneServer IsNot Nothing Then
            MediMinder4GClientPhoneServer.SaveFormData()
        End If
        If MediMinder4GReport IsNot Nothing Then
            MediMinder4GReport.SaveFormData()
        End If
        If MediMinder4GCellular IsNot Nothing Then
            MediMinder4GCellular.SaveFormData()
        End If
        If MediMinder4GClientPhoneServer IsNot Nothing Then
            MediMinder4GClientPhoneServer.SaveFormData()
        End If
        If MediMinder4GPreferences IsNot Nothing Then
            MediMinder4GPreferences.SaveFormData()
        End If
        If MediMinder4GRadioDevices IsNot Nothing Then
            MediMinder4GRadioDevices.SaveFormData()
        End If
        If MediMinder4GDoorbellTunes IsNot Nothing Then
            MediMinder4GDoorbellTunes.SaveFormData()
        End If
        If MediMinder4GIO IsNot Nothing Then
            MediMinder4GIO.SaveFormData()
        End If
        If MediMinder4GSystem IsNot Nothing Then
            MediMinder4GSystem.SaveFormData()
        End If
        If MediMinder4GTimers IsNot Nothing Then
            MediMinder4GTimers.SaveFormData()
        End If
        If MediMinder4GDaylightSaving IsNot Nothing Then
            MediMinder4GDaylightSaving.SaveFormData()
        End If
        If MediMinder4GTime IsNot Nothing Then
            MediMinder4GTime.SaveFormData()
        End If
    End Sub

    Private Sub ILorroTix_UpdateDatabaseFromPages() Implements ILorroTix.UpdateDatabaseFromPages
        UpdateDatabaseFromPages()
    End Sub

    ''' <summary>
    ''' The parameterless form passes False, so it also refreshes the radio devices page. Only the
    ''' default reset passes True.
    ''' </summary>
    Friend Sub RefreshFormData()
        RefreshFormData(False)
    End Sub

    ''' <summary>
    ''' This member is the interface's RefreshFormData, bound to the parameterless overload above.
    ''' </summary>
    Private Sub RefreshFormDataV10() Implements ILorroTix.RefreshFormData
        RefreshFormData()
    End Sub

    ''' <summary>
    ''' Each page reloads its own data. Pages that are Nothing are skipped, so with no page set open
    ''' the call does nothing.
    ''' </summary>
    Friend Sub RefreshFormData(ByVal DefaultOptionsOnly As Boolean)

        If MediMinder4GClientPhoneServer IsNot Nothing Then
            MediMinder4GClientPhoneServer.RefreshFormData()
        End If
        If MediMinder4GReport IsNot Nothing Then
            MediMinder4GReport.RefreshFormData()
        End If
        If MediMinder4GCellular IsNot Nothing Then
            MediMinder4GCellular.RefreshFormData()
        End If
        If MediMinder4GPreferences IsNot Nothing Then
            MediMinder4GPreferences.RefreshFormData()
        End If
        If MediMinder4GDoorbellTunes IsNot Nothing Then
            MediMinder4GDoorbellTunes.RefreshFormData()
        End If
        If MediMinder4GIO IsNot Nothing Then
            MediMinder4GIO.RefreshFormData()
        End If
        If MediMinder4GSystem IsNot Nothing Then
            MediMinder4GSystem.RefreshFormData()
        End If
        If MediMinder4GTimers IsNot Nothing Then
            MediMinder4GTimers.RefreshFormData()
        End If
        If MediMinder4GDaylightSaving IsNot Nothing Then
            MediMinder4GDaylightSaving.RefreshFormData()
        End If
        If MediMinder4GTime IsNot Nothing Then
            MediMinder4GTime.RefreshFormData()
        End If
        If MediMinder4GEventsHistory IsNot Nothing Then
            ' The events history page is refreshed here even though UpdateDatabaseFromPages never
            ' saves it.
            MediMinder4GEventsHistory.RefreshFormData()
        End If
        If DefaultOptionsOnly = False Then      ' Product Default does not reset Radio Devices
            If MediMinder4GRadioDevices IsNot Nothing Then
                MediMinder4GRadioDevices.RefreshFormData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The returned control is the page container itself. A DataForm value other than FirstPage or
    ''' CurrentPage leaves SelectedPage as the new container starts.
    ''' </summary>
    Friend Function getProductDetailsDisplay(ByVal DataForm As LorroTix.PagesToShow) As Control
        ' Any previous set of pages is closed and disposed first, so each call builds a fresh set.
        If MediMinder4GPages IsNot Nothing Then
            CloseProductForms()
        End If

        ' A new container is made on every call. Through WithEvents, that also attaches this
        ' class's Handles methods to the new instance.
        MediMinder4GPages = New pageProductDetails3()
        MediMinder4GPages.ShowDefaultButton = True
        ' Only Case Else exists, so every model gets the same logo, product image and page tree.
        Select Case Globals.cCustomer.ProductModel
            Case Else
                MediMinder4GPages.LogoImage = My.Resources.ZensavioLogo40
                MediMinder4GPages.ProductImage = My.Resources.MediAlarmV3_40H
                setNodes(MediMinder4GPages)
        End Select

        MediMinder4GPages.lblProductName.Text = LorroTix.ProductTypeText(Globals.cCustomer.ProductModel)
        ' The version is stored in tenths, so 10 shows as "Version 1.0" and 42 as "Version 4.2".
        MediMinder4GPages.lblProductVersion.Text = "Version " & (CSng(Globals.cCustomer.Version / 10).ToString("F1"))
        ' The hang-up button reflects the connection state at the moment the pages are built. This
        ' method does not update it afterwards.
        MediMinder4GPages.ShowHangUpButton = Globals.cCustomer.Connected

        ' This text matches RequestDefault, which keeps tblMediMinder4GRadio.
        MediMinder4GPages.DefaultMessage = "All Options will be set to Default Values except Radio Devices." & vbCrLf & "Are you sure you want to continue?"

        Select Case DataForm
            Case LorroTix.PagesToShow.FirstPage
                ' The key must match a node Name set in setNodes.
                MediMinder4GPages.SelectedPage = "ClientPhoneReports"
            Case LorroTix.PagesToShow.CurrentPage
                ' strCurrentPage holds the last page reported by SelectedPageChanged, and before
                ' any change it is Nothing.
                MediMinder4GPages.SelectedPage = strCurrentPage
        End Select

        Return MediMinder4GPages
    End Function

    Private Function ILorroTix_getProductDetailsDisplay(ByVal DataForm As LorroTix.PagesToShow) As Control Implements ILorroTix.getProductDetailsDisplay
        Return getProductDetailsDisplay(DataForm)
    End Function

    ''' <summary>
    ''' Every page is created here at once, so the page fields are either all set, after this runs,
    ''' or all Nothing, after CloseProductForms.
    ''' </summary>
    Private Sub setNodes(ByVal ProductForm As pageProductDetails3)

        ' All twelve pages are created before the tree is built, so every node below can carry its
        ' page. Any page objects still held are replaced, which is why getProductDetailsDisplay
        ' closes the old set first.
        MediMinder4GClientPhoneServer = New pageMediMinder4GClientPhoneServer()
        MediMinder4GReport = New pageMediMinder4GReport()
        MediMinder4GCellular = New pageMediMinder4GCellular()
        MediMinder4GPreferences = New pageMediMinder4GPreferences()
        MediMinder4GRadioDevices = New pageMediMinder4GRadioDevices()
        MediMinder4GDoorbellTunes = New pageMediMinder4GMelody()
        MediMinder4GIO = New pageMediMinder4GIO()
        MediMinder4GSystem = New pageMediMinder4GSystem()
        MediMinder4GTimers = New pageMediMinder4GTimers()
        MediMinder4GDaylightSaving = New pageMediMinder4GDaylightSaving()
        ' Only the time page is handed a reference to this object when it is constructed.
        MediMinder4GTime = New pageMediMinder4GTime(Me)
        MediMinder4GEventsHistory = New pageMediMinder4GEventHistory()

        ' A fresh 16 by 16, 32-bit image list is built for each page set and then assigned to the
        ' container's tree.
        Dim Images As New ImageList()
        Images.ColorDepth = ColorDepth.Depth32Bit
        Images.ImageSize = New Size(16, 16)

        Images.Images.Add("Options", My.Resources.Options16)
        Images.Images.Add("ProductOptions", My.Resources.ProgramIcon)
        Images.Images.Add("Phone", My.Resources.Phone16B)
        Images.Images.Add("Report", My.Resources.Report16)
        Images.Images.Add("Time", My.Resources.Clock16)
        Images.Images.Add("Sun", My.Resources.Sun16)
        Images.Images.Add("IO", My.Resources.IO16)
        Images.Images.Add("Timer", My.Resources.Timer16)
        Images.Images.Add("Note", My.Resources.NoteB16)
        Images.Images.Add("Transmit", My.Resources.Transmit16)
        Images.Images.Add("Event", My.Resources.Events16)
        Images.Images.Add("Level", My.Resources.Levels16)
        Images.Images.Add("MobilePhone", My.Resources.MobilePhone16)
        Images.Images.Add("History", My.Resources.ClockHistory16)


        ProductForm.TreeImageList = Images

        ' NodesList collects the top-level nodes, and ChildNodesList collects the ten pages placed
        ' under Product Options.
        Dim NodesList As New List(Of TreeNode)
        Dim ChildNodesList As New List(Of TreeNode)


        NodesList.Clear()
        ChildNodesList.Clear()


        ' Node Name keys are what SelectedPage refers to, and each ImageKey must be one of the
        ' keys added to Images above.
        ChildNodesList.Add(NewTreeNode("ClientPhoneReports", "Client / Phone / Server", MediMinder4GClientPhoneServer, "Phone"))
        ChildNodesList.Add(NewTreeNode("RadioDevices", "Radio Devices", MediMinder4GRadioDevices, "Transmit"))
        ChildNodesList.Add(NewTreeNode("InputOutput", "Input / Output", MediMinder4GIO, "IO"))
        ' Preferences uses the overload without an image key.
        ChildNodesList.Add(NewTreeNode("Preferences", "Preferences", MediMinder4GPreferences))
        ChildNodesList.Add(NewTreeNode("System", "System", MediMinder4GSystem, "Level"))
        ChildNodesList.Add(NewTreeNode("Cellular", "Cellular", MediMinder4GCellular, "MobilePhone"))
        ChildNodesList.Add(NewTreeNode("DaylightSaving", "Daylight Saving", MediMinder4GDaylightSaving, "Sun"))
        ChildNodesList.Add(NewTreeNode("Timers", "Timers", MediMinder4GTimers, "Timer"))
        ChildNodesList.Add(NewTreeNode("Report", "Report", MediMinder4GReport, "Report"))
        ' The ten child pages sit under Product Options in the order added here, which is the
        ' order they appear in the tree.
        ChildNodesList.Add(NewTreeNode("Melody", "Melody", MediMinder4GDoorbellTunes, "Note"))

        ' The parent node carries no page; its Tag is Nothing.
        NodesList.Add(NewTreeNodeWithChildren("ProductOptions", "Product Options", Nothing, ChildNodesList.ToArray, "ProductOptions"))

        ' Time and Events History are top-level nodes beside Product Options, not children of it.
        NodesList.Add(NewTreeNode("Time", "Set Time & Date", MediMinder4GTime, "Time"))
        NodesList.Add(NewTreeNode("EventsHistory", "Events History", MediMinder4GEventsHistory, "History"))

        ' The tree is handed over as an array of three top-level nodes: Product Options, Set Time
        ' & Date and Events History.
        ProductForm.TreeNodes = NodesList.ToArray
    End Sub

    Private Function NewTreeNode(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control, ByVal ImageKey As String) As TreeNode
        ' The page travels in the node's Tag. SelectedImageKey is set to the same key, so the icon
        ' does not change when the node is selected.
        Return New TreeNode(NodeText) With {.Name = NodeKey, .Tag = Page, .ImageKey = ImageKey, .SelectedImageKey = ImageKey}
    End Function

    Private Function NewTreeNode(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control) As TreeNode
        ' This overload sets no image key, so the node shows the tree's default image.
        Return New TreeNode(NodeText) With {.Name = NodeKey, .Tag = Page}
    End Function

    Private Function NewTreeNodeWithChildren(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control, ByVal Children() As TreeNode, ByVal ImageKey As String) As TreeNode
        ' The children are passed to the TreeNode constructor, so they are attached in array order
        ' under this node.
        Return New TreeNode(NodeText, Children) With {.Name = NodeKey, .Tag = Page, .ImageKey = ImageKey, .SelectedImageKey = ImageKey}
    End Function

    ''' <summary>
    ''' Every step checks for Nothing, so calling this with no pages open only clears fields that
    ''' are already Nothing.
    ''' </summary>
    Friend Sub CloseProductForms()

        ' The container is detached from its parent before any page is disposed, and it is
        ' disposed last.
        If MediMinder4GPages IsNot Nothing Then
            MediMinder4GPages.Parent = Nothing
        End If

        If MediMinder4GClientPhoneServer IsNot Nothing Then
            MediMinder4GClientPhoneServer.Dispose()
        End If

        If MediMinder4GReport IsNot Nothing Then
            MediMinder4GReport.Dispose()
        End If

        If MediMinder4GCellular IsNot Nothing Then
            MediMinder4GCellular.Dispose()
        End If

        If MediMinder4GPreferences IsNot Nothing Then
            MediMinder4GPreferences.Dispose()
        End If

        If MediMinder4GRadioDevices IsNot Nothing Then
            MediMinder4GRadioDevices.Dispose()
        End If

        If MediMinder4GDoorbellTunes IsNot Nothing Then
            MediMinder4GDoorbellTunes.Dispose()
        End If

        If MediMinder4GIO IsNot Nothing Then
            MediMinder4GIO.Dispose()
        End If

        If MediMinder4GSystem IsNot Nothing Then
            MediMinder4GSystem.Dispose()
        End If

        If MediMinder4GTimers IsNot Nothing Then
            MediMinder4GTimers.Dispose()
        End If

        If MediMinder4GDaylightSaving IsNot Nothing Then
            MediMinder4GDaylightSaving.Dispose()
        End If

        If MediMinder4GTime IsNot Nothing Then
            MediMinder4GTime.Dispose()
        End If

        If MediMinder4GEventsHistory IsNot Nothing Then
            MediMinder4GEventsHistory.Dispose()
        End If

        If MediMinder4GPages IsNot Nothing Then
            MediMinder4GPages.Dispose()
        End If

        ' Clearing the fields makes the IsNot Nothing checks in UpdateDatabaseFromPages and
        ' RefreshFormData skip the disposed pages.
        MediMinder4GClientPhoneServer = Nothing
        MediMinder4GReport = Nothing
        MediMinder4GCellular = Nothing
        MediMinder4GPreferences = Nothing
        MediMinder4GRadioDevices = Nothing
        MediMinder4GDoorbellTunes = Nothing
        MediMinder4GIO = Nothing
        MediMinder4GSystem = Nothing
        MediMinder4GTimers = Nothing
        MediMinder4GDaylightSaving = Nothing
        MediMinder4GTime = Nothing
        MediMinder4GEventsHistory = Nothing
        MediMinder4GPages = Nothing

    End Sub

    Private Sub ILorroTix_CloseProductForms() Implements ILorroTix.CloseProductForms
        CloseProductForms()
    End Sub

    ''' <summary>
    ''' This runs when the container raises RequestCloseProductDetails. The host is asked to close
    ''' only after the save has finished.
    ''' </summary>
    Friend Sub CloseProductPages() Handles MediMinder4GPages.RequestCloseProductDetails
        ' Pages are saved to the database before the host is asked to close them, so edits on them
        ' are kept.
        UpdateDatabaseFromPages()
        RaiseEvent RequestCloseProductPages()
    End Sub

    ''' <summary>
    ''' The container's hang-up request is passed straight on through the interface event. No
    ''' database save happens first.
    ''' </summary>
    Friend Sub HangUp() Handles MediMinder4GPages.RequestHangup
        RaiseEvent RequestHangUp()
    End Sub

    ''' <summary>
    ''' The conversion from Integer to ProductModels does not check that the value is defined. Any
    ''' integer therefore reaches the Select Case without throwing and falls to Unknown if it
    ''' matches neither 4G model.
    ''' </summary>
    Friend Function MatchProductID(ByVal intProductID As Integer) As LorroTix.ProductModels
        ' Only the two 4G IDs are accepted. A customer whose model is Unknown takes on the unit's
        ' ID as a side effect. A customer already set to the other 4G model gets Unknown back, so
        ' a Medi record does not match a Security unit or the reverse.
        Select Case CType(intProductID, LorroTix.ProductModels)
            Case LorroTix.ProductModels.ZensavioMediMinder_4G_Medi, LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                If Globals.cCustomer.ProductModel = LorroTix.ProductModels.Unknown Then
                    ' This assignment changes the shared global customer, so later calls and any
                    ' code reading Globals.cCustomer see the new model.
                    Globals.cCustomer.ProductModel = CType(intProductID, LorroTix.ProductModels)
                End If
                If Globals.cCustomer.ProductModel = CType(intProductID, LorroTix.ProductModels) Then
                    Return CType(intProductID, LorroTix.ProductModels)
                End If
        End Select
        ' Any ID other than the two 4G models ends here, whatever the customer's model is.
        Return LorroTix.ProductModels.Unknown
    End Function

    Private Function ILorroTix_MatchProductID(ByVal intProductID As Integer) As LorroTix.ProductModels Implements ILorroTix.MatchProductID
        Return MatchProductID(intProductID)
    End Function

    ''' <summary>
    ''' Passing False means the radio row is deleted too, so the customer's rows in all three tables
    ''' are removed.
    ''' </summary>
    Friend Function DeleteProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean
        Dim SQLList As New List(Of String)


        DeleteProductDetailsSQLStatements(CustomerProductDetails, SQLList, False)

        ' The three DELETE statements are handed to ExecuteSQLStatements in one list, and its
        ' result is returned.
        Return clsDatabase.ExecuteSQLStatements(SQLList)
    End Function

    Private Function ILorroTix_DeleteProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.DeleteProductDetails
        Return DeleteProductDetails(CustomerProductDetails)
    End Function

    Friend Sub DeleteProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer, ByVal SQLList As List(Of String), ByVal DefaultOptionsOnly As Boolean)

        ' CustomerID is turned into text and concatenated into each statement, so it appears as a
        ' bare number in the WHERE clause.
        Dim Customer As String = CustomerProductDetails.CustomerID.ToString

        ' Event history is deleted even when DefaultOptionsOnly is True; only the radio row is
        ' kept.
        SQLList.Add("DELETE from tblMediMinder4G WHERE CustomerID = " & Customer)
        If DefaultOptionsOnly = False Then      ' Get Default does not reset Radio Devices
            SQLList.Add("DELETE from tblMediMinder4GRadio WHERE CustomerID = " & Customer)
        End If
        SQLList.Add("DELETE from tblMediMinder4GXMLEventHistory WHERE CustomerID = " & Customer)

    End Sub

    ''' <summary>
    ''' This inserts the default rows, including the radio row, and then adjusts the unit-button
    ''' default for the security model.
    ''' </summary>
    Friend Function AddProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean
        Dim SQLList As New List(Of String)

        AddProductDetailsSQLStatements(CustomerProductDetails, SQLList, False)

        AddProductDetails = clsDatabase.ExecuteSQLStatements(SQLList)
        ' The return value is already set from the inserts. This call runs afterwards and does not
        ' change it.
        SetSecurityButtonsFunction(CustomerProductDetails)
    End Function

    ''' <summary>
    ''' The security unit's button list has no Help (5), the column default; as in clsMediMinder,
    ''' it starts on Panic.
    ''' </summary>
    Private Sub SetSecurityButtonsFunction(ByVal CustomerProductDetails As clsCustomer)
        ' The UPDATE uses ? placeholders, so the value and CustomerID are passed as parameters
        ' instead of being concatenated. Other models keep the column default.
        If IsSecurity(CustomerProductDetails.ProductModel) Then clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblMediMinder4G SET PreferencesUnitButtonsFunction = ? WHERE CustomerID = ?", SecurityPendantOptions.Panic, CustomerProductDetails.CustomerID)
    End Sub

    Private Function ILorroTix_AddProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.AddProductDetails
        Return AddProductDetails(CustomerProductDetails)
    End Function

    ''' <summary>
    ''' Only AddProductDetails, ImportOldDatabaseRecords and the default reset build these inserts.
    ''' With DefaultOptionsOnly set to True the radio insert is left out, matching the delete that
    ''' kept the radio row.
    ''' </summary>
    Private Sub AddProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer, ByVal SQLList As List(Of String), ByVal DefaultOptionsOnly As Boolean)
        Dim Customer As String = CustomerProductDetails.CustomerID.ToString
        ' The version tested is Globals.cCustomer.Version, not CustomerProductDetails.Version.
        ' Versions up to 12 set ReportSMSTx to 1, CellularNoiseSuppression to 0 and
        ' CellularSidetoneGain to 3. Version 13 sets only the two cellular values. Later versions
        ' insert only CustomerID and take the table's column defaults.
        If Globals.cCustomer.Version <= 12 Then
            SQLList.Add("INSERT INTO tblMediMinder4G (CustomerID, ReportSMSTx, CellularNoiseSuppression, CellularSidetoneGain) VALUES (" & Customer & ", 1, 0, 3)")
        ElseIf Globals.cCustomer.Version <= 13 Then
            SQLList.Add("INSERT INTO tblMediMinder4G (CustomerID, CellularNoiseSuppression, CellularSidetoneGain) VALUES (" & Customer & ", 0, 3)")
        Else
            SQLList.Add("INSERT INTO tblMediMinder4G (CustomerID) VALUES (" & Customer & ")")
        End If
        If DefaultOptionsOnly = False Then      ' Get Default does not reset Radio Devices
            ' The radio row is inserted with only CustomerID, so every radio column takes its
            ' table default.
            SQLList.Add("INSERT INTO tblMediMinder4GRadio (CustomerID) VALUES (" & Customer & ")")
        End If

    End Sub

    ''' <summary>
    ''' Default rows for the new customer are created first. DatabaseImport then copies the
    ''' customer's rows from the three tables. How it matches old and new customers lies inside
    ''' DatabaseImport.
    ''' </summary>
    Public Function ImportOldDatabaseRecords(ByVal DatabaseImport As clsDatabaseImport) As Boolean Implements ILorroTix.ImportOldDatabaseRecords
        Dim SQLList As New List(Of String)

        ' Default rows for the new customer are inserted and executed before the copy statements
        ' are built.
        AddProductDetailsSQLStatements(DatabaseImport.NewCustomerProductDetails, SQLList, False)
        ' Connections are opened before the first batch and closed after the copy batch. Both
        ' batches therefore use the same open connections.
        DatabaseImport.OpenConnections()
        DatabaseImport.ExecuteSQLStatements(SQLList)

        ' The same list is reused for the copy statements, so it is cleared once the default
        ' inserts have run.
        SQLList.Clear()

        DatabaseImport.CopyTableRow(SQLList, "tblMediMinder4G")
        DatabaseImport.CopyTableRow(SQLList, "tblMediMinder4GRadio")
        ' Event history can hold many rows per customer, so it uses CopyTableRows with
        ' EventHistoryNumber as the column passed in. The other two tables use the single-row
        ' copy.
        DatabaseImport.CopyTableRows(SQLList, "tblMediMinder4GXMLEventHistory", "EventHistoryNumber")

        ' The result covers only the copy batch; the result of the first batch is not checked.
        Dim ImportResult As Boolean = DatabaseImport.ExecuteSQLStatements(SQLList)
        DatabaseImport.CloseConnections()

        Return ImportResult
    End Function

    ''' <summary>
    ''' The list is always replaced, even for functions not handled here, which leave it empty.
    ''' getValue returns this same list object.
    ''' </summary>
    Public Sub CreateUDLCommsFunctionList(ByVal UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        ' Each handled function adds its steps and returns at once. Every function adds one step
        ' except SendKeypadStringToProduct, which adds two.
        Select Case UpDownloadFunction
            Case clsCustomer.ZenritroCommsFunctions.ReceiveTimeFromProduct
                ' Time is fetched with a single structured request. The reply reaches DecodeData
                ' as ProductTime and ends in DecodeProductTimeV10.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestSingleStructuredData, LorroTix.ProductDataTypes.ProductTime))
                Return

            Case clsCustomer.ZenritroCommsFunctions.SendTimeToProduct
                ' The time send uses the same data type, so EncodeProductData answers it with
                ' EncodeTimeData, built from ProductTime.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData, LorroTix.ProductDataTypes.ProductTime))
                Return

            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProductPolled
                ' The polled and plain event receives differ only in the packet command. Both use
                ' EventsHistoryData, whose range in getAddressBlocks is 0 to 3071.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestPolledStructuredData, LorroTix.ProductDataTypes.EventsHistoryData))
                Return

            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.EventsHistoryData))
                Return

            Case clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct
                ' Program options are read with an EEPROM request. getAddressBlocks picks the
                ' range from the step's TransmissionType, and DecodeProgramDataV10 stores the
                ' reply.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEepromData, LorroTix.ProductDataTypes.ProgramOptionsData))
                Return

            Case clsCustomer.ZenritroCommsFunctions.ReceiveStatusFromProduct
                ' Status uses the events request command but the ProductStatus data type. Its
                ' range is therefore 512 to 601, and DecodeData accepts the reply without storing
                ' anything.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.ProductStatus))
                Return

            Case clsCustomer.ZenritroCommsFunctions.SendDataToProduct
                ' Sending options uses the EEPROM data command. EncodeProductData answers it with
                ' the image from EncodeProgramData.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData, LorroTix.ProductDataTypes.ProgramOptionsData))
                Return

            Case clsCustomer.ZenritroCommsFunctions.RemoteControl
                ' Remote control sends the Output data type. EncodeProductData answers it with
                ' bytCommandData, as last stored by RequestSendStructuredCommand, or Nothing if
                ' none has been stored.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData, LorroTix.ProductDataTypes.Output))
                Return

            Case clsCustomer.ZenritroCommsFunctions.SendKeypadStringToProduct
                ' Two steps run in this order: the keypad string first, then a status request.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.KeypadString, LorroTix.ProductDataTypes.KeypadCommand, 50))
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.ProductStatus, 95))
                Return

            Case clsCustomer.ZenritroCommsFunctions.HangUp
                ' Hang-up carries no data type, so getAddressBlocks returns an empty list for it
                ' and EncodeProductData returns Nothing.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.HangUp, LorroTix.ProductDataTypes.NoDataType, 100))
                Return

            Case Else
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Three event sources share this handler: the container, the events history page and the time
    ''' page. sender is passed on and is used only if the link menu is shown.
    ''' </summary>
    Friend Sub RequestZenritroCommsFunction(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions) Handles MediMinder4GPages.RequestUpDownLoad, MediMinder4GEventsHistory.RequestUpDownLoad, MediMinder4GTime.RequestUpDownLoad

        ' A send made while blnUploadCompleted is False asks for confirmation first, and Cancel
        ' drops the request without building a list. Every other function, and any send after a
        ' completed upload, goes straight through.
        If UDLFunction = clsCustomer.ZenritroCommsFunctions.SendDataToProduct AndAlso
            Not blnUploadCompleted Then
            ' OK is the default button, so pressing Enter in the dialog continues with the send.
            If MessageBox.Show("It is recommended that you RECEIVE current product options first to ensure you don't overwrite critical values." & vbCrLf &
                               "Do you want to continue to SEND options to product?", "Synchronise Options....", MessageBoxButtons.OKCancel,
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                CreateUDLCommsFunctionList(UDLFunction)
                RequestCommsFunctions(sender, UDLFunction)
            End If
            Return
        End If

        ' Every path that reaches RequestCommsFunctions builds the list first. The event raised
        ' there therefore refers to the list just built.
        CreateUDLCommsFunctionList(UDLFunction)
        RequestCommsFunctions(sender, UDLFunction)
    End Sub

    ''' <summary>
    ''' bytCommandData must be stored before the request is raised, because EncodeOutputControl
    ''' returns it when the Output data is asked for. EncodeProductData only returns these bytes
    ''' when DataType is Output. Other types give the options image, the time or Nothing.
    ''' </summary>
    Private Sub RequestSendStructuredCommand(ByVal sender As Object, ByVal DataType As LorroTix.ProductDataTypes, ByVal CommandData As Byte())
        bytCommandData = CommandData
        ' This single-step list replaces whatever CreateUDLCommsFunctionList built before.
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData, DataType))
        ' CommsFunctionList is passed as the function, and the value only matters if the link menu
        ' is shown. The connected path and setCommunicationLink both raise that same value.
        RequestCommsFunctions(sender, clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
    End Sub

    ''' <summary>
    ''' sender and UDLFunction are used only on the menu path, for models other than the two 4G
    ''' ones.
    ''' </summary>
    Friend Sub RequestCommsFunctions(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions)

        ' When already connected, the list just built is used as it is. Otherwise both 4G models
        ' go straight to Direct Connect, and only other models see the link menu.
        If Globals.cCustomer.Connected Then                ' Zenritro comms Link has already been established
            RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)                                    ' set comms function list to CommsFunctionList - uses List created by CreateUDLCommsFunctionList
        Else
            Select Case Globals.cCustomer.ProductModel
                Case LorroTix.ProductModels.ZensavioMediMinder_4G_Medi, LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                    setCommunicationLink("Direct Connect")                '  Direct Connect does not show Menu
                Case Else
                    setCommunicationLinkMenu(sender, UDLFunction)                                 '  shows Menu
            End Select
        End If
    End Sub

    Friend Sub setCommunicationLinkMenu(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions)
        SelectedUDLFunction = UDLFunction
        ' Disposing the previous menu before replacing it keeps at most one link menu alive per
        ' object.
        If CommunicationLinkMenu IsNot Nothing Then CommunicationLinkMenu.Dispose()
        CommunicationLinkMenu = New ContextMenuStrip()
        ' All three items share one click handler, which tells them apart by their Text.
        CommunicationLinkMenu.Items.Add("Fax Defeat Dial", My.Resources.Phone16B, AddressOf CommunicationLinkMenu_Click)
        CommunicationLinkMenu.Items.Add("Cellular Callback", My.Resources.MobilePhone16, AddressOf CommunicationLinkMenu_Click)
        CommunicationLinkMenu.Items.Add("Direct Connect", My.Resources.RS232_16, AddressOf CommunicationLinkMenu_Click)

        ' The menu opens just below the sender's bottom-left corner. The sender must be a Control
        ' or the cast throws.
        Dim Pos As Integer = CType(sender, Control).Height

        ' Show returns at once. The chosen item later reaches setCommunicationLink through
        ' CommunicationLinkMenu_Click. If the menu closes without a choice, nothing is requested.
        CommunicationLinkMenu.Show(CType(sender, Control), New Point(0, Pos))
    End Sub

    Friend Sub CommunicationLinkMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The clicked item's Text picks the link, so the item texts and the Case strings in
        ' setCommunicationLink must match exactly.
        Dim strCommunicationLink As String = CType(sender, ToolStripMenuItem).Text
        ' The cast expects a ToolStripMenuItem, which every item added in setCommunicationLinkMenu
        ' is.
        setCommunicationLink(strCommunicationLink)
    End Sub

    ''' <summary>
    ''' Each case sets all three link fields of the global customer: DirectConnect, DialScheme and
    ''' CallBack. No setting from an earlier choice therefore survives a new choice.
    ''' </summary>
    Friend Sub setCommunicationLink(ByVal strCommunicationLink As String)

        ' A string that matches no Case leaves the link settings unchanged but still raises the
        ' request. "Callback" has no item in the menu and is reached only when a caller passes it
        ' directly.
        Select Case strCommunicationLink
            Case "Fax Defeat Dial"
                ' Only models with both a PSTN line and cellular have AlarmPhoneNumber swapped;
                ' others keep the number they already have.
                If LorroTix.hasPSTNLine(Globals.cCustomer.ProductModel) AndAlso LorroTix.hasCellular(Globals.cCustomer.ProductModel) Then '  Set Cellular and PSTN phone numbers
                    ' For this link, AlarmPhoneNumber takes the customer's PSTN number.
                    Globals.cCustomer.AlarmPhoneNumber = Globals.cCustomer.AlarmPSTNPhoneNumber
                End If
                Globals.cCustomer.DirectConnect = False
                Globals.cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat
                Globals.cCustomer.CallBack = clsCustomer.CallBackTypes.None

            Case "Direct Connect"
                ' Direct connect clears both the dial scheme and the callback type.
                Globals.cCustomer.DirectConnect = True
                Globals.cCustomer.DialScheme = clsCustomer.DialSchemes.None
                Globals.cCustomer.CallBack = clsCustomer.CallBackTypes.None

            Case "Cellular Callback"
                If LorroTix.hasPSTNLine(Globals.cCustomer.ProductModel) AndAlso LorroTix.hasCellular(Globals.cCustomer.ProductModel) Then '  Set Cellular and PSTN phone numbers
                    ' Cellular callback takes the cellular number instead, in the same way the
                    ' fax-defeat case takes the PSTN number.
                    Globals.cCustomer.AlarmPhoneNumber = Globals.cCustomer.AlarmCellularPhoneNumber
                End If
                Globals.cCustomer.DirectConnect = False
                Globals.cCustomer.DialScheme = clsCustomer.DialSchemes.CellularCallback
                Globals.cCustomer.CallBack = clsCustomer.CallBackTypes.Cellular

            Case "Callback"
                Globals.cCustomer.DirectConnect = False
                Globals.cCustomer.DialScheme = clsCustomer.DialSchemes.SingleDial
                Globals.cCustomer.CallBack = clsCustomer.CallBackTypes.Normal
        End Select
        RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)  ' set comms function list to CommsFunctionList - uses List created by CreateUDLCommsFunctionList

    End Sub

    ''' <summary>
    ''' This runs when the container raises RequestDefault.
    ''' </summary>
    Private Sub MediMinderPages_RequestDefault(ByVal sender As Object) Handles MediMinder4GPages.RequestDefault

        Dim SQLList As New List(Of String)
        ' Pages are saved first so that edits on the radio page reach tblMediMinder4GRadio, which
        ' survives the reset. Edits on the other pages are saved and then removed along with the
        ' main row.
        UpdateDatabaseFromPages()
        ' With DefaultOptionsOnly set to True the radio row is kept. Event history is still
        ' deleted, and the main row is replaced by a default insert.
        DeleteProductDetailsSQLStatements(Globals.cCustomer, SQLList, True)
        ' The delete and insert statements share one list, so they go to the database in order in
        ' a single ExecuteSQLStatements call.
        AddProductDetailsSQLStatements(Globals.cCustomer, SQLList, True)
        clsDatabase.ExecuteSQLStatements(SQLList)
        ' The security button default is applied once the new main row exists, because the UPDATE
        ' needs that row.
        SetSecurityButtonsFunction(Globals.cCustomer)
        ' Passing True keeps the radio page from refreshing, since its table was not reset.
        RefreshFormData(True)
    End Sub

    ''' <summary>
    ''' This returns a Byte() for program options, time and output control. It returns Nothing for
    ''' any other data type or when encoding fails.
    ''' </summary>
    Friend Function EncodeProductData(ByVal CustomerProductDetails As clsCustomer, ByVal SendDataType As LorroTix.ProductDataTypes) As Object
        ' The return type is Object, but every branch here yields either a Byte array or Nothing.
        Dim protocolBytes As Object

        If SendDataType = LorroTix.ProductDataTypes.ProgramOptionsData Then
            ' Program options come from the database, not from the pages. Edits on screen are
            ' included only once UpdateDatabaseFromPages has saved them.
            protocolBytes = EncodeProgramData(CustomerProductDetails)

        ElseIf SendDataType = LorroTix.ProductDataTypes.ProductTime Then
            ' Time comes from ProductTime, not from the database.
            protocolBytes = EncodeTimeData(CustomerProductDetails)

        ElseIf SendDataType = LorroTix.ProductDataTypes.Output Then
            protocolBytes = EncodeOutputControl()

        Else
            protocolBytes = Nothing
        End If

        Return protocolBytes
    End Function

    Private Function getProductData(ByVal CustomerProductDetails As clsCustomer, ByVal SendDataType As LorroTix.ProductDataTypes) As Object Implements ILorroTix.getProductData
        Return EncodeProductData(CustomerProductDetails, SendDataType)
    End Function

    ''' <summary>
    ''' This returns the stored array itself, not a copy. It is Nothing if no command has been
    ''' stored yet.
    ''' </summary>
    Private Function EncodeOutputControl() As Byte()
        Return bytCommandData
    End Function

    Private Function EncodeTimeData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' The six bytes run year, month, day, hour, minute, second, the same order
        ' DecodeProductTimeV10 reads.
        Dim Databytes(5) As Byte

        ' The year is sent modulo 100 and decoded as 2000 + byte, so the round trip holds for 2000
        ' to 2099. For example, 2024 goes out as 24.
        Databytes(0) = CByte(ProductTime.Year Mod 100)
        ' Month, day and the time parts are each below 256, so CByte cannot overflow on them. Only
        ' the year needs reducing first.
        Databytes(1) = CByte(ProductTime.Month)
        Databytes(2) = CByte(ProductTime.Day)
        Databytes(3) = CByte(ProductTime.Hour)
        Databytes(4) = CByte(ProductTime.Minute)
        Databytes(5) = CByte(ProductTime.Second)

        If Databytes IsNot Nothing Then
            ' Sending the time also clears the change flags of every product option.
            CheckData.ResetItemsChanged(clsMediMinder4G.ProductOption.NumberOfItems)
        End If

        Return Databytes
    End Function

    ''' <summary>
    ''' Change flags are cleared only when an image was produced, so a failed encode keeps them set.
    ''' </summary>
    Private Function EncodeProgramData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' Perform any Product Database Version check updates here and convert to the current Database Version
        ' You MUST make sure you have the current version of procedure EncodeProgramData()
        Dim Databytes() As Byte = EncodeProgramDataV10(CustomerProductDetails)

        If Databytes IsNot Nothing Then
            CheckData.ResetItemsChanged(clsMediMinder4G.ProductOption.NumberOfItems)
        End If

        Return Databytes
    End Function

    ''' <summary>
    ''' This builds the whole 910-byte image from the two customer tables. Any failed read or any
    ''' exception gives Nothing, so callers get either a full image or none.
    ''' </summary>
    Private Function EncodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim SQL As String

        ' One DataTable object serves both the main query and the radio query.
        Dim MediMinder4GDataTable As New DataTable
        Dim MediMinder4GDataRow As DataRow

        ' AddressOffset is reused for each port number read from the row before it is
        ' range-checked.
        Dim AddressOffset As Integer
        Dim TempSQL As String

        Dim Customer As String = CustomerProductDetails.CustomerID.ToString
        ' This collects the eight rate flags before the single write at &H38C.
        Dim CellularNetworkRate As Byte
        ' PanelDataEndAddress is an upper bound, so this array runs from 0 to &H38D. A new Byte
        ' array starts zeroed, so any address in the send ranges that is not assigned below goes
        ' to the unit as zero.
        Dim ProductData(Me.PanelDataEndAddress(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)) As Byte

        Try

            ' Only this customer's row is selected, with CustomerID concatenated as a number.
            SQL = "SELECT * from tblMediMinder4G WHERE CustomerID = " & Customer

            ' FillDataTable reports success as a Boolean. False skips straight to the Else branch.
            If clsDatabase.FillDataTable(MediMinder4GDataTable, SQL) Then

                ' Only the first row for the customer is read. If the table comes back empty,
                ' Rows(0) throws and the Catch returns Nothing.
                MediMinder4GDataRow = MediMinder4GDataTable.Rows(0)

#Region "Fill Array"

                ' CByte throws on DBNull or on a value outside 0 to 255. Either way the Catch
                ' shows the message and returns Nothing, so a partial image is never returned.
                ProductData(clsMediMinder4G.MemoryMapV10.Input1) = CByte(MediMinder4GDataRow("Input1"))
                ProductData(clsMediMinder4G.MemoryMapV10.Input2) = CByte(MediMinder4GDataRow("Input2"))
                ' Output bytes are copied as stored. getOptionsList offers 0 to disable, 1 to 9
                ' for minutes and 10 for toggle.
                ProductData(clsMediMinder4G.MemoryMapV10.Output1) = CByte(MediMinder4GDataRow("Output1"))
                ProductData(clsMediMinder4G.MemoryMapV10.Output2) = CByte(MediMinder4GDataRow("Output2"))
                ProductData(clsMediMinder4G.MemoryMapV10.Output3) = CByte(MediMinder4GDataRow("Output3"))
                ' OutputRadio is offered as 0 or 1 in getOptionsList.
                ProductData(clsMediMinder4G.MemoryMapV10.OutputRadio) = CByte(MediMinder4GDataRow("OutputRadio"))

                ' Each length here is the distance to the next field in MemoryMapV10. That is 4
                ' bytes for the account number (&H30 to &H34), 30 for each phone number (&H34 to
                ' &H52) and 43 for each server URL (&HAC to &HD7). DecodeProgramDataV10 uses the
                ' same offsets and lengths, and the two must stay in step.
                DataConversion.PlaceAsciiInBuffer(ProductData, &H30, MediMinder4GDataRow("ClientAccountNumber").ToString, 4)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H34, MediMinder4GDataRow("PhoneNumber1").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H52, MediMinder4GDataRow("PhoneNumber2").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H70, MediMinder4GDataRow("PhoneNumber3").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H8E, MediMinder4GDataRow("PhoneNumber4").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProductData, &HAC, MediMinder4GDataRow("Server1URL").ToString, 43)

                ' The port is written as decimal ASCII into its 5-byte slot, and only when it fits
                ' 0 to 65535. Otherwise the slot keeps the zeros the array started with. For
                ' example, 8080 is placed as the text "8080". DecodeProgramDataV10 reads it back
                ' with getNewSQLIntegerAscii over the same 5 bytes.
                AddressOffset = CInt(MediMinder4GDataRow("Server1PortNumber"))
                If AddressOffset >= 0 AndAlso AddressOffset <= 65535 Then

                    DataConversion.PlaceAsciiInBuffer(ProductData, &HD7, AddressOffset.ToString, 5)
                End If

                ' The Server 2 URL starts at &HDC, 48 bytes after Server 1.
                DataConversion.PlaceAsciiInBuffer(ProductData, &HDC, MediMinder4GDataRow("Server2URL").ToString, 43)

                ' The Server 2 port goes to &H107, five bytes before Server3URL at &H10C.
                AddressOffset = CInt(MediMinder4GDataRow("Server2PortNumber"))
                If AddressOffset >= 0 AndAlso AddressOffset <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(ProductData, &H107, AddressOffset.ToString, 5)
                End If

                DataConversion.PlaceAsciiInBuffer(ProductData, &H10C, MediMinder4GDataRow("Server3URL").ToString, 43)
                AddressOffset = CInt(MediMinder4GDataRow("Server3PortNumber"))

                If AddressOffset >= 0 AndAlso AddressOffset <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(ProductData, &H137, AddressOffset.ToString, 5)
                End If

                DataConversion.PlaceAsciiInBuffer(ProductData, &H13C, MediMinder4GDataRow("Server4URL").ToString, 43)
                AddressOffset = CInt(MediMinder4GDataRow("Server4PortNumber"))

                If AddressOffset >= 0 AndAlso AddressOffset <= 65535 Then
                    DataConversion.PlaceAsciiInBuffer(ProductData, &H167, AddressOffset.ToString, 5)
                End If

                ' The APN takes 32 bytes (&H304 to &H323), the network user 48 (&H324 to &H353),
                ' the password 32 (&H354 to &H373) and the 4G band text 16 (&H374 to &H383).
                DataConversion.PlaceAsciiInBuffer(ProductData, &H304, MediMinder4GDataRow("CellularAPN").ToString, 32)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H324, MediMinder4GDataRow("CellularNetworkUser").ToString, 48)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H354, MediMinder4GDataRow("CellularNetworkPassword").ToString, 32)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H374, MediMinder4GDataRow("Cellular4GBand").ToString, 16)

                ' Poll time is the first single-byte cellular setting, at &H384 right after the 4G
                ' band text.
                ProductData(clsMediMinder4G.MemoryMapV10.CellularPollTime) = CByte(MediMinder4GDataRow("CellularPollTime"))
                ProductData(clsMediMinder4G.MemoryMapV10.CellularMode) = CByte(MediMinder4GDataRow("CellularMode"))
                ProductData(clsMediMinder4G.MemoryMapV10.CellularTransmitLevel) = CByte(MediMinder4GDataRow("CellularTransmitLevel"))
                ProductData(clsMediMinder4G.MemoryMapV10.CellularReceiveLevel) = CByte(MediMinder4GDataRow("CellularReceiveLevel"))
                ProductData(clsMediMinder4G.MemoryMapV10.CellularSidetoneGain) = CByte(MediMinder4GDataRow("CellularSidetoneGain"))
                ProductData(clsMediMinder4G.MemoryMapV10.CellularNoiseSuppression) = CByte(MediMinder4GDataRow("CellularNoiseSuppression"))
                ProductData(clsMediMinder4G.MemoryMapV10.CellularEchoCanceller) = CByte(MediMinder4GDataRow("CellularEchoCanceller"))
                ' AMR is offered as 0 or 1 in getOptionsList.
                ProductData(clsMediMinder4G.MemoryMapV10.CellularNetworkAMR) = CByte(MediMinder4GDataRow("CellularNetworkAMR"))

                ' The eight rate columns are packed into one byte, one bit each, from GSM_FR in
                ' bit 0 up to UMTS_AMR_WB in bit 7. For example, with only GSM_FR and AMR_FR set
                ' the byte is &H01 Or &H08 = &H09.
                CellularNetworkRate = 0
                If CBool(MediMinder4GDataRow("CellularNetworkRateGSM_FR")) Then
                    ' The Or yields an Integer, so CByte narrows it back. The value stays within a
                    ' byte because every flag is below &H100. The same applies to the seven Ors
                    ' below.
                    CellularNetworkRate = CByte(CellularNetworkRate Or Bits.Bit0)
                End If
                If CBool(MediMinder4GDataRow("CellularNetworkRateGSM_EFR")) Then
                    CellularNetworkRate = CByte(CellularNetworkRate Or Bits.Bit1)
                End If
                If CBool(MediMinder4GDataRow("CellularNetworkRateGSM_HR")) Then
                    CellularNetworkRate = CByte(CellularNetworkRate Or Bits.Bit2)
                End If
                If CBool(MediMinder4GDataRow("CellularNetworkRateAMR_FR")) Then
                    CellularNetworkRate = CByte(CellularNetworkRate Or Bits.Bit3)
                End If
                If CBool(MediMinder4GDataRow("CellularNetworkRateAMR_HR")) Then
                    CellularNetworkRate = CByte(CellularNetworkRate Or Bits.Bit4)
                End If
                If CBool(MediMinder4GDataRow("CellularNetworkRateGSM_AMR_WB")) Then
                    CellularNetworkRate = CByte(CellularNetworkRate Or Bits.Bit5)
                End If
                If CBool(MediMinder4GDataRow("CellularNetworkRateUMTS_AMR_NB")) Then
                    CellularNetworkRate = CByte(CellularNetworkRate Or Bits.Bit6)
                End If
                If CBool(MediMinder4GDataRow("CellularNetworkRateUMTS_AMR_WB")) Then
                    CellularNetworkRate = CByte(CellularNetworkRate Or Bits.Bit7)
                End If
                ' &H38C is the same address as MemoryMapV10.CellularNetworkRate.
                ' DecodeProgramDataV10 reads the eight bits back at &H38C with bit numbers 0 to 7
                ' in this same order, so the two lists must change together.
                ProductData(&H38C) = CellularNetworkRate
                ' The 3G band index at &H38D is the last byte of the array and of the second send
                ' range.
                ProductData(clsMediMinder4G.MemoryMapV10.Cellular3GBand) = CByte(MediMinder4GDataRow("Cellular3GBand"))

                ' Each of these is copied as one byte at its MemoryMapV10 address.
                ' DecodeProgramDataV10 reads the same addresses as literals, so an address change
                ' must be made in both places.
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesUnitButtonsFunction) = CByte(MediMinder4GDataRow("PreferencesUnitButtonsFunction"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesUnitButtonsChannel) = CByte(MediMinder4GDataRow("PreferencesUnitButtonsChannel"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesExitTime) = CByte(MediMinder4GDataRow("PreferencesExitTime"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesPreAlarmTime) = CByte(MediMinder4GDataRow("PreferencesPreAlarmTime"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesLockout) = CByte(MediMinder4GDataRow("PreferencesLockout"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesSupervision) = CByte(MediMinder4GDataRow("PreferencesSupervision"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesInactivityTimer) = CByte(MediMinder4GDataRow("PreferencesInactivityTimer"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesInactivityRestore) = CByte(MediMinder4GDataRow("PreferencesInactivityRestore"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesQuite) = CByte(MediMinder4GDataRow("PreferencesQuite"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesReport) = CByte(MediMinder4GDataRow("PreferencesReport"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesAnswerCall) = CByte(MediMinder4GDataRow("PreferencesAnswerCall"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesCallbackMainUnit) = CByte(MediMinder4GDataRow("PreferencesCallbackMainUnit"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesCallbackPendant) = CByte(MediMinder4GDataRow("PreferencesCallbackPendant"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesCallbackDetector) = CByte(MediMinder4GDataRow("PreferencesCallbackDetector"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesCallbackInput) = CByte(MediMinder4GDataRow("PreferencesCallbackInput"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesPABXTones) = CByte(MediMinder4GDataRow("PreferencesPABXTones"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesPhoneRings) = CByte(MediMinder4GDataRow("PreferencesPhoneRings"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesCountryDial) = CByte(MediMinder4GDataRow("PreferencesCountryDial"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesRemoteOption) = CByte(MediMinder4GDataRow("PreferencesRemoteOption"))
                ProductData(clsMediMinder4G.MemoryMapV10.PreferencesRemoteUpdate) = CByte(MediMinder4GDataRow("PreferencesRemoteUpdate"))

                ProductData(clsMediMinder4G.MemoryMapV10.SystemLightDim) = CByte(MediMinder4GDataRow("SystemLightDim"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemListenPin) = CByte(MediMinder4GDataRow("SystemListenPin"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemMicrophoneSensitivity) = CByte(MediMinder4GDataRow("SystemMicrophoneSensitivity"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemSpeakerVolume) = CByte(MediMinder4GDataRow("SystemSpeakerVolume"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemLineBalance) = CByte(MediMinder4GDataRow("SystemLineBalance"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemRS232BaudRate) = CByte(MediMinder4GDataRow("SystemRS232BaudRate"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemReportPreTime) = CByte(MediMinder4GDataRow("SystemReportPreTime"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemReportToneTime) = CByte(MediMinder4GDataRow("SystemReportToneTime"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemReportQuiteTime) = CByte(MediMinder4GDataRow("SystemReportQuiteTime"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemReportBetweenTime) = CByte(MediMinder4GDataRow("SystemReportBetweenTime"))
                ProductData(clsMediMinder4G.MemoryMapV10.SystemRadioRepeater) = CByte(MediMinder4GDataRow("SystemRadioRepeater"))

                ' The daylight-saving bytes are written in ordinal, month, day order. Each goes to
                ' its own address, so the order of these lines does not matter.
                ProductData(clsMediMinder4G.MemoryMapV10.DaylightSavingBeginOrdinal) = CByte(MediMinder4GDataRow("DaylightSavingBeginOrdinal"))
                ProductData(clsMediMinder4G.MemoryMapV10.DaylightSavingEndOrdinal) = CByte(MediMinder4GDataRow("DaylightSavingEndOrdinal"))
                ProductData(clsMediMinder4G.MemoryMapV10.DaylightSavingBeginMonth) = CByte(MediMinder4GDataRow("DaylightSavingBeginMonth"))
                ProductData(clsMediMinder4G.MemoryMapV10.DaylightSavingEndMonth) = CByte(MediMinder4GDataRow("DaylightSavingEndMonth"))
                ProductData(clsMediMinder4G.MemoryMapV10.DaylightSavingBeginDay) = CByte(MediMinder4GDataRow("DaylightSavingBeginDay"))
                ProductData(clsMediMinder4G.MemoryMapV10.DaylightSavingEndDay) = CByte(MediMinder4GDataRow("DaylightSavingEndDay"))

                ' Report mode is offered as keys 0 to 8 in getOptionsList.
                ProductData(clsMediMinder4G.MemoryMapV10.ReportMode) = CByte(MediMinder4GDataRow("ReportMode"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportManualTest) = CByte(MediMinder4GDataRow("ReportManualTest"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportRestore) = CByte(MediMinder4GDataRow("ReportRestore"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportOpenClose) = CByte(MediMinder4GDataRow("ReportOpenClose"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportMainsFailDelay) = CByte(MediMinder4GDataRow("ReportMainsFailDelay"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportMainsFailRepeat) = CByte(MediMinder4GDataRow("ReportMainsFailRepeat"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportLowBatteryMainUnit) = CByte(MediMinder4GDataRow("ReportLowBatteryMainUnit"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportLowBatteryDetectors) = CByte(MediMinder4GDataRow("ReportLowBatteryDetectors"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232Tx) = CByte(MediMinder4GDataRow("ReportRS232Tx"))

                ' Only bits 0, 1, 2 and 7 are used here, and bits 3 to 6 are always sent as 0. The
                ' byte starts at 0 and one bit is ORed in per true column. For example, Header and
                ' AsciiFormat set with the rest clear gives &H02 Or &H80 = &H82. The bit numbers
                ' must match the getNewSQLBoolean calls at &H245 in DecodeProgramDataV10.
                ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) = 0
                If CBool(MediMinder4GDataRow("ReportRS232TxZenritroIncludeAddressByte")) Then
                    ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) = CByte(ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) Or Bits.Bit0)
                End If
                If CBool(MediMinder4GDataRow("ReportRS232TxZenritroHeader")) Then
                    ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) = CByte(ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) Or Bits.Bit1)
                End If
                If CBool(MediMinder4GDataRow("ReportRS232TxZenritroIncludeTimeStamp")) Then
                    ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) = CByte(ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) Or Bits.Bit2)
                End If
                If CBool(MediMinder4GDataRow("ReportRS232TxZenritroAsciiFormat")) Then
                    ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) = CByte(ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxZenritro) Or Bits.Bit7)
                End If
                ProductData(clsMediMinder4G.MemoryMapV10.ReportRS232TxPoll) = CByte(MediMinder4GDataRow("ReportRS232TxPoll"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTx) = CByte(MediMinder4GDataRow("ReportSMSTx"))

                ' The SMS byte uses the same layout: AccountByte is bit 0, ZenritroProtocolString bit
                ' 1, TimeStamp bit 2 and Text bit 7. For example, AccountByte and Text set gives
                ' &H81. The decode at &H248 reads the same bit numbers.
                ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) = 0
                If CBool(MediMinder4GDataRow("ReportSMSTxZenritroIncludeAccountByte")) Then
                    ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) = CByte(ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) Or Bits.Bit0)
                End If
                If CBool(MediMinder4GDataRow("ReportSMSTxZenritroIncludeZenritroProtocolString")) Then
                    ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) = CByte(ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) Or Bits.Bit1)
                End If
                If CBool(MediMinder4GDataRow("ReportSMSTxZenritroIncludeTimeStamp")) Then
                    ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) = CByte(ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) Or Bits.Bit2)
                End If
                If CBool(MediMinder4GDataRow("ReportSMSTxZenritroIncludeText")) Then
                    ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) = CByte(ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxZenritro) Or Bits.Bit7)
                End If
                ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSTxPoll) = CByte(MediMinder4GDataRow("ReportSMSTxPoll"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportSMSResponse) = CByte(MediMinder4GDataRow("ReportSMSResponse"))
                ProductData(clsMediMinder4G.MemoryMapV10.ReportCSVIPAuthentication) = CByte(MediMinder4GDataRow("ReportCSVIPAuthentication"))
                ' The snapshot URL fills 48 bytes, &H24C to &H27B.
                DataConversion.PlaceAsciiInBuffer(ProductData, &H24C, MediMinder4GDataRow("ReportCameraSnapShotURL").ToString, 48)

                ' Each melody block starts with a tempo byte, and its tune text begins one byte
                ' later. Blocks are &H20 apart (&H27C, &H29C, &H2BC, &H2DC), and 30 bytes of tune
                ' are written into each.
                DataConversion.PlaceAsciiInBuffer(ProductData, &H27D, MediMinder4GDataRow("MelodyDoorbell1Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H29D, MediMinder4GDataRow("MelodyDoorbell2Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H2BD, MediMinder4GDataRow("MelodyDoorbell3Tune").ToString, 30)
                DataConversion.PlaceAsciiInBuffer(ProductData, &H2DD, MediMinder4GDataRow("MelodyRingTune").ToString, 30)
                ' The tempos are written after the tunes. Each tune starts one byte past its
                ' tempo, so neither write overlaps the other.
                ProductData(clsMediMinder4G.MemoryMapV10.MelodyDoorbell1Tempo) = CByte(MediMinder4GDataRow("MelodyDoorbell1Tempo"))
                ProductData(clsMediMinder4G.MemoryMapV10.MelodyDoorbell2Tempo) = CByte(MediMinder4GDataRow("MelodyDoorbell2Tempo"))
                ProductData(clsMediMinder4G.MemoryMapV10.MelodyDoorbell3Tempo) = CByte(MediMinder4GDataRow("MelodyDoorbell3Tempo"))
                ProductData(clsMediMinder4G.MemoryMapV10.MelodyRingTempo) = CByte(MediMinder4GDataRow("MelodyRingTempo"))

                ' Call 1 reads database columns without the "1" (TimersSystemCallDay,
                ' TimersSystemCallHour, TimersSystemCallMinute), while calls 2 to 4 carry their
                ' number. DecodeProgramDataV10 writes the same column names.
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall1Day) = CByte(MediMinder4GDataRow("TimersSystemCallDay"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall1Hour) = CByte(MediMinder4GDataRow("TimersSystemCallHour"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall1Minute) = CByte(MediMinder4GDataRow("TimersSystemCallMinute"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall2Day) = CByte(MediMinder4GDataRow("TimersSystemCall2Day"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall2Hour) = CByte(MediMinder4GDataRow("TimersSystemCall2Hour"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall2Minute) = CByte(MediMinder4GDataRow("TimersSystemCall2Minute"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall3Day) = CByte(MediMinder4GDataRow("TimersSystemCall3Day"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall3Hour) = CByte(MediMinder4GDataRow("TimersSystemCall3Hour"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall3Minute) = CByte(MediMinder4GDataRow("TimersSystemCall3Minute"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall4Day) = CByte(MediMinder4GDataRow("TimersSystemCall4Day"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall4Hour) = CByte(MediMinder4GDataRow("TimersSystemCall4Hour"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCall4Minute) = CByte(MediMinder4GDataRow("TimersSystemCall4Minute"))
                ' The test call and the overdue timer each use day, hour and minute bytes in the
                ' same pattern as the scheduled calls.
                ProductData(clsMediMinder4G.MemoryMapV10.TimersTestCallDay) = CByte(MediMinder4GDataRow("TimersTestCallDay"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersTestCallHour) = CByte(MediMinder4GDataRow("TimersTestCallHour"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersTestCallMinute) = CByte(MediMinder4GDataRow("TimersTestCallMinute"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersOverdueDay) = CByte(MediMinder4GDataRow("TimersOverdueDay"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersOverdueHour) = CByte(MediMinder4GDataRow("TimersOverdueHour"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersOverdueMinute) = CByte(MediMinder4GDataRow("TimersOverdueMinute"))
                ' Repeat, away mode and interval are written in a different order from their
                ' addresses. Each goes to its own byte, so the order does not matter.
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCallRepeat) = CByte(MediMinder4GDataRow("TimersSystemCallRepeat"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCallAwayMode) = CByte(MediMinder4GDataRow("TimersSystemCallAwayMode"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSystemCallInterval) = CByte(MediMinder4GDataRow("TimersSystemCallInterval"))
                ' Network clock is offered as 0, 1 or 2 in getOptionsList.
                ProductData(clsMediMinder4G.MemoryMapV10.TimersNetworkClock) = CByte(MediMinder4GDataRow("TimersNetworkClock"))
                ' Sunrise and sunset hours are offered as 0 to 24 in getOptionsList.
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSunriseHour) = CByte(MediMinder4GDataRow("TimersSunriseHour"))
                ProductData(clsMediMinder4G.MemoryMapV10.TimersSunsetHour) = CByte(MediMinder4GDataRow("TimersSunsetHour"))

#End Region

            Else
                ' A failed read of either table returns Nothing instead of a partial image.
                Return Nothing
            End If

            ' The radio query runs only after the main table has filled the array, since a failed
            ' main read has already returned.
            SQL = "SELECT * from tblMediMinder4GRadio WHERE CustomerID = " & Customer

            If clsDatabase.FillDataTable(MediMinder4GDataTable, SQL) Then

                ' If the fill succeeds with no rows, Rows(0) throws here and the method ends in
                ' the Catch.
                MediMinder4GDataRow = MediMinder4GDataTable.Rows(0)

#Region "Fill Array"

                ' Place Radio
                Dim Radio As Integer
                ' Each ID takes 4 bytes, so slot Radio + 1 starts at RadioKey1IDCode + Radio * 4.
                ' For Radio = 2 that is &H16C + 8 = &H174, which is RadioKey3IDCode. Option bytes
                ' take one byte per slot. Type bytes are not filled here, in step with the send
                ' ranges that skip them.
                For Radio = 0 To 7
                    ' The column names are built from the slot. Radio = 0 gives RadioKey1IDCode
                    ' and Radio = 7 gives RadioKey8IDCode.
                    TempSQL = "RadioKey" & (Radio + 1).ToString & "IDCode"
                    ' IDs shorter than eight hex digits are padded on the right with "0", so
                    ' "1A2B" is placed as the four bytes 1A 2B 00 00. The padding goes at the end,
                    ' not the start.
                    DataConversion.PlaceHexStringInMessage(ProductData, clsMediMinder4G.MemoryMapV10.RadioKey1IDCode + (Radio * 4), CStr(MediMinder4GDataRow(TempSQL)).PadRight(8, "0"c), 4)
                    TempSQL = "RadioDetector" & (Radio + 1).ToString & "IDCode"
                    ' Detector IDs follow the same pattern from &H18C. Radio = 0 writes at &H18C
                    ' and Radio = 7 at &H18C + 28 = &H1A8.
                    DataConversion.PlaceHexStringInMessage(ProductData, clsMediMinder4G.MemoryMapV10.RadioDetector1IDCode + (Radio * 4), CStr(MediMinder4GDataRow(TempSQL)).PadRight(8, "0"c), 4)
                    TempSQL = "RadioKey" & (Radio + 1).ToString & "Option"
                    ' For Radio = 2 this writes &H1BC + 2 = &H1BE, the address of RadioKey3Option.
                    ProductData(clsMediMinder4G.MemoryMapV10.RadioKey1Option + Radio) = CByte(MediMinder4GDataRow(TempSQL))
                    TempSQL = "RadioDetector" & (Radio + 1).ToString & "Option"
                    ' CByte throws on a DBNull or out-of-range option, which again ends in the
                    ' Catch.
                    ProductData(clsMediMinder4G.MemoryMapV10.RadioDetector1Option + Radio) = CByte(MediMinder4GDataRow(TempSQL))
                Next

#End Region

            Else
                Return Nothing
            End If

            ' The image is returned only after both tables have been read without error.
            Return ProductData

        Catch ex As Exception
            ' The message shows only the exception text, and the caller receives Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' The shape of Data depends on the type. ProductTime arrives as a List(Of Byte()) of which
    ''' only the first array is used. ProgramOptionsData is a Byte() image, and EventsHistoryData is
    ''' a Byte() holding XML text. ProductStatus is accepted and ignored.
    ''' </summary>
    Friend Sub DecodeData(ByVal CustomerProductDetails As clsCustomer, ByVal ProductDataType As LorroTix.ProductDataTypes, ByVal Data As Object)
        ' DecodeData is reached through UpdateProductData, the interface entry, and routes each
        ' data type to its decoder.
        Select Case ProductDataType
            Case LorroTix.ProductDataTypes.ProductTime
                ' A Data value of another shape makes one of the casts throw InvalidCastException,
                ' which is not caught here.
                DecodeProductTimeV10(CustomerProductDetails, CType(CType(Data, List(Of Byte())).Item(0), Byte()))

            Case LorroTix.ProductDataTypes.ProgramOptionsData
                ' Perform any Product Database Version check updates here and convert to the current Database Version
                ' You MUST make sure you have the current version of procedure DecodeProgramData()
                DecodeProgramDataV10(CustomerProductDetails, CType(Data, Byte()))

            Case LorroTix.ProductDataTypes.EventsHistoryData
                ' Encoding.Default on .NET Framework is the system ANSI code page, so the XML text
                ' is read in that code page.
                Dim strXML As String = System.Text.Encoding.Default.GetString(CType(Data, Byte()))
                Dim XMLEventData As XmlDocument = New XmlDocument
                ' LoadXml throws XmlException on malformed text, and this method does not catch
                ' it.
                XMLEventData.LoadXml(strXML)

                ' GetElementsByTagName finds EventHistory elements at any depth, in document
                ' order. Record numbers therefore follow the order in the text.
                Dim EventHistorySequence As XmlNodeList = XMLEventData.GetElementsByTagName("EventHistory")

                ' With no EventHistory elements the method returns before AddEventHistoryXMLData
                ' runs. The stored history is therefore left as it was, not cleared.
                If EventHistorySequence.Count = 0 Then
                    Exit Sub
                End If

                ' The counter numbers records from 1 in the order they are inserted.
                Dim EventHistoryIndex As Integer = 0

                ' Each element is inserted as soon as it is parsed, so an exception part way
                ' through leaves the records before it in the table.
                For Each Element As XmlNode In EventHistorySequence

                    ' Every node in the list already has the name EventHistory, so this Case
                    ' always matches.
                    Select Case Element.Name

                        Case "EventHistory"
                            ' Each element's text is expected as "<code> -> <date> <time> <text>".
                            ' The second part is split into at most three pieces, so spaces inside
                            ' the event text survive. For example, "A1 -> 12/03/24 08:15 Help
                            ' pressed" gives code "A1", date-time "12/03/24 08:15" and text "Help
                            ' pressed". An element without " -> ", or with fewer than three pieces
                            ' after it, throws IndexOutOfRangeException, which this method does
                            ' not catch.
                            Dim EventHistoryData As String() = Split(Element.InnerText, " -> ", -1, CompareMethod.Text)
                            ' Split with limit -1 returns every piece. Any text after a second "
                            ' -> " in the element is therefore ignored, because only pieces 0 and
                            ' 1 are used.
                            Dim EventHistoryDateTimeEvent As String() = Split(EventHistoryData(1), " ", 3)
                            ' Numbering starts at 1. Record 1 is what makes AddEventHistoryXMLData
                            ' delete the old history.
                            EventHistoryIndex += 1
                            ' The stored date-time is the date and time pieces rejoined with one
                            ' space. It is passed on as text and is never parsed into a Date.
                            AddEventHistoryXMLData(CustomerProductDetails, EventHistoryIndex, EventHistoryDateTimeEvent(0) & " " & EventHistoryDateTimeEvent(1), EventHistoryData(0), EventHistoryDateTimeEvent(2))
                    End Select
                Next

            Case LorroTix.ProductDataTypes.ProductStatus
        End Select
    End Sub

    ''' <summary>
    ''' This is the interface entry for received data. All decoding happens in DecodeData.
    ''' </summary>
    Private Sub UpdateProductData(ByVal CustomerProductDetails As clsCustomer, ByVal ProductDataType As LorroTix.ProductDataTypes, ByVal Data As Object) Implements ILorroTix.UpdateProductData
        DecodeData(CustomerProductDetails, ProductDataType, Data)
    End Sub

    ''' <summary>
    ''' The method only sets ProductTime. Nothing is written to the database here.
    ''' </summary>
    Public Sub DecodeProductTimeV10(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        ' The unit sends a two-digit year, read here as 2000 + byte, so years 2000 to 2255 can be
        ' decoded. A month outside 1 to 12 becomes January, and the day is clamped into that
        ' month. An hour above 23, or a minute or second above 59, becomes 0. For example, bytes 24, 2, 30 give 30
        ' February 2024, which is clamped to the 29th because 2024 is a leap year.
        Dim Year As Integer = ProductData(0) + 2000
        ' A buffer shorter than six bytes makes one of these reads throw IndexOutOfRangeException.
        Dim Month As Integer = ProductData(1)
        Dim Day As Integer = ProductData(2)
        Dim Hour As Integer = ProductData(3)
        Dim Minute As Integer = ProductData(4)
        Dim Second As Integer = ProductData(5)

        ' The month is fixed first because Date.DaysInMonth below throws for a month outside 1 to
        ' 12.
        If Month < 1 OrElse Month > 12 Then
            Month = 1
        End If

        ' The decoded year is used, so February gets 29 days in leap years.
        Dim DaysInMonth As Integer = Date.DaysInMonth(Year, Month)

        ' A day of 0 becomes 1. For example, bytes 24, 2, 0 give 1 February 2024.
        If Day < 1 Then
            Day = 1
        End If

        ' For example, bytes 23, 4, 31 give 30 April 2023, because April has 30 days.
        If Day > DaysInMonth Then
            Day = DaysInMonth
        End If
        ' The time parts are only clamped from above. Read from bytes, they cannot be negative.
        If Hour > 23 Then Hour = 0
        If Minute > 59 Then Minute = 0
        If Second > 59 Then Second = 0

        ' Every argument is now in range, so the Date constructor does not throw.
        ProductTime = New Date(Year, Month, Day, Hour, Minute, Second)
    End Sub

    ''' <summary>
    ''' The method builds SET fragments from the received image and the stored row, forming two
    ''' UPDATE statements for the main table and one for the radio table. All three are executed
    ''' together at the end.
    ''' </summary>
    Private Sub DecodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim SQL As String
        Dim TempSQL As String
        ' The same DataTable is filled twice, once for each table.
        Dim ProductDataTable As New DataTable
        Dim ProductDataRow As DataRow
        Dim ProductHexCode As String
        Dim SQLList As New List(Of String)
        Dim Customer As String
        ' Developer and NonDeveloper hold the two table names used to build the statements.
        Dim Developer As String
        Dim NonDeveloper As String
        ' Any missing row or failed execute sets this flag. It only decides whether the final
        ' message is shown.
        Dim ResetDatabase As Boolean
        ' The encoder is bound to this image. Its getNewSQL calls below therefore need only the
        ' column, the address, a length or bit number, the tracking index and the stored row.
        Dim SQLEncoder As New SLSQLEncoder(ProductData)

        ' Change flags for every ProductOption item are cleared before any field is compared
        ' below.
        CheckData.ResetItemsChanged(clsMediMinder4G.ProductOption.NumberOfItems)

        Customer = CustomerProductDetails.CustomerID.ToString

        Try

            Developer = "tblMediMinder4G"
            SQL = "SELECT * from " & Developer & " WHERE CustomerID = " & Customer
            If clsDatabase.FillDataTable(ProductDataTable, SQL) Then
                ' If the fill succeeds with no rows, Rows(0) throws. The method then ends in the
                ' Catch before anything is executed.
                ProductDataRow = ProductDataTable.Rows(0)

                ' Every fragment appended to this statement ends in ", ". The trailing one is cut
                ' off before the WHERE clause is added.
                SQL = "UPDATE " & Developer & " SET "
                SQL &= SQLEncoder.getNewSQLByte("Input1", &H1CC, clsMediMinder4G.ProductOption.Input1, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("Input2", &H1CD, clsMediMinder4G.ProductOption.Input2, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("Output1", &H1D4, clsMediMinder4G.ProductOption.Output1, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("Output2", &H1D5, clsMediMinder4G.ProductOption.Output2, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("Output3", &H1D6, clsMediMinder4G.ProductOption.Output3, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("OutputRadio", &H1D7, clsMediMinder4G.ProductOption.OutputRadio, ProductDataRow) 'A52 Sep2014
                ' The account number is read from the same 4 bytes at &H30 that the encode fills.
                SQL &= SQLEncoder.getNewSQLString("ClientAccountNumber", &H30, 4, clsMediMinder4G.ProductOption.ClientAccountNumber, ProductDataRow)
                ' Phone numbers are built inline with getAsciiPhoneNoString rather than through
                ' SQLEncoder. Apostrophes are doubled so the value stays a single SQL literal, and
                ' each fragment ends in ", " like the others.
                SQL &= "PhoneNumber1 = '" & Replace(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, &H34, 30), CStr(ProductDataRow("PhoneNumber1")), clsMediMinder4G.ProductOption.PhoneNumber1), "'", "''") & "', "
                ' CheckString is given the decoded number, the stored value and the tracking
                ' index. Its result is what goes into the statement.
                SQL &= "PhoneNumber2 = '" & Replace(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, &H52, 30), CStr(ProductDataRow("PhoneNumber2")), clsMediMinder4G.ProductOption.PhoneNumber2), "'", "''") & "', "
                SQL &= "PhoneNumber3 = '" & Replace(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, &H70, 30), CStr(ProductDataRow("PhoneNumber3")), clsMediMinder4G.ProductOption.PhoneNumber3), "'", "''") & "', "
                SQL &= "PhoneNumber4 = '" & Replace(CheckData.CheckString(DataConversion.getAsciiPhoneNoString(ProductData, &H8E, 30), CStr(ProductDataRow("PhoneNumber4")), clsMediMinder4G.ProductOption.PhoneNumber4), "'", "''") & "', "
                SQL &= SQLEncoder.getNewSQLString("Server1URL", &HAC, 43, clsMediMinder4G.ProductOption.Server1URL, ProductDataRow)
                ' The port is read back as an integer from its 5 ASCII bytes at &HD7.
                SQL &= SQLEncoder.getNewSQLIntegerAscii("Server1PortNumber", &HD7, 5, clsMediMinder4G.ProductOption.Server1PortNumber, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("Server2URL", &HDC, 43, clsMediMinder4G.ProductOption.Server2URL, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLIntegerAscii("Server2PortNumber", &H107, 5, clsMediMinder4G.ProductOption.Server2PortNumber, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("Server3URL", &H10C, 43, clsMediMinder4G.ProductOption.Server3URL, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLIntegerAscii("Server3PortNumber", &H137, 5, clsMediMinder4G.ProductOption.Server3PortNumber, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("Server4URL", &H13C, 43, clsMediMinder4G.ProductOption.Server4URL, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLIntegerAscii("Server4PortNumber", &H167, 5, clsMediMinder4G.ProductOption.Server4PortNumber, ProductDataRow)
                ' The cellular text fields are read with the same lengths the encode writes: 32,
                ' 48, 32 and 16.
                SQL &= SQLEncoder.getNewSQLString("CellularAPN", &H304, 32, clsMediMinder4G.ProductOption.CellularAPN, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("CellularNetworkUser", &H324, 48, clsMediMinder4G.ProductOption.CellularNetworkUser, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("CellularNetworkPassword", &H354, 32, clsMediMinder4G.ProductOption.CellularNetworkPassword, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("Cellular4GBand", &H374, 16, clsMediMinder4G.ProductOption.Cellular4GBand, ProductDataRow)       ' v39
                SQL &= SQLEncoder.getNewSQLByte("CellularPollTime", &H384, clsMediMinder4G.ProductOption.CellularPollTime, ProductDataRow) 'v39
                SQL &= SQLEncoder.getNewSQLByte("CellularMode", &H385, clsMediMinder4G.ProductOption.CellularMode, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("CellularTransmitLevel", &H386, clsMediMinder4G.ProductOption.CellularTransmitLevel, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("CellularReceiveLevel", &H387, clsMediMinder4G.ProductOption.CellularReceiveLevel, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("CellularSidetoneGain", &H388, clsMediMinder4G.ProductOption.CellularSidetoneGain, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("CellularNoiseSuppression", &H389, clsMediMinder4G.ProductOption.CellularNoiseSuppression, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("CellularEchoCanceller", &H38A, clsMediMinder4G.ProductOption.CellularEchoCanceller, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("CellularNetworkAMR", &H38B, clsMediMinder4G.ProductOption.CellularNetworkAMR, ProductDataRow)
                ' The eight booleans are read from bits 0 to 7 of the single byte at &H38C,
                ' reversing the packing in EncodeProgramDataV10.
                SQL &= SQLEncoder.getNewSQLBoolean("CellularNetworkRateGSM_FR", &H38C, 0, clsMediMinder4G.ProductOption.CellularNetworkRateGSM_FR, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("CellularNetworkRateGSM_EFR", &H38C, 1, clsMediMinder4G.ProductOption.CellularNetworkRateGSM_EFR, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("CellularNetworkRateGSM_HR", &H38C, 2, clsMediMinder4G.ProductOption.CellularNetworkRateGSM_HR, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("CellularNetworkRateAMR_FR", &H38C, 3, clsMediMinder4G.ProductOption.CellularNetworkRateAMR_FR, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("CellularNetworkRateAMR_HR", &H38C, 4, clsMediMinder4G.ProductOption.CellularNetworkRateAMR_HR, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("CellularNetworkRateGSM_AMR_WB", &H38C, 5, clsMediMinder4G.ProductOption.CellularNetworkRateGSM_AMR_WB, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_NB", &H38C, 6, clsMediMinder4G.ProductOption.CellularNetworkRateUMTS_AMR_NB, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("CellularNetworkRateUMTS_AMR_WB", &H38C, 7, clsMediMinder4G.ProductOption.CellularNetworkRateUMTS_AMR_WB, ProductDataRow)
                ' &H38D is FinalAddress, the last byte the receive range covers.
                SQL &= SQLEncoder.getNewSQLByte("Cellular3GBand", &H38D, clsMediMinder4G.ProductOption.Cellular3GBand, ProductDataRow)       ' v42
                ' The unit-button byte is stored as received, so a _4G_Security record keeps
                ' whatever option value the unit holds.
                SQL &= SQLEncoder.getNewSQLByte("PreferencesUnitButtonsFunction", &H1DC, clsMediMinder4G.ProductOption.PreferencesUnitButtonsFunction, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesUnitButtonsChannel", &H1DD, clsMediMinder4G.ProductOption.PreferencesUnitButtonsChannel, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesExitTime", &H1DE, clsMediMinder4G.ProductOption.PreferencesExitTime, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesPreAlarmTime", &H1DF, clsMediMinder4G.ProductOption.PreferencesPreAlarmTime, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesLockout", &H1E0, clsMediMinder4G.ProductOption.PreferencesLockout, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesSupervision", &H1E1, clsMediMinder4G.ProductOption.PreferencesSupervision, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesInactivityTimer", &H1E2, clsMediMinder4G.ProductOption.PreferencesInactivityTimer, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesInactivityRestore", &H1E3, clsMediMinder4G.ProductOption.PreferencesInactivityRestore, ProductDataRow)
                ' The database column is PreferencesQuite while the change-tracking item is
                ' ProductOption.PreferencesQuiet.
                SQL &= SQLEncoder.getNewSQLByte("PreferencesQuite", &H1E4, clsMediMinder4G.ProductOption.PreferencesQuiet, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesReport", &H1E5, clsMediMinder4G.ProductOption.PreferencesReport, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesAnswerCall", &H1E6, clsMediMinder4G.ProductOption.PreferencesAnswerCall, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesCallbackMainUnit", &H1E7, clsMediMinder4G.ProductOption.PreferencesCallbackMainUnit, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesCallbackPendant", &H1E8, clsMediMinder4G.ProductOption.PreferencesCallbackPendant, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesCallbackDetector", &H1E9, clsMediMinder4G.ProductOption.PreferencesCallbackDetector, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesCallbackInput", &H1EA, clsMediMinder4G.ProductOption.PreferencesCallbackInput, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesPABXTones", &H1EB, clsMediMinder4G.ProductOption.PreferencesPABXTones, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesPhoneRings", &H1EC, clsMediMinder4G.ProductOption.PreferencesPhoneRings, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesCountryDial", &H1ED, clsMediMinder4G.ProductOption.PreferencesCountryDial, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesRemoteOption", &H1EE, clsMediMinder4G.ProductOption.PreferencesRemoteOption, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("PreferencesRemoteUpdate", &H1EF, clsMediMinder4G.ProductOption.PreferencesRemoteUpdate, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemLightDim", &H1FC, clsMediMinder4G.ProductOption.SystemLightDim, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemListenPin", &H1FD, clsMediMinder4G.ProductOption.SystemListenPin, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemMicrophoneSensitivity", &H1FE, clsMediMinder4G.ProductOption.SystemMicrophoneSensitivity, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemSpeakerVolume", &H1FF, clsMediMinder4G.ProductOption.SystemSpeakerVolume, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemLineBalance", &H200, clsMediMinder4G.ProductOption.SystemLineBalance, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemRS232BaudRate", &H201, clsMediMinder4G.ProductOption.SystemRS232BaudRate, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemReportPreTime", &H202, clsMediMinder4G.ProductOption.SystemReportPreTime, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemReportToneTime", &H203, clsMediMinder4G.ProductOption.SystemReportToneTime, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemReportQuiteTime", &H204, clsMediMinder4G.ProductOption.SystemReportQuiteTime, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemReportBetweenTime", &H205, clsMediMinder4G.ProductOption.SystemReportBetweenTime, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("SystemRadioRepeater", &H206, clsMediMinder4G.ProductOption.SystemRadioRepeater, ProductDataRow)
                ' The daylight-saving bytes are read in ordinal, month, day order, each from its
                ' own literal address.
                SQL &= SQLEncoder.getNewSQLByte("DaylightSavingBeginOrdinal", &H2FC, clsMediMinder4G.ProductOption.DaylightSavingBeginOrdinal, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("DaylightSavingEndOrdinal", &H2FF, clsMediMinder4G.ProductOption.DaylightSavingEndOrdinal, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("DaylightSavingBeginMonth", &H2FE, clsMediMinder4G.ProductOption.DaylightSavingBeginMonth, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("DaylightSavingEndMonth", &H301, clsMediMinder4G.ProductOption.DaylightSavingEndMonth, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("DaylightSavingBeginDay", &H2FD, clsMediMinder4G.ProductOption.DaylightSavingBeginDay, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("DaylightSavingEndDay", &H300, clsMediMinder4G.ProductOption.DaylightSavingEndDay, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportMode", &H23C, clsMediMinder4G.ProductOption.ReportMode, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportManualTest", &H23D, clsMediMinder4G.ProductOption.ReportManualTest, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportRestore", &H23E, clsMediMinder4G.ProductOption.ReportRestore, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportOpenClose", &H23F, clsMediMinder4G.ProductOption.ReportOpenClose, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportMainsFailDelay", &H240, clsMediMinder4G.ProductOption.ReportMainsFailDelay, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportMainsFailRepeat", &H241, clsMediMinder4G.ProductOption.ReportMainsFailRepeat, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportLowBatteryMainUnit", &H242, clsMediMinder4G.ProductOption.ReportLowBatteryMainUnit, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportLowBatteryDetectors", &H243, clsMediMinder4G.ProductOption.ReportLowBatteryDetectors, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportRS232Tx", &H244, clsMediMinder4G.ProductOption.ReportRS232Tx, ProductDataRow)
                ' Only bits 0, 1, 2 and 7 of &H245 are read, matching the bits the encode sets.
                SQL &= SQLEncoder.getNewSQLBoolean("ReportRS232TxZenritroIncludeAddressByte", &H245, 0, clsMediMinder4G.ProductOption.ReportRS232TxZenritroIncludeAddressByte, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("ReportRS232TxZenritroHeader", &H245, 1, clsMediMinder4G.ProductOption.ReportRS232TxZenritroHeader, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("ReportRS232TxZenritroIncludeTimeStamp", &H245, 2, clsMediMinder4G.ProductOption.ReportRS232TxZenritroIncludeTimeStamp, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("ReportRS232TxZenritroAsciiFormat", &H245, 7, clsMediMinder4G.ProductOption.ReportRS232TxZenritroAsciiFormat, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportRS232TxPoll", &H246, clsMediMinder4G.ProductOption.ReportRS232TxPoll, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportSMSTx", &H247, clsMediMinder4G.ProductOption.ReportSMSTx, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeAccountByte", &H248, 0, clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeAccountByte, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeZenritroProtocolString", &H248, 1, clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeZenritroProtocolString, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeTimeStamp", &H248, 2, clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeTimeStamp, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLBoolean("ReportSMSTxZenritroIncludeText", &H248, 7, clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeText, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportSMSTxPoll", &H249, clsMediMinder4G.ProductOption.ReportSMSTxPoll, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportSMSResponse", &H24A, clsMediMinder4G.ProductOption.ReportSMSResponse, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("ReportCSVIPAuthentication", &H24B, clsMediMinder4G.ProductOption.ReportCSVIPAuthentication, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("ReportCameraSnapShotURL", &H24C, 48, clsMediMinder4G.ProductOption.ReportCameraSnapShotURL, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("MelodyDoorbell1Tune", &H27D, 30, clsMediMinder4G.ProductOption.MelodyDoorbell1Tune, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("MelodyDoorbell2Tune", &H29D, 30, clsMediMinder4G.ProductOption.MelodyDoorbell2Tune, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("MelodyDoorbell3Tune", &H2BD, 30, clsMediMinder4G.ProductOption.MelodyDoorbell3Tune, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLString("MelodyRingTune", &H2DD, 30, clsMediMinder4G.ProductOption.MelodyRingTune, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("MelodyDoorbell1Tempo", &H27C, clsMediMinder4G.ProductOption.MelodyDoorbell1Tempo, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("MelodyDoorbell2Tempo", &H29C, clsMediMinder4G.ProductOption.MelodyDoorbell2Tempo, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("MelodyDoorbell3Tempo", &H2BC, clsMediMinder4G.ProductOption.MelodyDoorbell3Tempo, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("MelodyRingTempo", &H2DC, clsMediMinder4G.ProductOption.MelodyRingTempo, ProductDataRow)
                ' This drops the final ", " left by the last fragment. A fragment added without
                ' that ending would lose its own last two characters instead.
                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & Customer
                ' The first statement carries every main-table field except the timers.
                SQLList.Add(SQL)

                ' A second UPDATE on the same row carries the timer fields. Both statements are
                ' executed together by the single ExecuteSQLUpdateStatement call below.
                SQL = "UPDATE " & Developer & " SET "
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCallDay", &H21C, clsMediMinder4G.ProductOption.TimersSystemCall1Day, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCallHour", &H21D, clsMediMinder4G.ProductOption.TimersSystemCall1Hour, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCallMinute", &H21E, clsMediMinder4G.ProductOption.TimersSystemCall1Minute, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall2Day", &H21F, clsMediMinder4G.ProductOption.TimersSystemCall2Day, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall2Hour", &H220, clsMediMinder4G.ProductOption.TimersSystemCall2Hour, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall2Minute", &H221, clsMediMinder4G.ProductOption.TimersSystemCall2Minute, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall3Day", &H222, clsMediMinder4G.ProductOption.TimersSystemCall3Day, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall3Hour", &H223, clsMediMinder4G.ProductOption.TimersSystemCall3Hour, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall3Minute", &H224, clsMediMinder4G.ProductOption.TimersSystemCall3Minute, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall4Day", &H225, clsMediMinder4G.ProductOption.TimersSystemCall4Day, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall4Hour", &H226, clsMediMinder4G.ProductOption.TimersSystemCall4Hour, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCall4Minute", &H227, clsMediMinder4G.ProductOption.TimersSystemCall4Minute, ProductDataRow)
                ' The test call and overdue timer bytes are read from &H22B to &H230.
                SQL &= SQLEncoder.getNewSQLByte("TimersTestCallDay", &H22B, clsMediMinder4G.ProductOption.TimersTestCallDay, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersTestCallHour", &H22C, clsMediMinder4G.ProductOption.TimersTestCallHour, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersTestCallMinute", &H22D, clsMediMinder4G.ProductOption.TimersTestCallMinute, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersOverdueDay", &H22E, clsMediMinder4G.ProductOption.TimersOverdueDay, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersOverdueHour", &H22F, clsMediMinder4G.ProductOption.TimersOverdueHour, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersOverdueMinute", &H230, clsMediMinder4G.ProductOption.TimersOverdueMinute, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCallRepeat", &H228, clsMediMinder4G.ProductOption.TimersSystemCallRepeat, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCallInterval", &H229, clsMediMinder4G.ProductOption.TimersSystemCallInterval, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSystemCallAwayMode", &H22A, clsMediMinder4G.ProductOption.TimersSystemCallAwayMode, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersNetworkClock", &H231, clsMediMinder4G.ProductOption.TimersNetworkClock, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSunriseHour", &H232, clsMediMinder4G.ProductOption.TimersSunriseHour, ProductDataRow)
                SQL &= SQLEncoder.getNewSQLByte("TimersSunsetHour", &H233, clsMediMinder4G.ProductOption.TimersSunsetHour, ProductDataRow)
                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & Customer
                ' The timer statement is queued after the main one, so the two run in that order.
                SQLList.Add(SQL)
            Else
                ' A missing main-table row is only recorded here. The radio table is still read,
                ' and any statements already built are still executed.
                ResetDatabase = True
            End If

            NonDeveloper = "tblMediMinder4GRadio"
            SQL = "SELECT * from " & NonDeveloper & " WHERE CustomerID = " & Customer
            ' The radio table is read even when the main read failed, so radio data can still be
            ' saved on its own.
            If clsDatabase.FillDataTable(ProductDataTable, SQL) Then
                ' As with the main table, a filled table with no rows throws here.
                ProductDataRow = ProductDataTable.Rows(0)

                ' Update Radio
                SQL = "UPDATE " & NonDeveloper & " SET "
                ' Radio runs from 1 to 8 here but from 0 to 7 in EncodeProgramDataV10, so every
                ' address and ProductOption index here subtracts 1. The ProductOption arithmetic,
                ' RadioKey1IDCode + (Radio - 1) and the same form for Type and Option, only works
                ' while each group of eight members stays consecutive in that enum.
                For Radio As Integer = 1 To 8
                    ' For Radio = 3 the column name is RadioKey3IDCode.
                    TempSQL = "RadioKey" & Radio & "IDCode"
                    ' The ID is read from &H16C + (Radio - 1) * 4. For Radio = 3 that is &H174.
                    ProductHexCode = DataConversion.getHexString(ProductData, &H16C + ((Radio - 1) * 4), 4)
                    ' An ID read as eight zeros is stored as a blank string rather than as
                    ' "00000000".
                    If ProductHexCode = "00000000" Then
                        ProductHexCode = ""
                    End If
                    ' The apostrophes around the ID are added here because no helper builds this
                    ' fragment.
                    SQL &= TempSQL & " = '" & CheckData.CheckString(ProductHexCode, CStr(ProductDataRow(TempSQL)), clsMediMinder4G.ProductOption.RadioKey1IDCode + (Radio - 1)) & "', "
                    TempSQL = "RadioDetector" & Radio & "IDCode"
                    ' For Radio = 8 the detector ID is read from &H18C + 28 = &H1A8.
                    ProductHexCode = DataConversion.getHexString(ProductData, &H18C + ((Radio - 1) * 4), 4)
                    If ProductHexCode = "00000000" Then
                        ProductHexCode = ""
                    End If
                    SQL &= TempSQL & " = '" & CheckData.CheckString(ProductHexCode, CStr(ProductDataRow(TempSQL)), clsMediMinder4G.ProductOption.RadioDetector1IDCode + (Radio - 1)) & "', "
                    ' Type bytes are stored from the received image even though no send includes
                    ' them.
                    SQL &= SQLEncoder.getNewSQLByte("RadioKey" & Radio & "Type", &H1AC + (Radio - 1), clsMediMinder4G.ProductOption.RadioKey1Type + (Radio - 1), ProductDataRow)
                    ' Detector Type bytes are read from &H1B4 + (Radio - 1). Slot 8 is at &H1BB,
                    ' the last byte left out of every send.
                    SQL &= SQLEncoder.getNewSQLByte("RadioDetector" & Radio & "Type", &H1B4 + (Radio - 1), clsMediMinder4G.ProductOption.RadioDetector1Type + (Radio - 1), ProductDataRow)
                    ' Key options come from &H1BC + (Radio - 1). These are the same addresses the
                    ' encode writes, where Radio counts from 0.
                    SQL &= SQLEncoder.getNewSQLByte("RadioKey" & Radio & "Option", &H1BC + (Radio - 1), clsMediMinder4G.ProductOption.RadioKey1Option + (Radio - 1), ProductDataRow)
                    SQL &= SQLEncoder.getNewSQLByte("RadioDetector" & Radio & "Option", &H1C4 + (Radio - 1), clsMediMinder4G.ProductOption.RadioDetector1Option + (Radio - 1), ProductDataRow)
                Next
                ' The loop always adds fragments, so there is always a trailing ", " to remove.
                SQL = SQL.Remove(SQL.Length - 2) & " WHERE CustomerID = " & Customer
                ' The radio statement is queued last of the three.
                SQLList.Add(SQL)
            Else
                ' A failed radio read is recorded in the same way as a failed main read.
                ResetDatabase = True
            End If

            ' A failed update ends, like a missing row, only in the message below.
            If clsDatabase.ExecuteSQLUpdateStatement(SQLList) = False Then
                ResetDatabase = True
            End If


            If ResetDatabase Then
                ' One message covers a missing row in either table as well as a failed execute.
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If


        Catch ex As Exception
            ' An exception ends here with only a message. No statement runs if the exception came
            ' before the execute.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try

    End Sub

    ''' <summary>
    ''' The method is called once per decoded record, with its number, date-time text, code and
    ''' text. EventHistoryZENRITRO receives the code and EventHistoryVerboso the text.
    ''' </summary>
    Private Sub AddEventHistoryXMLData(ByVal CustomerProductDetails As clsCustomer, ByVal EventHistoryIndex As Integer, ByVal DateTime As String, ByVal EventZENRITRO As String, ByVal EventVerboso As String)
        ' Perform any Product Database Version check updates here and convert to the current Database Version
        ' You MUST make sure you have the current version of procedure AddEventData()

        Dim CustomerID As String = CustomerProductDetails.CustomerID.ToString

        ' Old history is deleted only when record 1 arrives. A decode that stops part way leaves
        ' just the records inserted up to that point.
        If EventHistoryIndex = 1 Then
            ' The delete and each insert are separate calls. The history is therefore replaced one
            ' record at a time, not in one batch.
            clsDatabase.ExecuteSQLStatement("DELETE from tblMediMinder4GXMLEventHistory WHERE CustomerID = " & CustomerID)
        End If

        ' Apostrophes are doubled in the three text fields so each stays a single SQL literal.
        ' CustomerID and the index are inserted as bare numbers.
        clsDatabase.ExecuteSQLStatement("INSERT INTO tblMediMinder4GXMLEventHistory (CustomerID, EventHistoryNumber, EventHistoryDateTime, EventHistoryZENRITRO, EventHistoryVerboso)" &
                                                        " VALUES (" & CustomerID & ", " &
                                                                       EventHistoryIndex.ToString() & ", '" &
                                                                       Replace(DateTime, "'", "''") & "', '" &
                                                                       Replace(EventZENRITRO, "'", "''") & "', '" &
                                                                       Replace(EventVerboso, "'", "''") & "')")

    End Sub


    ''' <summary>
    ''' The value is little-endian: DataArray(MSBAddress) is the least significant byte, despite the
    ''' parameter name. For example, bytes 78 56 34 12 give &amp;H12345678. The top byte must be
    ''' below &amp;H80, or the Integer arithmetic overflows under VB's default overflow checking.
    ''' </summary>
    Public Function getLitteIndianValue32(ByVal DataArray() As Byte, ByVal MSBAddress As Integer) As Integer
        ' Each byte is promoted to Integer before multiplying. The weights &H1000000, &H10000 and
        ' &H100 place bytes 3, 2 and 1 above byte 0.
        Return DataArray(MSBAddress + 3) * &H1000000 + DataArray(MSBAddress + 2) * &H10000 + DataArray(MSBAddress + 1) * &H100 + DataArray(MSBAddress)
    End Function

    ''' <summary>
    ''' This returns pairs of stored byte and label, or Nothing for any option not listed. The radio
    ''' cases choose by Globals.cCustomer.ProductModel, while the rest use the ProductModel
    ''' parameter. ProductVersion is not read.
    ''' </summary>
    Public Shared Function getOptionsList(ByVal ProgrammingOption As ProductOption, ByVal ProductModel As LorroTix.ProductModels, ByVal ProductVersion As Integer) As List(Of KeyValuePair(Of Integer, String))

        ' A new list is built on every call.
        Dim Options As New List(Of KeyValuePair(Of Integer, String))

        Select Case ProgrammingOption

            ' Only slot 1 is matched for keys and detectors. RadioKey2Option and the other slots
            ' fall to Case Else and return Nothing.
            Case ProductOption.RadioKey1Option
                ' The radio lists depend on the global customer. A caller passing a different
                ' ProductModel still gets the list for the current customer's model.
                Select Case Globals.cCustomer.ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Unprogrammed, "Unprogrammed"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Security, "Security"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Medical, "Medical"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Duress, "Duress"))
                        ' Delay Panic (&HC) is listed before Panic (&HD), in value order.
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.DelayPanic, "Delay Panic"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Panic, "Panic"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Answer, "Answer"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Dementia, "Dementia"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Doorbell1, "Doorbell 1"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Doorbell2, "Doorbell 2"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Doorbell3, "Doorbell 3"))

                    Case Else
                        ' Models other than _4G_Security get the PendantOptions values, starting
                        ' with Unprogrammed, Help and Call.
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Unprogrammed, "Unprogrammed"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Help, "Help"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.[Call], "Call"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.HelpCall, "Help / Call"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.CallHelp, "Call / Help"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Security, "Security"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Answer, "Answer"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Dementia, "Dementia"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Doorbell1, "Doorbell 1"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Doorbell2, "Doorbell 2"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Doorbell3, "Doorbell 3"))
                End Select

            Case ProductOption.RadioDetector1Option
                Select Case Globals.cCustomer.ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                        ' PendantOptions.Unprogrammed is 0, the same value as
                        ' DetectorOptions.Unprogrammed.
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Unprogrammed, "Unprogrammed"))
                        ' Fire and Alarm are offered on every model.
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Fire, "Fire"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Alarm, "Alarm"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Home, "Home"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Silent, "Silent"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Inactivity, "Inactivity"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Doorbell1, "Doorbell 1"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Doorbell2, "Doorbell 2"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Doorbell3, "Doorbell 3"))

                    Case Else
                        ' Other models get the same list without Home and Silent.
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Unprogrammed, "Unprogrammed"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Fire, "Fire"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Alarm, "Alarm"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Inactivity, "Inactivity"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Doorbell1, "Doorbell 1"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Doorbell2, "Doorbell 2"))
                        Options.Add(New KeyValuePair(Of Integer, String)(DetectorOptions.Doorbell3, "Doorbell 3"))
                End Select

            ' For inputs, Unprogrammed (0) is offered last under the label "Disable".
            Case ProductOption.Input1, ProductOption.Input2
                ' Inputs use the ProductModel argument, not the global customer.
                Select Case ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Security, "Security"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Medical, "Medical"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Duress, "Duress"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Answer, "Answer"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Doorbell1, "Doorbell 1"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Doorbell2, "Doorbell 2"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Doorbell3, "Doorbell 3"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Unprogrammed, "Disable"))

                    Case Else
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Help, "Help"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.[Call], "Call"))

                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Answer, "Answer"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Doorbell1, "Doorbell 1"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Doorbell2, "Doorbell 2"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Doorbell3, "Doorbell 3"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Unprogrammed, "Disable"))
                End Select

            ' Outputs offer eleven keys: 0 for Disable, 1 to 9 for minutes and 10 for Toggle.
            Case ProductOption.Output1, ProductOption.Output2, ProductOption.Output3
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "4 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "5 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "7 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "8 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "9 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(10, "Toggle"))


            ' OutputRadio offers only 0 and 1.
            Case ProductOption.OutputRadio                                          ' A52 Sept2014: Product Option added
                Options.Add(New KeyValuePair(Of Integer, String)(&H0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(&H1, "Enable"))

            Case ProductOption.PreferencesUnitButtonsFunction
                Select Case ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                        ' Neither unit-button list offers Unprogrammed, so the buttons cannot be
                        ' set to 0 from these lists.
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Security, "Security"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Medical, "Medical"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Duress, "Duress"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.DelayPanic, "Delay Panic"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Panic, "Panic"))
                        Options.Add(New KeyValuePair(Of Integer, String)(SecurityPendantOptions.Answer, "Answer"))
                    Case Else
                        ' Other models can choose only Help or Call for the unit buttons.
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.Help, "Help"))
                        Options.Add(New KeyValuePair(Of Integer, String)(PendantOptions.[Call], "Call"))
                End Select

            ' Channels start at 1, and no key 0 is offered.
            Case ProductOption.PreferencesUnitButtonsChannel
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "4"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "5"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "7"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "8"))

            Case ProductOption.PreferencesExitTime
                ' Exit time runs from 10 to 60 seconds in steps of 10. The stored byte is the
                ' number of seconds.
                Options.Add(New KeyValuePair(Of Integer, String)(10, "10 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(20, "20 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(30, "30 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(40, "40 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(50, "50 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(60, "60 Seconds"))

            Case ProductOption.PreferencesPreAlarmTime
                Select Case ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinder_4G_Security
                        ' Key 0 is offered on both models, but its label differs.
                        Options.Add(New KeyValuePair(Of Integer, String)(0, "No Entry Time"))
                    Case Else
                        Options.Add(New KeyValuePair(Of Integer, String)(0, "No PreAlarm"))
                End Select

                Options.Add(New KeyValuePair(Of Integer, String)(10, "10 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(20, "20 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(30, "30 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(40, "40 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(50, "50 Seconds"))
                Options.Add(New KeyValuePair(Of Integer, String)(60, "60 Seconds"))

            Case ProductOption.PreferencesLockout
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.PreferencesInactivityRestore
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.PreferencesQuiet
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.PreferencesReport
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 - Alternates between the programmed phone numbers"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 - Priority to base station phones"))

            Case ProductOption.PreferencesAnswerCall
                ' Answer call stores the minutes directly: 3, 6 or 9.
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6 Minutes"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "9 Minutes"))

            Case ProductOption.PreferencesCallbackMainUnit, ProductOption.PreferencesCallbackPendant, ProductOption.PreferencesCallbackDetector, ProductOption.PreferencesCallbackInput
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.PreferencesPABXTones
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.PreferencesPhoneRings
                ' Rings are stored as the count itself, 2 to 9.
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 Rings"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 Rings"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "4 Rings"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "5 Rings"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6 Rings"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "7 Rings"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "8 Rings"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "9 Rings"))


            Case ProductOption.PreferencesCountryDial
                ' Country dial keys start at 1, and no key 0 is offered.
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Country 1 - Australia"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "Country 2 - New Zealand"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "Country 3 - Singapore, USA & Canada"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "Country 4 - UK & Europe"))

            Case ProductOption.PreferencesRemoteOption
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.PreferencesRemoteUpdate
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.SystemLightDim
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 = Off"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 = Dimmed"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 = Bright"))

            Case ProductOption.SystemListenPin, ProductOption.SystemRadioRepeater
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.SystemMicrophoneSensitivity
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 = Least sensitive"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 = Most sensitive"))

            Case ProductOption.SystemSpeakerVolume
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 = Soft"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 = Loudest"))

            ' The stored byte is an index, not the rate: 1 is 9600 up to 5 for 115200, and 0
            ' disables the port.
            Case ProductOption.SystemRS232BaudRate
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disabled"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "9600"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "19200"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "38400"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "57600"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "115200"))

            ' Keys are one above the number shown in the label. The item labelled 0 stores 1, the
            ' item labelled 6 stores 7, and key 0 is not offered.
            Case ProductOption.CellularMode                     ' v32
                Options.Add(New KeyValuePair(Of Integer, String)(1, "0 = Cellular manufacturer default"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "1 = Cellular manufacturer basic hands free"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "2 = Cellular manufacturer mono head set"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "3 = Cellular manufacturer user hand set"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "4 = MediLink setting"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "5 = Mode 6"))          ' v34 change from synthetic ageing
                Options.Add(New KeyValuePair(Of Integer, String)(7, "6 = Simcom Mode"))

            Case ProductOption.CellularTransmitLevel
                ' Key n above 0 stands for -127.5 + 0.5 times n dB, so 1 is -127.0 dB and 255 is 0
                ' dB. Key 0 mutes.
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 = mute"))
                ' For example, key 100 gives -127.5 + 0.5 × 100 = -77.5 dB, which matches its
                ' label.
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 = -127.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 = -126.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 = -126.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "4 = -125.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "5 = -125.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6 = -124.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "7 = -124.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "8 = -123.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "9 = -123.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(10, "10 = -122.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(11, "11 = -122.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(12, "12 = -121.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(13, "13 = -121.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(14, "14 = -120.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(15, "15 = -120.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(16, "16 = -119.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(17, "17 = -119.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(18, "18 = -118.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(19, "19 = -118.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(20, "20 = -117.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(21, "21 = -117.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(22, "22 = -116.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(23, "23 = -116.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(24, "24 = -115.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(25, "25 = -115.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(26, "26 = -114.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(27, "27 = -114.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(28, "28 = -113.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(29, "29 = -113.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(30, "30 = -112.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(31, "31 = -112.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(32, "32 = -111.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(33, "33 = -111.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(34, "34 = -110.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(35, "35 = -110.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(36, "36 = -109.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(37, "37 = -109.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(38, "38 = -108.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(39, "39 = -108.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(40, "40 = -107.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(41, "41 = -107.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(42, "42 = -106.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(43, "43 = -106.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(44, "44 = -105.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(45, "45 = -105.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(46, "46 = -104.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(47, "47 = -104.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(48, "48 = -103.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(49, "49 = -103.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(50, "50 = -102.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(51, "51 = -102.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(52, "52 = -101.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(53, "53 = -101.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(54, "54 = -100.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(55, "55 = -100.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(56, "56 = -99.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(57, "57 = -99.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(58, "58 = -98.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(59, "59 = -98.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(60, "60 = -97.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(61, "61 = -97.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(62, "62 = -96.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(63, "63 = -96.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(64, "64 = -95.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(65, "65 = -95.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(66, "66 = -94.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(67, "67 = -94.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(68, "68 = -93.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(69, "69 = -93.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(70, "70 = -92.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(71, "71 = -92.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(72, "72 = -91.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(73, "73 = -91.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(74, "74 = -90.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(75, "75 = -90.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(76, "76 = -89.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(77, "77 = -89.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(78, "78 = -88.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(79, "79 = -88.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(80, "80 = -87.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(81, "81 = -87.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(82, "82 = -86.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(83, "83 = -86.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(84, "84 = -85.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(85, "85 = -85.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(86, "86 = -84.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(87, "87 = -84.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(88, "88 = -83.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(89, "89 = -83.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(90, "90 = -82.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(91, "91 = -82.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(92, "92 = -81.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(93, "93 = -81.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(94, "94 = -80.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(95, "95 = -80.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(96, "96 = -79.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(97, "97 = -79.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(98, "98 = -78.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(99, "99 = -78.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(100, "100 = -77.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(101, "101 = -77.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(102, "102 = -76.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(103, "103 = -76.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(104, "104 = -75.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(105, "105 = -75.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(106, "106 = -74.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(107, "107 = -74.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(108, "108 = -73.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(109, "109 = -73.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(110, "110 = -72.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(111, "111 = -72.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(112, "112 = -71.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(113, "113 = -71.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(114, "114 = -70.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(115, "115 = -70.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(116, "116 = -69.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(117, "117 = -69.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(118, "118 = -68.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(119, "119 = -68.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(120, "120 = -67.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(121, "121 = -67.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(122, "122 = -66.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(123, "123 = -66.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(124, "124 = -65.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(125, "125 = -65.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(126, "126 = -64.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(127, "127 = -64.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(128, "128 = -63.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(129, "129 = -63.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(130, "130 = -62.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(131, "131 = -62.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(132, "132 = -61.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(133, "133 = -61.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(134, "134 = -60.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(135, "135 = -60.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(136, "136 = -59.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(137, "137 = -59.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(138, "138 = -58.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(139, "139 = -58.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(140, "140 = -57.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(141, "141 = -57.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(142, "142 = -56.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(143, "143 = -56.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(144, "144 = -55.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(145, "145 = -55.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(146, "146 = -54.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(147, "147 = -54.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(148, "148 = -53.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(149, "149 = -53.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(150, "150 = -52.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(151, "151 = -52.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(152, "152 = -51.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(153, "153 = -51.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(154, "154 = -50.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(155, "155 = -50.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(156, "156 = -49.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(157, "157 = -49.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(158, "158 = -48.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(159, "159 = -48.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(160, "160 = -47.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(161, "161 = -47.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(162, "162 = -46.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(163, "163 = -46.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(164, "164 = -45.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(165, "165 = -45.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(166, "166 = -44.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(167, "167 = -44.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(168, "168 = -43.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(169, "169 = -43.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(170, "170 = -42.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(171, "171 = -42.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(172, "172 = -41.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(173, "173 = -41.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(174, "174 = -40.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(175, "175 = -40.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(176, "176 = -39.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(177, "177 = -39.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(178, "178 = -38.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(179, "179 = -38.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(180, "180 = -37.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(181, "181 = -37.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(182, "182 = -36.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(183, "183 = -36.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(184, "184 = -35.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(185, "185 = -35.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(186, "186 = -34.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(187, "187 = -34.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(188, "188 = -33.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(189, "189 = -33.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(190, "190 = -32.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(191, "191 = -32.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(192, "192 = -31.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(193, "193 = -31.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(194, "194 = -30.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(195, "195 = -30.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(196, "196 = -29.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(197, "197 = -29.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(198, "198 = -28.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(199, "199 = -28.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(200, "200 = -27.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(201, "201 = -27.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(202, "202 = -26.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(203, "203 = -26.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(204, "204 = -25.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(205, "205 = -25.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(206, "206 = -24.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(207, "207 = -24.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(208, "208 = -23.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(209, "209 = -23.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(210, "210 = -22.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(211, "211 = -22.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(212, "212 = -21.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(213, "213 = -21.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(214, "214 = -20.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(215, "215 = -20.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(216, "216 = -19.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(217, "217 = -19.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(218, "218 = -18.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(219, "219 = -18.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(220, "220 = -17.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(221, "221 = -17.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(222, "222 = -16.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(223, "223 = -16.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(224, "224 = -15.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(225, "225 = -15.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(226, "226 = -14.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(227, "227 = -14.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(228, "228 = -13.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(229, "229 = -13.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(230, "230 = -12.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(231, "231 = -12.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(232, "232 = -11.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(233, "233 = -11.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(234, "234 = -10.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(235, "235 = -10.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(236, "236 = -9.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(237, "237 = -9.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(238, "238 = -8.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(239, "239 = -8.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(240, "240 = -7.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(241, "241 = -7.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(242, "242 = -6.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(243, "243 = -6.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(244, "244 = -5.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(245, "245 = -5.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(246, "246 = -4.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(247, "247 = -4.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(248, "248 = -3.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(249, "249 = -3.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(250, "250 = -2.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(251, "251 = -2.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(252, "252 = -1.5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(253, "253 = -1.0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(254, "254 = -0.5 dB"))
                ' The top key, 255, is labelled -0.0 dB, the 0 dB end of the scale.
                Options.Add(New KeyValuePair(Of Integer, String)(255, "255 = -0.0 dB"))

            Case ProductOption.CellularReceiveLevel
                ' Receive level keys equal their dB values, 0 to 12.
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 = 0 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 = 1 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 = 2 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 = 3 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "4 = 4 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "5 = 5 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6 = 6 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "7 = 7 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "8 = 8 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "9 = 9 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(10, "10 = 10 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(11, "11 = 11 dB"))
                Options.Add(New KeyValuePair(Of Integer, String)(12, "12 = 12 dB"))

            Case ProductOption.CellularNetworkAMR
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.Cellular3GBand
                ' There are twenty-four band choices, keys 0 to 23, and all fit the one byte at
                ' &H38D.
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 = B1 (2100 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 = B2 (1900 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 = B5 (850 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 = B1 (2100 MHz) + B2 (1900 MHz) + B5 (850 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "4 = B2 (1900 MHz) + B5 (850 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "5 = B8 (900 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6 = B1 (2100 MHz) + B8 (900 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "7 = B4 (1700 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "8 = B1 (2100 MHz) + B5 (850 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "9 = B1 (2100 MHz) + B8 (900 MHz) + B5 (850 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(10, "10 = B2 (1900 MHz) + B4 (1700 MHz) + B5 (850 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(11, "11 = B1 (2100 MHz) + B2 (1900 MHz) + B4 (1700 MHz) + B5 (850 MHz) + B8 (900 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(12, "12 = B6 (800 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(13, "13 = B3 (1800 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(14, "14 = B1 (2100 MHz) + B2 (1900 MHz) + B4 (1700 MHz) + B5 (850 MHz) + B6 (800 MHz)"))

                Options.Add(New KeyValuePair(Of Integer, String)(15, "15 = B1 (2100 MHz) + B8 (900 MHz) + B3 (1800 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(16, "16 = B8 (900 MHz) + B5 (850 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(17, "17 = B2 (1900 MHz) + B4 (1700 MHz) + B5 (850 MHz) + B6 (800 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(18, "18 = B1 (2100 MHz) + B5 (850 MHz) + B6 (800 MHz) + B8 (900 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(19, "19 = B2 (1900 MHz) + B6 (800 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(20, "20 = B5 (850 MHz) + B6 (800 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(21, "21 = B2 (1900 MHz) + B5 (850 MHz) + B6 (800 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(22, "22 = B1 (2100 MHz) + B3 (1800 MHz) + B5 (850 MHz) + B8 (900 MHz)"))
                Options.Add(New KeyValuePair(Of Integer, String)(23, "23 = B1 (2100 MHz) + B3 (1800 MHz)"))

            Case ProductOption.CellularNoiseSuppression                     ' v39 change
                Options.Add(New KeyValuePair(Of Integer, String)(&H0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(&H1, "Enable"))

            Case ProductOption.CellularEchoCanceller
                Options.Add(New KeyValuePair(Of Integer, String)(&H0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(&H1, "Enable"))

            Case ProductOption.ReportMode
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 = Voice"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 = Data"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 = Data, Voice"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3 = Voice, Data"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "4 = Data, Voice, PSTN"))       ' v37
                Options.Add(New KeyValuePair(Of Integer, String)(5, "5 = PSTN"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6 = PSTN, Data"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "7 = PSTN, Data, Voice"))       ' v32
                Options.Add(New KeyValuePair(Of Integer, String)(8, "8 = PSTN, Voice, Data"))       ' v39

            Case ProductOption.ReportManualTest                     ' v34
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "ADSL"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "Phone"))

            Case ProductOption.ReportRestore
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "Enable all restores except HELP / CALL / ALARM"))

            Case ProductOption.ReportOpenClose
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.ReportLowBatteryMainUnit
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 = No low battery reporting"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 = Report low battery once"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 = Report low battery daily"))

            Case ProductOption.ReportLowBatteryDetectors
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.ReportRS232Tx
                ' RS-232 transmit offers keys 0 to 3.
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "ZENRITRO header protocol"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "ADSL"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "ArmorIP"))

            Case ProductOption.ReportSMSTx
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "ZENRITRO header protocol"))

                ' Key 2 is labelled according to the model, and any other model gets no key 2 at
                ' all.
                If ProductModel = LorroTix.ProductModels.ZensavioMediMinder_4G_Medi Then
                    Options.Add(New KeyValuePair(Of Integer, String)(2, "Ademco"))
                ElseIf ProductModel = LorroTix.ProductModels.ZensavioMediMinder_4G_Security Then        'v39
                    Options.Add(New KeyValuePair(Of Integer, String)(2, "Contact ID"))
                End If

                ' Key 3 is added on every model. A model other than the two 4G ones therefore gets
                ' keys 0, 1 and 3, with no key 2.
                Options.Add(New KeyValuePair(Of Integer, String)(3, "ArmorIP"))

            Case ProductOption.ReportSMSResponse                                            ' v32
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.ReportCSVIPAuthentication
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            ' Only the Begin items are matched. The End ordinal, day and month fall to Case Else
            ' and return Nothing.
            Case ProductOption.DaylightSavingBeginOrdinal
                ' Ordinal 0 is a fixed date and 6 disables the rule, with 1 to 5 between them.
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Fixed"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "First"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "Second"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "Third"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "Forth"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "Last"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "Disabled"))

            ' Weekdays count from 0 = Monday, unlike .NET DayOfWeek, where 0 is Sunday.
            Case ProductOption.DaylightSavingBeginDay
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Monday"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Tuesday"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "Wednesday"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "Thursday"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "Friday"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "Saturday"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "Sunday"))

            Case ProductOption.DaylightSavingBeginMonth
                ' Month keys equal month numbers. The day lists from getDaysOfMonth differ,
                ' because their keys are one below the day.
                Options.Add(New KeyValuePair(Of Integer, String)(1, "January"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "February"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "March"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "April"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "May"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "June"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "July"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "August"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "September"))
                Options.Add(New KeyValuePair(Of Integer, String)(10, "October"))
                Options.Add(New KeyValuePair(Of Integer, String)(11, "November"))
                Options.Add(New KeyValuePair(Of Integer, String)(12, "December"))

            ' Sunrise and sunset hours run from 0 to 24, twenty-five entries, while the timer
            ' hours below run from 0 to 23.
            Case ProductOption.TimersSunriseHour, ProductOption.TimersSunsetHour
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "3"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "4"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "5"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "6"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "7"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "8"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "9"))
                Options.Add(New KeyValuePair(Of Integer, String)(10, "10"))
                Options.Add(New KeyValuePair(Of Integer, String)(11, "11"))
                Options.Add(New KeyValuePair(Of Integer, String)(12, "12"))
                Options.Add(New KeyValuePair(Of Integer, String)(13, "13"))
                Options.Add(New KeyValuePair(Of Integer, String)(14, "14"))
                Options.Add(New KeyValuePair(Of Integer, String)(15, "15"))
                Options.Add(New KeyValuePair(Of Integer, String)(16, "16"))
                Options.Add(New KeyValuePair(Of Integer, String)(17, "17"))
                Options.Add(New KeyValuePair(Of Integer, String)(18, "18"))
                Options.Add(New KeyValuePair(Of Integer, String)(19, "19"))
                Options.Add(New KeyValuePair(Of Integer, String)(20, "20"))
                Options.Add(New KeyValuePair(Of Integer, String)(21, "21"))
                Options.Add(New KeyValuePair(Of Integer, String)(22, "22"))
                Options.Add(New KeyValuePair(Of Integer, String)(23, "23"))
                Options.Add(New KeyValuePair(Of Integer, String)(24, "24"))

            ' Only call 1, the test call and the overdue timer are matched, so calls 2 to 4 return
            ' Nothing. 7 means every day and 255 disables the timer.
            Case ProductOption.TimersSystemCall1Day, ProductOption.TimersTestCallDay, ProductOption.TimersOverdueDay
                ' Keys 0 to 6 are Monday to Sunday, as in the daylight-saving list.
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Monday"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Tuesday"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "Wednesday"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "Thursday"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "Friday"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "Saturday"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "Sunday"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "Every Day"))
                Options.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))

            ' Weeks are stored one less than the label, so 0 is every week and 31 every 32 weeks.
            ' 255 disables.
            Case ProductOption.TimersSystemCall1Weeks, ProductOption.TimersTestCallWeeks, ProductOption.TimersOverdueWeeks
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Every week"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Every 2 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "Every 3 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(3, "Every 4 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(4, "Every 5 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(5, "Every 6 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(6, "Every 7 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(7, "Every 8 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(8, "Every 9 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(9, "Every 10 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(10, "Every 11 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(11, "Every 12 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(12, "Every 13 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(13, "Every 14 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(14, "Every 15 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(15, "Every 16 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(16, "Every 17 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(17, "Every 18 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(18, "Every 19 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(19, "Every 20 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(20, "Every 21 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(21, "Every 22 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(22, "Every 23 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(23, "Every 24 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(24, "Every 25 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(25, "Every 26 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(26, "Every 27 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(27, "Every 28 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(28, "Every 29 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(29, "Every 30 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(30, "Every 31 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(31, "Every 32 weeks"))
                Options.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))

            ' Hours are labelled with two digits ("d2"), so 7 shows as "07". 255 disables.
            Case ProductOption.TimersSystemCall1Hour, ProductOption.TimersTestCallHour, ProductOption.TimersOverdueHour
                ' Twenty-four hour entries plus Disabled make 25 items.
                For Hour As Integer = 0 To 23
                    Options.Add(New KeyValuePair(Of Integer, String)(Hour, Hour.ToString("d2")))
                Next
                Options.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))

            Case ProductOption.TimersSystemCall1Minute, ProductOption.TimersTestCallMinute, ProductOption.TimersOverdueMinute
                ' Sixty minute entries plus Disabled make 61 items. The minutes are labelled with
                ' two digits, like the hours.
                For Minute As Integer = 0 To 59
                    Options.Add(New KeyValuePair(Of Integer, String)(Minute, Minute.ToString("d2")))
                Next
                Options.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))

            Case ProductOption.TimersSystemCallAwayMode
                Options.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.TimersNetworkClock
                Options.Add(New KeyValuePair(Of Integer, String)(0, "0 - Disable"))
                Options.Add(New KeyValuePair(Of Integer, String)(1, "1 - Celular Local Time + local time zone offset"))
                Options.Add(New KeyValuePair(Of Integer, String)(2, "2 - Celular UTC Time + local time zone offset"))

            Case Else
                ' The result is Nothing, not an empty list, so callers must test for Nothing
                ' before using it.
                Return Nothing
        End Select

        Return Options
    End Function


    ''' <summary>
    ''' Keys are zero-based (day 1 stores 0) while labels are one-based. Year 2000 is a leap year,
    ''' so February always lists 29 days. A month outside 1 to 12 is treated as January and lists 31
    ''' days.
    ''' </summary>
    Public Shared Function getDaysOfMonth(ByVal Month As Integer) As List(Of KeyValuePair(Of Integer, String))

        Dim Options As New List(Of KeyValuePair(Of Integer, String))
        Dim Day As Integer

        If Month < 1 OrElse Month > 12 Then
            Month = 1
        End If

        ' Year 2000 is used only to size the month. For example, Month 4 gives 30 days and Month 2
        ' gives 29.
        Dim DaysInMonth As Integer = Date.DaysInMonth(2000, Month)

        For Day = 1 To DaysInMonth
            ' For April this adds keys 0 to 29, labelled 1 to 30.
            Options.Add(New KeyValuePair(Of Integer, String)(Day - 1, Day.ToString))
        Next

        Return Options
    End Function

End Class
