' Declares the enumerations nested in the partial class clsMediMinder2: a sequential key for each
' configurable product option, a sparse set of pendant option codes, and two named keys of the
' RS232 report option list. Every numeric value comes only from declaration order and explicit
' assignments. Any code that stores or indexes settings by these values therefore depends on that
' order staying fixed.
Imports System.Windows.Forms

Partial Public Class clsMediMinder2
    Implements ILorroTix


#Region "Enums"

    '******************************** Enums ********************************
    Enum ProductOption


        ' Main MediMinder Options
        CellularSIMAPN                                      '0
        CellularSIMIdentity
        CellularSIM2APN
        CellularSIM2Identity
        CellularNetworkUser
        CellularNetworkPassword
        Cellular4GBand
        CellularDailyReset
        CellularPollTime
        CellularMode
        CellularTransmitLevel
        CellularReceiveLevel
        CellularSidetoneGain
        CellularNoiseSuppression
        CellularEchoCanceller
        CellularNetworkAMR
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
        DaylightSavingBeginDay                               ' 1 = Sun, 2 = Mon, 3 = Tue, 4 = Wed, 5 = Thu, 6 = Fri, 7= Sat
        DaylightSavingBeginMonth                             ' 1 = Jan, 2 = Feb, 3 = Mar, 4 = Apr, 5 = May, 6 = Jun, 7 = Jul, 8 = Aug, 9 = Sep, 10 = Oct, 11 = Nov, 12 = Dec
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
        PreferencesPhonePriority
        PreferencesAnswerCall
        PreferencesCallbackMainUnit
        PreferencesCallbackPendant
        PreferencesCallbackDetector
        PreferencesCallbackInput
        PreferencesPABXTones
        PreferencesPhoneRings
        PreferencesCountryDial
        PreferencesRemoteAccess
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
        ''' Each radio field forms a block of eight consecutive members. RadioKey1IDCode is 95,
        ''' RadioKey1Option is 103 and RadioKey1Type is 111. For key N the value is the block start
        ''' plus N minus 1, so RadioKey3Option is 105.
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
        ''' <summary>
        ''' The detector blocks follow the same pattern, starting at 119 for IDCode, 127 for Option
        ''' and 135 for Type. RadioDetector8Type is therefore 142.
        ''' </summary>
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
        ''' <summary>
        ''' The server URLs run from 143 to 146 and the ports from 147 to 150, so server N's port
        ''' value is its URL value plus 4.
        ''' </summary>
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
        SystemTransmitLevel
        SystemReceiveLevel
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
        ''' <summary>
        ''' Day is declared before Weeks here, as in the test-call and overdue groups, while calls
        ''' 1, 3 and 4 put Weeks first. Call1Weeks is 163 and Call1Day is 164, but Call2Day is 167
        ''' and Call2Weeks is 168. A fixed offset from a call's first member does not select the
        ''' same field in every call.
        ''' </summary>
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
        ''' NumberOfItems is 193, which equals the count of options before it because numbering
        ''' starts at 0. Valid options run from 0 to 192, so NumberOfItems itself names no setting.
        ''' </summary>
        NumberOfItems
    End Enum
    ''' <summary>
    ''' Unprogrammed is 0 and Security is 9, so no member has a value from 1 to 8. Medical is 10 and
    ''' Duress is 11 by implicit increment. Panic (13) and DelayPanic (12) are declared out of
    ''' numeric order. Answer is 14, and the members after it continue upward, giving Dementia 15
    ''' and Doorbell1 to Doorbell3 the values 16 to 18.
    ''' </summary>
    Enum SecurityPendantOptions
        Unprogrammed
        Security = 9
        Medical
        Duress
        Panic = 13
        DelayPanic = 12
        Answer = 14
        Dementia
        Doorbell1
        Doorbell2
        Doorbell3
    End Enum
    ''' <summary>
    ''' Keys of the ReportRS232Tx option list (getOptionsList) that the report page tests.
    ''' </summary>
    Enum ReportRS232Tx
        ''' <summary>
        ''' Only keys 1 and 3 are named. A key of 0 or 2 matches neither member, so a comparison
        ''' against Zenritro or Poll is false for it.
        ''' </summary>
        Zenritro = 1
        Poll = 3
    End Enum
#End Region

End Class
