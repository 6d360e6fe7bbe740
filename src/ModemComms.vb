' Drives an AT-command modem on a serial port through one state machine held in
' ModemFunctionState. A request such as StartNewConnection picks a step with SendNewModemFunction.
' SendModemFunction maps that step to a command, SendModemCommand and SendToModem log it and write
' it to the port, and SendToModemCompleted asks for a timeout for that step through the
' setNewTimeOut event. Received bytes come back through ReceiveData, where getModemResponse
' assembles complete lines into a result code and ProcessModemResponse chooses the next step. When
' a timeout expires, RetrySendCommand or ProcessModemCommandTimeOut moves the machine on instead,
' while tmrConnect counts seconds in the current connection status and all progress leaves the
' class as events.
Option Strict On
Option Explicit On

Imports System.IO

''' <summary>
''' DebugFile has to be assigned before StartNewConnection, because the first hang-up command is
''' logged as soon as it is sent; StartNewFunction and ReceiveData then act on whatever step the
''' running sequence has reached.
''' </summary>
Friend Class ModemComms

#Region "Variables declaration"

    ''' <summary>
    ''' Every command is written to this port, and ModemExists reads its CTS line; nothing in the
    ''' class reads from it, so received data reaches the state machine only through ReceiveData.
    ''' </summary>
    Private ModemSerialPort As IO.Ports.SerialPort
    ''' <summary>
    ''' Current step of the dial and hang-up sequence; every response and timeout handler branches
    ''' on it. It starts at NotReady after construction and drops to Idle after any failure, where
    ''' later responses and timeouts are ignored.
    ''' </summary>
    Private ModemFunctionState As ModemFunctionStates

    ''' <summary>
    ''' Text received but not yet consumed as a complete line, kept across ReceiveData calls so a
    ''' response split over several reads is joined. SendToModem empties it before each write, so
    ''' nothing received before a command is matched against that command's reply.
    ''' </summary>
    Private strModemRxBuffer As String
    ''' <summary>
    ''' Both getModemResponse and SendModemCommand write to this writer with no Nothing check, so
    ''' DebugFile must be set before the first command goes out.
    ''' </summary>
    Private swDebugFile As StreamWriter

    ''' <summary>
    ''' Counts retries of the current step. StartNewFunction and StartNewConnection reset it, and
    ''' RetrySendCommand gives up once it reaches 10.
    ''' </summary>
    Private intRetryCounter As Integer
    ''' <summary>
    ''' Whole seconds spent in the current ConnectionState: setConnectionStatus sets it to 0 and
    ''' each tmrConnect tick adds one. setManualDialControl multiplies it by 1000 to subtract it
    ''' from the millisecond ring and redial times.
    ''' </summary>
    Private intConnectionTimer As Integer

    ''' <summary>
    ''' Selects the text UpdateConnectDisplay shows; normally changed through setConnectionStatus,
    ''' which also restarts the seconds count and starts or stops tmrConnect.
    ''' </summary>
    Private ConnectionState As ConnectionStates

    '************************************************************
    'TIMER INITIALISED
    '************************************************************

    Public WithEvents tmrConnect As System.Windows.Forms.Timer


    '************************************************************
    'EVENTS
    '************************************************************

    Public Event DisplayNewText(ByVal DisplayType As DisplayTypes, _
                               ByVal StatusMessage As String)

    ''' <summary>
    ''' Raised only through DisplayGraphics, which DisplayModemStatus calls for the statuses that
    ''' carry a picture.
    ''' </summary>
    Public Event DisplayNewGraphics(ByVal ConnectStatusType As ConnectDisplay.ConnectStatusTypes)

    ''' <summary>
    ''' Raised by setTimeOut with a time in milliseconds. The class measures no command timeouts
    ''' itself, so this event is its only way to request one; manual dial steps and Connected pass
    ''' 0.
    ''' </summary>
    Public Event setNewTimeOut(ByVal TimeOutTime As Integer)

    ''' <summary>
    ''' Reports Connected when a link comes up, NotConnected when a connected hang-up finishes, and
    ''' the three ManualDialControl values when a dial or hang-up step is held for manual control or
    ''' that control is switched off.
    ''' </summary>
    Public Event NewModemState(ByVal ModemState As ModemStates)

    ''' <summary>
    ''' Set by StartNewConnection and read by every dial step, including the redial and the second
    ''' cellular call.
    ''' </summary>
    Private strPhoneNumber As String
    ''' <summary>
    ''' Read when the modem string is accepted: FaxDefeat leads to FaxDefeatDial, CellularCallback
    ''' to CellularCallback1stDial, anything else to a plain Dial. SendToModemCompleted also reads
    ''' it when a plain Dial is sent.
    ''' </summary>
    Private oDialScheme As clsCustomer.DialSchemes
    ''' <summary>
    ''' When True, the ring and redial steps raise a ManualDialControl state and request a timeout
    ''' of 0 instead of their set times, and StartNewFunction(ManualDialControl) moves the sequence
    ''' to its next dial or hang-up step.
    ''' </summary>
    Private blnManualDialControl As Boolean

    ''' <summary>
    ''' Only the value 1200 selects ModemString1200; any other value, including the default 0, sends
    ''' ModemString300.
    ''' </summary>
    Private intModemBaudRate As Integer

    '************************************************************
    'TIMERS
    '************************************************************

    Enum ModemTimeOut
        ''' <summary>
        ''' Milliseconds passed to setTimeOut: the first ATH0 gets 2 s, other commands 4 s, and
        ''' callback waits and answering 90 s.
        ''' </summary>
        InitHangUp = 2000
        ModemCommand = 4000
        ModemDial = 90000
        FaxDefeatRing = 16000
        FaxDefeatRedial = 10000
        ''' <summary>
        ''' StartNewFunction(ConnectedHangUp) waits this long before +++ is sent, leaving the data
        ''' line quiet before the escape, as Hayes-style modems require.
        ''' </summary>
        PreEscape = 1500
        CallBackTime = 90000
    End Enum

#End Region

#Region "Local Enumeration declarations"

    ''' <summary>
    ''' Steps of the line scanner in getModemResponse. Its loop runs again only while the state is
    ''' FindStart; FindEnd left without a CR, FindNext and FoundMessage each end it.
    ''' </summary>
    Private Enum MessageStates
        FindStart = 0
        FindEnd = 1
        FoundEnd = 2
        FindNext = 3
        FoundMessage = 4
    End Enum

    ''' <summary>
    ''' Commands SendModemCommand can write; SendModemFunction chooses one for each step.
    ''' </summary>
    Private Enum ModemCommands
        SendModemString = 0
        Escape = 1
        HangUp = 2
        InitialiseHangUp = 3
        Dial = 4
        Answer = 5
    End Enum

    ''' <summary>
    ''' Result codes returned by getModemResponse and consumed by ProcessModemResponse and
    ''' DisplayConnectError.
    ''' </summary>
    Private Enum ModemResponseCode
        Ok = 0
        Connect = 1
        NoCarrier = 3
        CommandError = 4
        NoDialtone = 6
        Busy = 7
        NoAnswer = 8
        Blacklisted = 89
        Ring = 9
        ''' <summary>
        ''' 255 lies outside the codes mapped from modem text and means no complete recognised line
        ''' yet; ReceiveData drops it without calling ProcessModemResponse.
        ''' </summary>
        NoResponse = 255
    End Enum

    ''' <summary>
    ''' Keys for the status text, and where one applies the picture, that DisplayModemStatus shows.
    ''' </summary>
    Private Enum StatusTextTypes
        NoDialtone = 0
        ModemNotResponding = 1
        ModemNotRespondingToModemString = 2
        ModemReportedError = 3
        ProductNotCommunicating = 4
        InitialisingModem = 5
        NumberBlacklisted = 6
        ModemDialling = 7
        PhoneLineBusy = 8
        ProductNotAnswering = 9
        ProductDidNotAnswer = 10
        HungUpModemWaitForSecondCall = 11
        WaitingForCallback = 12
        AnswerCallback = 13
        ProductFailedToCallBack = 14
    End Enum

#End Region

#Region "Global Enumeration declarations"

    ''' <summary>
    ''' Steps of the state machine. Fax defeat dials, hangs up and redials; cellular callback dials,
    ''' hangs up, dials again, hangs up and waits for the product to ring back. Each Retry state
    ''' sends ATH0 after the escape-based hang-up before it got no reply.
    ''' </summary>
    Enum ModemFunctionStates
        Idle
        InitialiseHangUp
        InitialiseEscape
        SendModemString
        FaxDefeatDial
        FaxDefeatHangUp
        FaxDefeatHangUpRetry
        WaitForFaxDefeatRedial
        Dial
        CellularCallback1stDial
        CellularCallback1stHangup
        CellularCallback1stHangupRetry
        WaitForCellularCallbackRedial
        CellularCallback2ndDial
        CellularCallback2ndHangup
        CellularCallback2ndHangupRetry
        CellularCallbackConnectEscape
        CellularCallbackConnectHangup
        WaitForCelularCallback
        Connected
        HangUp
        Complete
        ConnectedHangUp
        HangUpEscape
        UserHangup
        WaitForCallBack
        AnswerCallBack
        Escape
        NotReady
    End Enum

    ''' <summary>
    ''' Channel of a DisplayNewText event: CommsStatus for status and error lines, ConnectStatus for
    ''' the elapsed-seconds line, CommsText for transmit and receive traffic.
    ''' </summary>
    Enum DisplayTypes
        CommsStatus
        ConnectStatus
        CommsText
        PercentComplete
    End Enum

    ''' <summary>
    ''' Values carried by the NewModemState event.
    ''' </summary>
    Enum ModemStates
        NotConnected
        Connected
        FailedToConnect
        ManualDialControlDial
        ManualDialControlHangup
        ManualDialControlDisabled
    End Enum

    ''' <summary>
    ''' Requests a caller passes to StartNewFunction once a connection sequence exists.
    ''' </summary>
    Enum ModemCommFunctions
        UserHangup
        ConnectedHangUp
        ManualDialControl
        WaitForCallBack
    End Enum

#End Region

#Region "Initialise Comms Class"

    ''' <summary>
    ''' Drives the connect-status line; every value except NotConnected keeps tmrConnect running so
    ''' the line can show the seconds elapsed.
    ''' </summary>
    Private Enum ConnectionStates
        NotConnected
        WaitingForConnect
        WaitingForRedial
        WaitingForCallback
        Connected
    End Enum

    ''' <summary>
    ''' Stores the port and starts in NotReady without sending anything. tmrConnect is created
    ''' stopped and gets its one-second interval only when setConnectionStatus first runs.
    ''' </summary>
    Public Sub New(ByVal SerialPort As IO.Ports.SerialPort)

        ModemSerialPort = SerialPort

        '************************************************************
        'CLASS INITIALISED
        '************************************************************

        ModemFunctionState = ModemFunctionStates.NotReady

        '************************************************************
        'TIMER INITIALISED
        '************************************************************

        tmrConnect = New System.Windows.Forms.Timer

    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Read from My.Settings on each use and treated as milliseconds, since setManualDialControl
    ''' subtracts elapsed seconds times 1000 from it; it is the ring time of a FaxDefeatDial and of
    ''' both cellular dials.
    ''' </summary>
    Private ReadOnly Property FaxDefeatRingTime() As Integer
        Get
            Return My.Settings.FaxDefeatRingTime
        End Get
    End Property

    ''' <summary>
    ''' Milliseconds to wait after the first hang-up before the redial or the second cellular call.
    ''' </summary>
    Private ReadOnly Property FaxDefeatRedialTime() As Integer
        Get
            Return My.Settings.FaxDefeatRedialTime
        End Get
    End Property

    ''' <summary>
    ''' Replacing the port redirects later writes only; the current step and buffered text are left
    ''' as they are.
    ''' </summary>
    Public Property SerialPort() As IO.Ports.SerialPort
        Get
            Return ModemSerialPort
        End Get
        Set(ByVal vNewValue As IO.Ports.SerialPort)
            ModemSerialPort = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The writer stays owned by the caller: the class flushes it after each entry but never closes
    ''' it.
    ''' </summary>
    Public Property DebugFile() As StreamWriter
        Get
            Return swDebugFile
        End Get
        Set(ByVal vNewValue As StreamWriter)
            swDebugFile = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' True only in the Connected step; StartNewFunction(ConnectedHangUp) makes it False at once,
    ''' before the hang-up commands have even been sent.
    ''' </summary>
    Public ReadOnly Property IsConnected() As Boolean
        Get
            If ModemFunctionState = ModemFunctionStates.Connected Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' StartNewConnection also overwrites this; a later change only affects the dial choice after
    ''' the modem string and the manual-control check on a plain Dial.
    ''' </summary>
    Public Property DialScheme() As clsCustomer.DialSchemes
        Get
            Return oDialScheme
        End Get
        Set(ByVal vNewValue As clsCustomer.DialSchemes)
            oDialScheme = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Setting the value reapplies it at once through setManualDialControl, even when it does not
    ''' change.
    ''' </summary>
    Public Property ManualDialControl() As Boolean
        Get
            Return blnManualDialControl
        End Get
        Set(ByVal vNewValue As Boolean)
            blnManualDialControl = vNewValue
            setManualDialControl()
        End Set
    End Property

    Public Property ModemBaudRate() As Integer
        Get
            Return intModemBaudRate
        End Get
        Set(ByVal vNewValue As Integer)
            intModemBaudRate = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Runs whenever the ManualDialControl property is set, so switching mid-sequence takes effect
    ''' in the current step rather than waiting for the next one.
    ''' </summary>
    Public Sub setManualDialControl()
        '************************************************************
        'PURPOSE:to ensure that manual dial can be changed mid function
        '        This allows the manual changing to be done at any time (on or off)
        '        correctly
        'CALLED BY: ShowModemDialog
        'PARAMETERS: NONE
        'RETURNS:
        '************************************************************

        If blnManualDialControl = True Then

            ' Switching on: a dial step raises ManualDialControlDial and a hang-up or redial wait
            ' raises ManualDialControlHangup, each replacing its timeout with 0. Other steps, such
            ' as Connected or the callback waits, are left alone.
            Select Case ModemFunctionState
                Case ModemFunctionStates.FaxDefeatDial, ModemFunctionStates.Dial, _
                     ModemFunctionStates.CellularCallback1stDial, ModemFunctionStates.CellularCallback2ndDial
                    RaiseEvent NewModemState(ModemStates.ManualDialControlDial)
                    setTimeOut(0)

                Case ModemFunctionStates.FaxDefeatHangUp, ModemFunctionStates.FaxDefeatHangUpRetry, _
                     ModemFunctionStates.WaitForFaxDefeatRedial, _
                     ModemFunctionStates.CellularCallback1stHangup, ModemFunctionStates.CellularCallback1stHangupRetry, _
                     ModemFunctionStates.WaitForCellularCallbackRedial, _
                     ModemFunctionStates.CellularCallback2ndHangup, ModemFunctionStates.CellularCallback2ndHangupRetry
                    RaiseEvent NewModemState(ModemStates.ManualDialControlHangup)
                    setTimeOut(0)

            End Select

        Else

            Dim Delay As Integer
            ' Switching off raises ManualDialControlDisabled whatever the step, then restarts the
            ' timeout with only the time still left in it.
            RaiseEvent NewModemState(ModemStates.ManualDialControlDisabled)

            Select Case ModemFunctionState
                Case ModemFunctionStates.FaxDefeatDial, ModemFunctionStates.Dial, _
                    ModemFunctionStates.CellularCallback1stDial, ModemFunctionStates.CellularCallback2ndDial
                    ' intConnectionTimer counts seconds since the dial set WaitingForConnect. With
                    ' a 16000 ms ring time and 5 seconds gone, Delay is 16000 - 5000 = 11000;
                    ' after 20 seconds it is -4000 and is raised to 1 so the step ends almost at
                    ' once. Exactly 0 stays 0.
                    Delay = FaxDefeatRingTime - (intConnectionTimer * 1000)
                    If Delay < 0 Then
                        Delay = 1
                    End If
                    setTimeOut(Delay)

                Case ModemFunctionStates.WaitForFaxDefeatRedial, ModemFunctionStates.WaitForCellularCallbackRedial
                    ' Same sum for the redial wait, counted from when the hang-up reply set
                    ' WaitingForRedial; with 10000 ms and 3 seconds gone, 7000 ms remain.
                    Delay = FaxDefeatRedialTime - (intConnectionTimer * 1000)
                    If Delay < 0 Then
                        Delay = 1
                    End If
                    setTimeOut(Delay)

                Case ModemFunctionStates.FaxDefeatHangUp, ModemFunctionStates.FaxDefeatHangUpRetry, _
                     ModemFunctionStates.CellularCallback1stHangup, ModemFunctionStates.CellularCallback1stHangupRetry
                    'ALL STATES WHERE THE TIMER CANNOT BE SET.
            End Select
        End If

    End Sub

#End Region

#Region "Modem Functions"


    ''' <summary>
    ''' Returns the port's Clear-to-Send line; SerialPort throws when CtsHolding is read on a port
    ''' that is not open, so the port must be opened first.
    ''' </summary>
    Public Function ModemExists() As Boolean
        '************************************************************
        'PURPOSE:  Check for the presence of modem
        'CALLED BY: 
        'PARAMETERS: NONE
        'RETURNS:
        '************************************************************

        '************************************************************
        'CHECK FOR EXISTENCE OF MODEM
        '************************************************************

        Return CType(ModemSerialPort.CtsHolding, Boolean)

    End Function

    Public Sub StartNewConnection(ByVal PhoneNumber As String, _
                                  ByVal DialScheme As clsCustomer.DialSchemes)

        '************************************************************
        'PURPOSE: Start a connect
        'CALLED BY:
        'PARAMETERS: (I) PhoneNumber - phone number to dial
        '            (I) DialScheme - type of dial
        'RETURNS: NONE
        '************************************************************

        strPhoneNumber = PhoneNumber
        ' The number and scheme are kept for the whole sequence: every dial reads the number, and
        ' the scheme picks the dial path once the modem string is accepted.
        oDialScheme = DialScheme
        intRetryCounter = 0

        '************************************************************
        'SET STATUS OF COMMS AND CONNECT
        '************************************************************

        setConnectionStatus(ConnectionStates.NotConnected)
        ' setConnectionStatus(NotConnected) just above has zeroed the seconds count and stopped
        ' tmrConnect. The sequence then always opens with ATH0; if that goes unanswered, the
        ' timeout path alternates +++ and ATH0 until one is answered or retries run out.
        DisplayModemStatus(StatusTextTypes.InitialisingModem)

        '************************************************************
        'NEXT MODEM FUNCTION
        '************************************************************

        SendNewModemFunction(ModemFunctionStates.InitialiseHangUp)

    End Sub

    ''' <summary>
    ''' Only UserHangup sends a command at once; ConnectedHangUp and WaitForCallBack only set the
    ''' step and a timeout, and ManualDialControl acts according to the current step.
    ''' </summary>
    Public Sub StartNewFunction(ByVal ModemCommFunction As ModemCommFunctions)

        '************************************************************
        'PURPOSE: Set the modem to a new function
        'CALLED BY:
        'PARAMETERS: (I) ModemCommFunction - new function
        'RETURNS: NONE
        '************************************************************

        intRetryCounter = 0

        Select Case ModemCommFunction

            Case ModemCommFunctions.UserHangup
                SendNewModemFunction(ModemFunctionStates.UserHangup)

            ' Nothing is sent yet: when the PreEscape time expires, ProcessModemCommandTimeOut
            ' moves ConnectedHangUp to HangUpEscape, which sends +++, and its reply leads to
            ' HangUp, which sends ATH0.
            Case ModemCommFunctions.ConnectedHangUp
                ModemFunctionState = ModemFunctionStates.ConnectedHangUp
                setTimeOut(ModemTimeOut.PreEscape)

            ' Does by hand what the ring and redial timeouts would do: a dial moves to its
            ' hang-up, a hang-up or redial wait moves to the next dial. A plain Dial is hung up
            ' through FaxDefeatHangUp, so under manual control Dial and FaxDefeatHangUp alternate.
            Case ModemCommFunctions.ManualDialControl
                Select Case ModemFunctionState
                    Case ModemFunctionStates.FaxDefeatDial, ModemFunctionStates.Dial
                        SendNewModemFunction(ModemFunctionStates.FaxDefeatHangUp)

                    Case ModemFunctionStates.FaxDefeatHangUp, _
                         ModemFunctionStates.FaxDefeatHangUpRetry, _
                         ModemFunctionStates.WaitForFaxDefeatRedial
                        SendNewModemFunction(ModemFunctionStates.Dial)

                    Case ModemFunctionStates.CellularCallback1stDial
                        SendNewModemFunction(ModemFunctionStates.CellularCallback1stHangup)

                    ' No step while the first cellular hang-up still waits for its reply.
                    Case ModemFunctionStates.CellularCallback1stHangup, _
                         ModemFunctionStates.CellularCallback1stHangupRetry

                    Case ModemFunctionStates.WaitForCellularCallbackRedial
                        SendNewModemFunction(ModemFunctionStates.CellularCallback2ndDial)

                    Case ModemFunctionStates.CellularCallback2ndDial
                        SendNewModemFunction(ModemFunctionStates.CellularCallback2ndHangup)

                End Select

            ' The step is set without sending anything; the modem is left to report RING or
            ' CONNECT, and if CallBackTime expires first the timeout path reports
            ' ProductFailedToCallBack.
            Case ModemCommFunctions.WaitForCallBack
                DisplayModemStatus(StatusTextTypes.WaitingForCallback)
                ModemFunctionState = ModemFunctionStates.WaitForCallBack

                setTimeOut(ModemTimeOut.CallBackTime)

        End Select

    End Sub

    Public Sub ReceiveData(ByVal ReceiveBuffer() As Byte)

        '************************************************************
        'PURPOSE: Reads input from modem until a complete response has been received.
        'CALLED BY:
        'PARAMETERS: (I) ReceiveBuffer - data received from port
        'RETURNS: NONE
        '************************************************************

        Dim AsciiEncoding As New Text.ASCIIEncoding
        Dim ModemResponse As ModemResponseCode

        ' ASCIIEncoding turns every byte above 127 into '?', so only 7-bit text can match a
        ' result. A partial line stays buffered, so one call may yield nothing and a later one the
        ' response; at most one response is taken per call, and a further complete line waits for
        ' the next call.
        ModemResponse = getModemResponse(AsciiEncoding.GetString(ReceiveBuffer))

        If ModemResponse <> ModemResponseCode.NoResponse Then
            '************************************************************
            'complete response has been received 
            'PROCESS THE INPUT
            '************************************************************

            ProcessModemResponse(ModemResponse)

        End If

    End Sub

    ''' <summary>
    ''' A result that arrives in a step not listed below, such as Idle, NotReady, Connected or
    ''' UserHangup, is ignored.
    ''' </summary>
    Private Sub ProcessModemResponse(ByVal ModemResponse As ModemResponseCode)

        '************************************************************
        'PURPOSE: Process modem reponse from input port
        '         This is the modem control function
        'CALLED BY:
        'PARAMETERS: (I) ModemResponse - modem response from input port
        'RETURNS: NONE
        '************************************************************

        Select Case ModemFunctionState

            ' Reply to the opening ATH0: OK or NO CARRIER both count as a completed hang-up and
            ' the modem string follows; anything else ends the attempt.
            Case ModemFunctionStates.InitialiseHangUp
                Select Case ModemResponse
                    Case ModemResponseCode.Ok, ModemResponseCode.NoCarrier
                        SendNewModemFunction(ModemFunctionStates.SendModemString)

                    Case Else
                        DisplayModemStatus(StatusTextTypes.ModemNotResponding)
                        ModemFunctionState = ModemFunctionStates.Idle

                End Select

            ' Reply to the +++ sent after the opening ATH0 went unanswered: OK goes back to
            ' InitialiseHangUp for another ATH0.
            Case ModemFunctionStates.InitialiseEscape
                Select Case ModemResponse
                    Case ModemResponseCode.Ok
                        SendNewModemFunction(ModemFunctionStates.InitialiseHangUp)

                    Case Else
                        DisplayModemStatus(StatusTextTypes.ModemNotRespondingToModemString)
                        ModemFunctionState = ModemFunctionStates.Idle

                End Select

            ' OK to the modem string picks the dial path. NO CARRIER resends the string rather
            ' than failing; any other reply, including ERROR, stops at Idle with
            ' ModemReportedError.
            Case ModemFunctionStates.SendModemString
                Select Case ModemResponse
                    Case ModemResponseCode.Ok
                        If oDialScheme = clsCustomer.DialSchemes.FaxDefeat Then
                            SendNewModemFunction(ModemFunctionStates.FaxDefeatDial)

                        ElseIf oDialScheme = clsCustomer.DialSchemes.CellularCallback Then
                            SendNewModemFunction(ModemFunctionStates.CellularCallback1stDial)

                        Else
                            SendNewModemFunction(ModemFunctionStates.Dial)

                        End If

                    Case ModemResponseCode.NoCarrier
                        SendNewModemFunction(ModemFunctionStates.SendModemString)

                    Case Else
                        DisplayModemStatus(StatusTextTypes.ModemReportedError)
                        ModemFunctionState = ModemFunctionStates.Idle

                End Select

            ' CONNECT on either kind of dial goes straight to Connected.
            Case ModemFunctionStates.FaxDefeatDial, ModemFunctionStates.Dial
                Select Case ModemResponse
                    Case ModemResponseCode.Connect
                        SendNewModemFunction(ModemFunctionStates.Connected)

                    ' NO CARRIER is ignored during FaxDefeatDial, leaving the ring-time timeout or
                    ' a manual step to hang up and redial. On a plain Dial it ends the attempt as
                    ' 'Product not answering', because DisplayConnectError has no case of its own
                    ' for NoCarrier.
                    Case ModemResponseCode.NoCarrier
                        If ModemFunctionState <> ModemFunctionStates.FaxDefeatDial Then
                            DisplayConnectError(ModemResponse)

                            setConnectionStatus(ConnectionStates.NotConnected)
                            ModemFunctionState = ModemFunctionStates.Idle
                        End If

                    Case Else
                        DisplayConnectError(ModemResponse)

                        setConnectionStatus(ConnectionStates.NotConnected)
                        ModemFunctionState = ModemFunctionStates.Idle
                End Select

            ' Cellular dials never keep a call: CONNECT leads through
            ' CellularCallbackConnectEscape and CellularCallbackConnectHangup to
            ' WaitForCelularCallback, skipping any dial still to come. NO CARRIER leaves the
            ' hang-up to the ring-time timeout or a manual step.
            Case ModemFunctionStates.CellularCallback1stDial, ModemFunctionStates.CellularCallback2ndDial
                Select Case ModemResponse
                    Case ModemResponseCode.NoCarrier
                        '********************************************************************************
                        '   For the 1st call:
                        '       if no carrier then it is okay to go to wait state (do nothing)
                        '       Do not go to an error state
                        '********************************************************************************

                    Case ModemResponseCode.Connect
                        SendNewModemFunction(ModemFunctionStates.CellularCallbackConnectEscape)

                    Case Else
                        DisplayConnectError(ModemResponse)

                        setConnectionStatus(ConnectionStates.NotConnected)
                        ModemFunctionState = ModemFunctionStates.Idle
                End Select

            ' During the redial wait only RING is acted on, answering the incoming call instead of
            ' placing the second call; other results leave the wait unchanged.
            Case ModemFunctionStates.WaitForCellularCallbackRedial
                Select Case ModemResponse
                    Case ModemResponseCode.Ring
                        SendNewModemFunction(ModemFunctionStates.AnswerCallBack)

                End Select

            ' CONNECT goes straight to Connected, RING sends ATA, and any other result ends the
            ' attempt through DisplayConnectError.
            Case ModemFunctionStates.WaitForCelularCallback, ModemFunctionStates.WaitForCallBack
                Select Case ModemResponse
                    Case ModemResponseCode.Connect
                        SendNewModemFunction(ModemFunctionStates.Connected)

                    Case ModemResponseCode.Ring
                        SendNewModemFunction(ModemFunctionStates.AnswerCallBack)

                    Case Else
                        DisplayConnectError(ModemResponse)

                        setConnectionStatus(ConnectionStates.NotConnected)
                        ModemFunctionState = ModemFunctionStates.Idle
                End Select

            ' Further RING lines can arrive after ATA and are ignored; CONNECT completes the link.
            Case ModemFunctionStates.AnswerCallBack
                Select Case ModemResponse
                    Case ModemResponseCode.Connect
                        SendNewModemFunction(ModemFunctionStates.Connected)

                    Case ModemResponseCode.Ring
                        '********************************************************************************
                        '   if Ring, it is okay to do nothing
                        '********************************************************************************

                    Case Else
                        DisplayConnectError(ModemResponse)

                        setConnectionStatus(ConnectionStates.NotConnected)
                        ModemFunctionState = ModemFunctionStates.Idle
                End Select

            ' Either reply to the fax-defeat hang-up starts the redial wait. WaitingForRedial
            ' restarts the seconds count that setManualDialControl subtracts when manual control
            ' is later switched off. Other replies are ignored and the step is left to its
            ' timeout.
            Case ModemFunctionStates.FaxDefeatHangUp, ModemFunctionStates.FaxDefeatHangUpRetry
                Select Case ModemResponse
                    Case ModemResponseCode.NoCarrier, ModemResponseCode.Ok
                        '**********************************************************************
                        'TIME OUTS
                        '**********************************************************************

                        ModemFunctionState = ModemFunctionStates.WaitForFaxDefeatRedial
                        setConnectionStatus(ConnectionStates.WaitingForRedial)
                        DisplayModemStatus(StatusTextTypes.HungUpModemWaitForSecondCall)

                        If blnManualDialControl = True Then
                            RaiseEvent NewModemState(ModemStates.ManualDialControlHangup)
                            setTimeOut(0)
                        Else
                            setTimeOut(FaxDefeatRedialTime)
                        End If
                End Select

            ' Same as the fax-defeat hang-up but for the first cellular call, leading to
            ' WaitForCellularCallbackRedial, whose timeout places the second call.
            Case ModemFunctionStates.CellularCallback1stHangup, ModemFunctionStates.CellularCallback1stHangupRetry
                Select Case ModemResponse
                    Case ModemResponseCode.NoCarrier, ModemResponseCode.Ok
                        '**********************************************************************
                        'TIME OUTS
                        '**********************************************************************

                        ModemFunctionState = ModemFunctionStates.WaitForCellularCallbackRedial
                        setConnectionStatus(ConnectionStates.WaitingForRedial)
                        DisplayModemStatus(StatusTextTypes.HungUpModemWaitForSecondCall)

                        If blnManualDialControl = True Then
                            RaiseEvent NewModemState(ModemStates.ManualDialControlHangup)
                            setTimeOut(0)
                        Else
                            setTimeOut(FaxDefeatRedialTime)
                        End If
                End Select

            ' After the second cellular hang-up, or after a connected cellular call was dropped,
            ' the modem waits CallBackTime for the product to ring; manual dial control is not
            ' consulted here.
            Case ModemFunctionStates.CellularCallback2ndHangup, ModemFunctionStates.CellularCallback2ndHangupRetry, _
                 ModemFunctionStates.CellularCallbackConnectHangup
                Select Case ModemResponse
                    Case ModemResponseCode.NoCarrier, ModemResponseCode.Ok
                        ModemFunctionState = ModemFunctionStates.WaitForCelularCallback
                        setConnectionStatus(ConnectionStates.WaitingForCallback)
                        DisplayModemStatus(StatusTextTypes.WaitingForCallback)

                        setTimeOut(ModemTimeOut.CallBackTime)
                End Select

            ' Escape acknowledged on a connected cellular call, so ATH0 goes out next.
            Case ModemFunctionStates.CellularCallbackConnectEscape
                Select Case ModemResponse
                    Case ModemResponseCode.NoCarrier, ModemResponseCode.Ok
                        SendNewModemFunction(ModemFunctionStates.CellularCallbackConnectHangup)
                End Select

            ' Connected hang-up: once +++ is acknowledged ATH0 follows, then Complete reports
            ' NotConnected. A timeout in either step sends the other, so the pair alternates until
            ' a reply arrives or RetrySendCommand stops.
            Case ModemFunctionStates.HangUpEscape
                Select Case ModemResponse
                    Case ModemResponseCode.NoCarrier, ModemResponseCode.Ok
                        SendNewModemFunction(ModemFunctionStates.HangUp)
                End Select

            Case ModemFunctionStates.HangUp
                Select Case ModemResponse
                    Case ModemResponseCode.NoCarrier, ModemResponseCode.Ok
                        SendNewModemFunction(ModemFunctionStates.Complete)
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Returns at most one result code per call and leaves everything after that line in
    ''' strModemRxBuffer for the next call.
    ''' </summary>
    Private Function getModemResponse(ByVal strDataReceived As String) As ModemResponseCode

        '************************************************************
        'PURPOSE: Reads input from modem until a complete response has been received.
        'CALLED BY:
        'PARAMETERS: (I) strDataReceived - string of characters received
        'RETURNS: Next Modem Reponse
        '************************************************************

        Dim strReceiveBuffer As String = ""

        ' Any exception inside is swallowed by the empty Catch, and the caller gets the value
        ' assigned before it: NoResponse unless a line had already been matched.
        Try
            Dim intBufferPosition As Integer
            Dim intBufferLength As Integer
            Dim MessageState As MessageStates
            MessageState = MessageStates.FindStart
            getModemResponse = ModemResponseCode.NoResponse
            ' New text is appended to what earlier calls left, which is how a line split across
            ' reads is joined.
            strModemRxBuffer = strModemRxBuffer & strDataReceived

            ' A further pass happens only when an unmatched line was removed and text remains;
            ' each pass consumes at most one line.
            Do Until MessageState <> MessageStates.FindStart

                If MessageState = MessageStates.FindStart Then
                    '************************************************************
                    'FIND START OF MESSAGE:- Skip any CR-LF
                    'LOOK FOR FIRST CHARACTER THAT IS ALPHANUMERIC
                    '************************************************************


                    strReceiveBuffer = strModemRxBuffer
                    intBufferLength = strReceiveBuffer.Length

                    ' Mid is 1-based. Leading CR, LF or any other non-alphanumeric text is
                    ' dropped; for a buffer of CR LF OK CR LF the match is at position 3 and the
                    ' buffer becomes OK CR LF. Setting intBufferPosition to the length ends the
                    ' For loop after the match.
                    For intBufferPosition = 1 To intBufferLength Step 1
                        If Mid(strReceiveBuffer, intBufferPosition, 1) Like "[0-9A-Za-z]" Then

                            '********************************************************************************
                            '   start of message is found
                            '   remove the leading CR-LF
                            '********************************************************************************

                            strModemRxBuffer = Mid(strReceiveBuffer, intBufferPosition)

                            intBufferPosition = intBufferLength

                            MessageState = MessageStates.FindEnd
                            strReceiveBuffer = ""

                        End If
                    Next

                End If

                If MessageState = MessageStates.FindEnd Then
                    '************************************************************
                    'START FOR MESSAGE FOUND : Now LOOKING FOR END OF MESSAGE (LINE)
                    '************************************************************

                    intBufferLength = strModemRxBuffer.Length

                    ' Substring is 0-based, so indexes 1 to length-1 are checked for a CR; index 0
                    ' is already a letter or digit. For OK CR LF the CR is at index 2, giving the
                    ' line OK and leaving CR LF for the next scan to skip. Without a CR the state
                    ' stays FindEnd, the loop ends and the partial line waits for more data.
                    For intBufferPosition = 1 To intBufferLength - 1 Step 1
                        If strModemRxBuffer.Substring(intBufferPosition, 1) = vbCrLf.Substring(0, 1) Then

                            '********************************************************************************
                            '   end of message is found
                            '********************************************************************************

                            strReceiveBuffer = strModemRxBuffer.Substring(0, intBufferPosition)
                            strModemRxBuffer = strModemRxBuffer.Substring(intBufferPosition)
                            intBufferPosition = intBufferLength

                            MessageState = MessageStates.FoundEnd

                        End If
                    Next
                Else
                    '************************************************************
                    'No CRLF found.
                    '************************************************************

                    strModemRxBuffer = ""
                    ' Reached when the start scan found no letter or digit at all: the buffer held
                    ' only separators, so it was emptied and the call returns NoResponse.
                    MessageState = MessageStates.FindNext

                End If

                If MessageState = MessageStates.FoundEnd Then

                    '************************************************************
                    'LINE FOUND - STRRXBUFFER is the message of the line
                    '************************************************************

                    DisplayText(DisplayTypes.CommsText, "Receive from Modem: " & strReceiveBuffer & vbCrLf)

                    ' The log entry is written before matching, so every complete line, recognised
                    ' or not, is recorded.
                    swDebugFile.WriteLine(Date.Now.ToString)
                    swDebugFile.WriteLine("Modem Response:")
                    swDebugFile.WriteLine(strReceiveBuffer)
                    swDebugFile.Flush()

                    ' Each case accepts the numeric form a modem sends with verbose results off or
                    ' the word form. Matching is of the whole line, so text with extra characters
                    ' before the CR only matches through the CONNECT prefix test below.
                    Select Case strReceiveBuffer

                        '************************************************************
                        'OK RESPONSE
                        '************************************************************

                        Case "0", "OK"
                            getModemResponse = ModemResponseCode.Ok

                            '************************************************************
                            'CONNECT RESPONSE
                            '************************************************************

                        Case "1", "5", "14", "16", "19", "29", "CONNECT"
                            getModemResponse = ModemResponseCode.Connect

                            '************************************************************
                            'RING RESPONSE
                            '************************************************************

                        Case "2", "RING"
                            getModemResponse = ModemResponseCode.Ring

                            '************************************************************
                            'NO CARRIER
                            '************************************************************

                        Case "3", "NO CARRIER"
                            getModemResponse = ModemResponseCode.NoCarrier

                            '************************************************************
                            'ERROR RESPONSE
                            '************************************************************

                        Case "4", "ERROR"
                            getModemResponse = ModemResponseCode.CommandError

                            '************************************************************
                            'NO DIALTONE
                            '************************************************************

                        Case "6", "NO DIALTONE"
                            getModemResponse = ModemResponseCode.NoDialtone

                            '************************************************************
                            'BUSY
                            '************************************************************

                        Case "7", "BUSY"
                            getModemResponse = ModemResponseCode.Busy

                            '************************************************************
                            'NO ANSWER
                            '************************************************************

                        Case "8", "NO ANSWER"
                            getModemResponse = ModemResponseCode.NoAnswer

                            '************************************************************
                            'Blacklisted 
                            '************************************************************

                        Case "89", "32", "BLACKLISTED"
                            getModemResponse = ModemResponseCode.Blacklisted

                            '************************************************************
                            'UNRECOGNISED RESPONSE
                            '************************************************************

                        Case Else
                            ' Catches verbose connect lines that carry a suffix, such as CONNECT
                            ' 2400.
                            If strReceiveBuffer Like "CONNECT*" Then
                                getModemResponse = ModemResponseCode.Connect
                            End If

                    End Select

                    ' A matched code stops the loop with the rest of the buffer kept. An unmatched
                    ' line is discarded, and the scan restarts on the remaining text or stops when
                    ' none is left.
                    If getModemResponse <> ModemResponseCode.NoResponse Then
                        '************************************************************
                        'END OF MESSAGE OR UNIDENTIFIABLE MESSAGE FOUND. Modem response has been detected,
                        'so exit loop
                        '************************************************************

                        MessageState = MessageStates.FoundMessage

                    ElseIf strModemRxBuffer = "" Then
                        '************************************************************
                        'NO MODEM RESPONSE. There is no data to be processed from the previous input
                        'FOR MESSAGE NOT FOUND Exit the loop so that further data can be received
                        '************************************************************

                        MessageState = MessageStates.FindNext

                    Else
                        '************************************************************
                        'Nothing further to be processed on the buffer -- start searching again for start of message
                        'LOOK FOR NEXT LINE IN BUFFER
                        '************************************************************

                        MessageState = MessageStates.FindStart

                    End If

                End If

            Loop

        Catch
        End Try

    End Function

    Public Function RetrySendCommand() As Boolean

        '************************************************************
        'PURPOSE: Retry a send command
        'CALLED BY:
        'PARAMETERS: None
        'RETURNS : Boolean - True to Retry, False to finish
        '************************************************************

        If intRetryCounter < 10 Then
            ' With the counter reset to 0, calls one to ten find it at 0 through 9, retry and
            ' return True; the eleventh call finds 10 and gives up.
            intRetryCounter += 1
            ' A retry is handled as a timeout, so ProcessModemCommandTimeOut moves to the step
            ' that follows a timeout, often a different command rather than a resend.
            ProcessModemCommandTimeOut()
            Return True
        Else
            ' Only a modem string that never got a reply has its own message; every other step is
            ' reported as the product not communicating.
            If ModemFunctionState = ModemFunctionStates.SendModemString Then
                DisplayModemStatus(StatusTextTypes.ModemNotRespondingToModemString)
            Else
                DisplayModemStatus(StatusTextTypes.ProductNotCommunicating)
            End If

            ModemFunctionState = ModemFunctionStates.Idle
            Return False
        End If

    End Function

    ''' <summary>
    ''' Each timed-out step moves to its follow-on step through SendNewModemFunction, which sends
    ''' that step's command and requests its timeout.
    ''' </summary>
    Public Sub ProcessModemCommandTimeOut()

        '************************************************************
        'PURPOSE: Responds to a timeout depending on function
        'CALLED BY:
        'PARAMETERS: NONE
        'RETURNS: NONE
        '************************************************************

        Select Case ModemFunctionState

            ' Opening ATH0 unanswered: +++ is sent, and if that is unanswered too, ATH0 again,
            ' alternating until one gets a reply.
            Case ModemFunctionStates.InitialiseHangUp
                SendNewModemFunction(ModemFunctionStates.InitialiseEscape)

            Case ModemFunctionStates.InitialiseEscape
                SendNewModemFunction(ModemFunctionStates.InitialiseHangUp)

            ' Ring time over: the fax-defeat call is dropped with +++; if that goes unanswered,
            ' FaxDefeatHangUpRetry sends ATH0.
            Case ModemFunctionStates.FaxDefeatDial
                SendNewModemFunction(ModemFunctionStates.FaxDefeatHangUp)

            Case ModemFunctionStates.FaxDefeatHangUp
                SendNewModemFunction(ModemFunctionStates.FaxDefeatHangUpRetry)

            ' Redial wait over: the second call is a plain Dial, so its NO CARRIER counts as an
            ' error and, without manual control, it waits 90000 ms for a carrier.
            Case ModemFunctionStates.WaitForFaxDefeatRedial
                SendNewModemFunction(ModemFunctionStates.Dial)

            ' Cellular timing: the first call is hung up after its ring time, the redial wait
            ' places the second call, and the second is hung up before the callback wait.
            Case ModemFunctionStates.CellularCallback1stDial
                SendNewModemFunction(ModemFunctionStates.CellularCallback1stHangup)

            Case ModemFunctionStates.WaitForCellularCallbackRedial
                SendNewModemFunction(ModemFunctionStates.CellularCallback2ndDial)

            Case ModemFunctionStates.CellularCallback2ndDial
                SendNewModemFunction(ModemFunctionStates.CellularCallback2ndHangup)

            Case ModemFunctionStates.CellularCallback1stHangup
                SendNewModemFunction(ModemFunctionStates.CellularCallback1stHangupRetry)

            Case ModemFunctionStates.CellularCallbackConnectEscape
                SendNewModemFunction(ModemFunctionStates.CellularCallbackConnectHangup)

            Case ModemFunctionStates.CellularCallback2ndHangup
                SendNewModemFunction(ModemFunctionStates.CellularCallback2ndHangupRetry)

            Case ModemFunctionStates.HangUpEscape
                SendNewModemFunction(ModemFunctionStates.HangUp)

            Case ModemFunctionStates.HangUp
                SendNewModemFunction(ModemFunctionStates.HangUpEscape)

            ' Reached when the PreEscape pause set by StartNewFunction(ConnectedHangUp) expires.
            Case ModemFunctionStates.ConnectedHangUp
                SendNewModemFunction(ModemFunctionStates.HangUpEscape)

            ' No callback within CallBackTime ends the sequence.
            Case ModemFunctionStates.WaitForCelularCallback, ModemFunctionStates.WaitForCallBack
                DisplayModemStatus(StatusTextTypes.ProductFailedToCallBack)
                setConnectionStatus(ConnectionStates.NotConnected)
                ModemFunctionState = ModemFunctionStates.Idle

            ' Steps such as Dial, Connected, AnswerCallBack and the Retry hang-ups are not moved
            ' on by a timeout.
            Case Else
                '************************************************************
                'TIME OUTS NOT CONSIDERED
                '************************************************************
        End Select

    End Sub

    Private Sub SendNewModemFunction(ByVal NewModemFunctionState As ModemFunctionStates)

        '************************************************************
        'PURPOSE: Starts off a new function
        'CALLED BY:
        'PARAMETERS: (I) newModemFunctionState - new function for modem
        'RETURNS: NONE
        '************************************************************

        ModemFunctionState = NewModemFunctionState
        ' The step is stored before sending, because SendToModemCompleted chooses the timeout from
        ' ModemFunctionState and the reply is matched against it too.
        SendModemFunction()

    End Sub

    Private Sub SendModemFunction()

        '************************************************************
        'PURPOSE: Send a modem function to the modem
        'CALLED BY:
        'PARAMETERS: NONE
        'RETURNS: NONE
        '************************************************************

        Select Case ModemFunctionState
            Case ModemFunctionStates.Idle
                '************************************************************
                'IDLE - DO NOTHING
                '************************************************************

            Case ModemFunctionStates.InitialiseHangUp
                '************************************************************
                'INITIALISE HANGUP
                '************************************************************

                SendModemCommand(ModemCommands.HangUp)

            Case ModemFunctionStates.InitialiseEscape
                '************************************************************
                'INITIALISE ESCAPE
                '************************************************************

                SendModemCommand(ModemCommands.Escape)

            Case ModemFunctionStates.SendModemString
                '************************************************************
                'SEND THE MODEM STRING
                '************************************************************

                SendModemCommand(ModemCommands.SendModemString)

            Case ModemFunctionStates.FaxDefeatDial, ModemFunctionStates.Dial, _
                 ModemFunctionStates.CellularCallback1stDial, ModemFunctionStates.CellularCallback2ndDial

                SendModemCommand(ModemCommands.Dial)
                ' Runs after the write, so the seconds shown, and used by setManualDialControl,
                ' start from the dial command; every dial, first or redial, starts again from 0.
                setConnectionStatus(ConnectionStates.WaitingForConnect)

            ' Hang-ups during a dial, or on a connected cellular call, send +++ first rather than
            ' ATH0; the Retry steps below send ATH0 when the escape gets no reply.
            Case ModemFunctionStates.FaxDefeatHangUp, ModemFunctionStates.CellularCallback1stHangup, _
                 ModemFunctionStates.CellularCallback2ndHangup, ModemFunctionStates.CellularCallbackConnectEscape
                '************************************************************
                'FAX DEFEAT HANGUP
                '************************************************************

                SendModemCommand(ModemCommands.Escape)

            Case ModemFunctionStates.AnswerCallBack
                '************************************************************
                'FAX DEFEAT ANSWER CALL BACK
                '************************************************************

                SendModemCommand(ModemCommands.Answer)

            Case ModemFunctionStates.FaxDefeatHangUpRetry, _
                 ModemFunctionStates.CellularCallback1stHangupRetry, _
                 ModemFunctionStates.CellularCallback2ndHangupRetry
                '************************************************************
                'RETRIES REQUIRED
                '************************************************************

                SendModemCommand(ModemCommands.HangUp)

            Case ModemFunctionStates.HangUp
                '************************************************************
                'HANGUP
                '************************************************************

                SendModemCommand(ModemCommands.HangUp)

            Case ModemFunctionStates.HangUpEscape
                '************************************************************
                'HANGUP WHEN IN DATA RETURN TO COMMAND MODE
                '************************************************************

                SendModemCommand(ModemCommands.Escape)

            Case ModemFunctionStates.CellularCallbackConnectHangup, ModemFunctionStates.UserHangup
                '************************************************************
                'HANG UP
                '************************************************************

                SendModemCommand(ModemCommands.HangUp)

            ' Nothing is written: the carrier is already up, so only the status and NewModemState
            ' change.
            Case ModemFunctionStates.Connected
                '************************************************************
                'MODEM CONNECTED
                '************************************************************

                setConnectionStatus(ConnectionStates.Connected)
                RaiseEvent NewModemState(ModemStates.Connected)

            ' Last step of a connected hang-up; NotConnected stops tmrConnect and the NotConnected
            ' event tells the caller the link is gone.
            Case ModemFunctionStates.Complete
                '************************************************************
                'END OF CONNECT
                '************************************************************

                setConnectionStatus(ConnectionStates.NotConnected)
                RaiseEvent NewModemState(ModemStates.NotConnected)

            Case Else
                '************************************************************
                'OTHER STATUS - DO NOTHING
                '************************************************************

        End Select

    End Sub

    Private Sub SendModemCommand(ByVal ModemCommand As ModemCommands)

        '************************************************************
        'PURPOSE: Sends a command to the modem
        'CALLED BY:
        'PARAMETERS: (I) ModemCommand - modem command to be sent
        'RETURNS: NONE
        '************************************************************

        Dim strTxBuffer As String

        ' Each transmit entry opens with a blank line and a timestamp and is flushed at the end,
        ' so the log holds every command sent so far.
        swDebugFile.WriteLine()
        swDebugFile.WriteLine(Date.Now.ToString)

        Select Case ModemCommand
            Case ModemCommands.SendModemString

                ' The modem string comes from settings and is sent with CRLF, which ends an AT
                ' command line.
                If intModemBaudRate = 1200 Then
                    strTxBuffer = My.Settings.ModemString1200
                Else
                    strTxBuffer = My.Settings.ModemString300
                End If

                SendToModem(strTxBuffer & vbCrLf)
                swDebugFile.WriteLine("Transmit to Modem - Modem String")
                swDebugFile.WriteLine(strTxBuffer)
            Case ModemCommands.Escape
                ' +++ goes out with no line ending, since the escape sequence is the three
                ' characters alone.
                SendToModem("+++")
                swDebugFile.WriteLine("Transmit to Modem - Return to local command state")
                swDebugFile.WriteLine("+++")
            Case ModemCommands.HangUp
                SendToModem("ATH0" & vbCrLf)
                swDebugFile.WriteLine("Transmit to Modem - HANG UP")
                swDebugFile.WriteLine("ATH0")

            Case ModemCommands.InitialiseHangUp
                SendToModem(vbCrLf & vbCrLf & "ATH0" & vbCrLf)
                swDebugFile.WriteLine("Transmit to Modem - HANG UP")
                swDebugFile.WriteLine("ATH0")

            Case ModemCommands.Dial
                DisplayModemStatus(StatusTextTypes.ModemDialling)
                ' CR and LF are stripped from the number so a stray line break cannot end the dial
                ' command early; the log line below records the number unstripped.
                SendToModem("AT DT" & Replace(Replace(strPhoneNumber, vbCr, ""), vbLf, "") & vbCrLf)

                swDebugFile.WriteLine("Transmit to Modem - Dial Number")
                swDebugFile.WriteLine("AT DT" & strPhoneNumber)

            Case ModemCommands.Answer
                ' ATA answers the ringing call.
                SendToModem("ATA" & vbCrLf)
                swDebugFile.WriteLine("Transmit to Modem - ANSWER")
                swDebugFile.WriteLine("ATA")

        End Select

        swDebugFile.Flush()

    End Sub

    Private Sub SendToModem(ByVal strModemCommand As String)

        '************************************************************
        'PURPOSE: Sends command to the modem
        'CALLED BY:
        'PARAMETERS: (I) strModemCommand - command to be sent to modem
        'RETURNS: NONE
        '************************************************************

        Dim strStatus As String

        '********
        'DEBUG MESSAGE
        '********

        strStatus = "Transmit to Modem:  " & strModemCommand

        ' +++ has no line ending, so one is added to the display text only, keeping the traffic
        ' view at one command per line.
        If Not strStatus.EndsWith(vbCrLf) Then
            strStatus &= vbCrLf
        End If

        DisplayText(DisplayTypes.CommsText, strStatus)

        '************************************************************
        'clear the read buffer 
        '************************************************************

        strModemRxBuffer = ""

        '********
        'send command 
        '********

        ModemSerialPort.Write(strModemCommand)

        '********
        'COMMAND SENDING COMPLETED
        '********

        SendToModemCompleted()

    End Sub

    ''' <summary>
    ''' Runs straight after each write and picks the timeout for the step just sent, in milliseconds
    ''' through setTimeOut.
    ''' </summary>
    Private Sub SendToModemCompleted()

        '************************************************************
        'PURPOSE: Send to modem completed
        'CALLED BY:
        'PARAMETERS: NONE
        'RETURNS: NONE
        '************************************************************

        Select Case ModemFunctionState
            Case ModemFunctionStates.Idle
                '************************************************************
                'IDLE
                '************************************************************
            Case ModemFunctionStates.InitialiseHangUp
                '************************************************************
                'INITIALISE HANGUP
                '************************************************************
                setTimeOut(ModemTimeOut.InitHangUp)

            ' The escape and the modem string get the 4 s command timeout, while the opening ATH0
            ' gets only 2 s.
            Case ModemFunctionStates.InitialiseEscape
                '************************************************************
                'INITIALISE ESCAPE
                '************************************************************
                setTimeOut(ModemTimeOut.ModemCommand)

            Case ModemFunctionStates.SendModemString
                '************************************************************
                'SEND THE MODEM STRING
                '************************************************************
                setTimeOut(ModemTimeOut.ModemCommand)

            Case ModemFunctionStates.Dial
                '************************************************************
                'DIAL
                '************************************************************
                '   Added the code below to prevent serial line noise from hanging
                '          up the connection (under Faxdefeat)
                '   IF Fax defeat or take callback then wait to see that line is quiet
                '   ELSE if simple waiting for call then wait and see if panel rings in
                '            couple of times
                '************************************************************

                If oDialScheme = clsCustomer.DialSchemes.FaxDefeat And blnManualDialControl = True Then
                    'FaxDefeat and no timeout... Dialing mode has completed but will stay till user manually overrides dialling
                    RaiseEvent NewModemState(ModemStates.ManualDialControlDial)
                Else
                    ' Plain dials, and fax-defeat redials without manual control, wait 90000 ms,
                    ' the same value as ModemDial, for a carrier. Under fax defeat with manual
                    ' control no timeout is requested at all.
                    setTimeOut(90000)

                End If

            Case ModemFunctionStates.FaxDefeatDial
                '************************************************************
                'DIAL
                '************************************************************
                '   FaxDefeat-- hangup and redial, ring time to be set
                '   NOTE: ring time to be set by User
                '************************************************************

                If blnManualDialControl = True Then
                    ' With manual control the ring time is replaced by 0 and the next step comes
                    ' from StartNewFunction(ManualDialControl); otherwise the call rings for
                    ' FaxDefeatRingTime.
                    RaiseEvent NewModemState(ModemStates.ManualDialControlDial)
                    setTimeOut(0)
                Else
                    setTimeOut(FaxDefeatRingTime)
                End If

            ' Both cellular dials ring for the same FaxDefeatRingTime as a fax-defeat dial.
            Case ModemFunctionStates.CellularCallback1stDial, ModemFunctionStates.CellularCallback2ndDial
                If blnManualDialControl = True Then
                    RaiseEvent NewModemState(ModemStates.ManualDialControlDial)
                    setTimeOut(0)
                Else
                    setTimeOut(FaxDefeatRingTime)
                End If

            ' Escape-based hang-ups wait the 4 s command time for OK or NO CARRIER before
            ' ProcessModemCommandTimeOut moves to the next step.
            Case ModemFunctionStates.FaxDefeatHangUp, _
                 ModemFunctionStates.CellularCallback1stHangup, _
                 ModemFunctionStates.CellularCallbackConnectEscape
                '************************************************************
                '   for dial sequence it is necessary to wait for a ring (for fax defeat)
                '       and do a manual dial control mode.
                '************************************************************
                setTimeOut(ModemTimeOut.ModemCommand)

            Case ModemFunctionStates.CellularCallback2ndHangup
                ' StartNewFunction(ManualDialControl) has no case for this step or the callback
                ' wait after it, so manual control is reported as disabled here.
                If blnManualDialControl Then
                    RaiseEvent NewModemState(ModemStates.ManualDialControlDisabled)
                End If
                setTimeOut(ModemTimeOut.ModemCommand)

            Case ModemFunctionStates.Connected
                '************************************************************
                'CONNECTED
                '************************************************************
                setTimeOut(0)

            Case ModemFunctionStates.HangUpEscape
                '************************************************************
                'HANGUP WHEN IN DATA RETURN TO COMMAND MODE
                '************************************************************
                setTimeOut(ModemTimeOut.ModemCommand)

            Case ModemFunctionStates.HangUp, ModemFunctionStates.CellularCallbackConnectHangup
                '************************************************************
                'HANGUP
                '************************************************************
                setTimeOut(ModemTimeOut.ModemCommand)

            ' Answering waits up to 90 s for CONNECT; further RING lines are ignored meanwhile.
            Case ModemFunctionStates.AnswerCallBack
                '************************************************************
                'ANSWER CALL BACK
                '************************************************************
                DisplayModemStatus(StatusTextTypes.AnswerCallback)
                setTimeOut(ModemTimeOut.CallBackTime)

            ' No reply is awaited after a user hang-up: no timeout is requested and
            ' ProcessModemResponse has no case for UserHangup, so only the status line changes.
            Case ModemFunctionStates.UserHangup
                '************************************************************
                'USER REQUESTED HANGUP
                '************************************************************
                ConnectionState = ConnectionStates.NotConnected
                UpdateConnectDisplay()

            Case Else
                '************************************************************
                'OTHER STATUS - DO NOTHING
                '************************************************************

        End Select

    End Sub

#End Region

#Region "Connection Display to User"

    ''' <summary>
    ''' Ticks once a second while any status but NotConnected holds. A Windows Forms timer raises
    ''' Tick on the thread running the message loop, so display events from here arrive there.
    ''' </summary>
    Private Sub tmrConnect_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tmrConnect.Tick
        intConnectionTimer += 1
        UpdateConnectDisplay()
    End Sub

#End Region

#Region "Screen Display"

    Private Sub setConnectionStatus(ByVal ConnectStatus As ConnectionStates)

        ConnectionState = ConnectStatus
        ' Every status change restarts the count from 0, so the display and setManualDialControl
        ' measure time in the current status only.
        intConnectionTimer = 0

        tmrConnect.Stop()
        tmrConnect.Interval = 1000

        ' NotConnected leaves the timer stopped.
        If ConnectionState <> ConnectionStates.NotConnected Then
            tmrConnect.Start()
        End If

        ' Shown at once rather than on the next tick, so a new status appears with 0 seconds.
        UpdateConnectDisplay()

    End Sub

    Private Sub UpdateConnectDisplay()

        '************************************************************
        'PURPOSE: Update connection on display
        'CALLED BY:
        'PARAMETERS: NONE
        'RETURNS: NONE
        '************************************************************

        Dim strConnectionText As String

        Select Case ConnectionState
            Case ConnectionStates.NotConnected
                strConnectionText = " Not Connected"

            Case ConnectionStates.WaitingForConnect
                ' For example, 12 ticks after a dial the text is ' Waiting for Connect: 12
                ' seconds'.
                strConnectionText = " Waiting for Connect: " & intConnectionTimer.ToString & " seconds"

            Case ConnectionStates.WaitingForRedial
                strConnectionText = " Waiting to Redial: " & intConnectionTimer.ToString & " seconds"

            Case ConnectionStates.WaitingForCallback
                strConnectionText = " Waiting for Callback: " & intConnectionTimer.ToString & " seconds"

            Case ConnectionStates.Connected
                strConnectionText = " Connected for " & intConnectionTimer.ToString & " seconds"

            Case Else
                strConnectionText = " "
        End Select

        DisplayText(DisplayTypes.ConnectStatus, strConnectionText)

    End Sub

    ''' <summary>
    ''' Public, so outside code can request a timeout the same way the state machine does; values
    ''' are milliseconds.
    ''' </summary>
    Public Sub setTimeOut(ByVal RetryTime As Integer)

        '************************************************************
        'PURPOSE: Sets the time-outs for the modem dial functions
        'CALLED BY:
        'PARAMETERS: (I) RetryTime - new timeout time
        'RETURNS: NONE
        '************************************************************

        RaiseEvent setNewTimeOut(RetryTime)

    End Sub

    ''' <summary>
    ''' Turns a failing result into a status message; the caller then sets NotConnected and Idle.
    ''' </summary>
    Private Sub DisplayConnectError(ByVal ConnectError As ModemResponseCode)

        Select Case ConnectError
            Case ModemResponseCode.NoDialtone
                DisplayModemStatus(StatusTextTypes.NoDialtone)
            Case ModemResponseCode.Busy
                DisplayModemStatus(StatusTextTypes.PhoneLineBusy)
            Case ModemResponseCode.NoAnswer
                DisplayModemStatus(StatusTextTypes.ProductDidNotAnswer)
            Case ModemResponseCode.Blacklisted

                DisplayModemStatus(StatusTextTypes.NumberBlacklisted)

            ' Any other code, such as NO CARRIER, ERROR or an unexpected OK, is shown as the
            ' product not answering.
            Case Else
                DisplayModemStatus(StatusTextTypes.ProductNotAnswering)
        End Select

    End Sub

    ''' <summary>
    ''' Builds the status line for a status key and raises it as CommsStatus text.
    ''' </summary>
    Private Sub DisplayModemStatus(ByVal StatusTextType As StatusTextTypes)

        '************************************************************
        'PURPOSE:  Display the appropriate error status or modem status
        'DISPLAYED IN STATUS FORM
        'CALLED BY:
        'PARAMETERS: ModemStatus - the type of status
        'RETURNS: NONE
        '************************************************************

        Dim strStatus As String

        ' Where a picture applies, DisplayNewGraphics is raised before the text; statuses such as
        ' ModemNotResponding or WaitingForCallback change the text only.
        Select Case StatusTextType

            '************************************************************
            'ERRORS
            '************************************************************

            Case StatusTextTypes.NoDialtone
                strStatus = "ERROR: NO DIALTONE - Check that modem is connected to telephone line."
                DisplayGraphics(ConnectDisplay.ConnectStatusTypes.NoDialtone)

            Case StatusTextTypes.ModemNotResponding
                strStatus = "ERROR: Modem is not responding."

            Case StatusTextTypes.ModemNotRespondingToModemString
                strStatus = "ERROR: Modem is not responding when sending modem string."

            Case StatusTextTypes.ModemReportedError
                strStatus = "ERROR: Modem has reported an error. Check Modem String."
                DisplayGraphics(ConnectDisplay.ConnectStatusTypes.ModemStringError)

            Case StatusTextTypes.ProductNotCommunicating
                strStatus = "ERROR: Product not communicating."
                DisplayGraphics(ConnectDisplay.ConnectStatusTypes.DeviceNotCommunicating)

            Case StatusTextTypes.ProductFailedToCallBack
                strStatus = "ERROR: Product failed to call back."

                '************************************************************
                'STATUS REPORTS
                '************************************************************

            Case StatusTextTypes.InitialisingModem
                strStatus = "Status: Initialising Modem."
                DisplayGraphics(ConnectDisplay.ConnectStatusTypes.InitialisingModem)

            Case StatusTextTypes.NumberBlacklisted
                strStatus = "Status: The number dialed has been blacklisted. Try again later."

            Case StatusTextTypes.ModemDialling
                strStatus = "Status: Modem Dialling"
                DisplayGraphics(ConnectDisplay.ConnectStatusTypes.PhoneOffHook)

            Case StatusTextTypes.PhoneLineBusy
                strStatus = "Status: Product phone line is busy. Try again later."
                DisplayGraphics(ConnectDisplay.ConnectStatusTypes.Busy)

            Case StatusTextTypes.ProductNotAnswering
                strStatus = "Status: Product not answering, phone line may be busy or Up/Download may be disabled on the panel."
                DisplayGraphics(ConnectDisplay.ConnectStatusTypes.PhoneOnHook)

            Case StatusTextTypes.ProductDidNotAnswer
                strStatus = "Status: Product did not answer call."

            Case StatusTextTypes.HungUpModemWaitForSecondCall
                DisplayGraphics(ConnectDisplay.ConnectStatusTypes.PhoneOnHook)
                strStatus = "Status: Hung up Modem. Waiting to perform second call."

            Case StatusTextTypes.WaitingForCallback
                strStatus = "Status: Waiting for panel to call back."

            Case StatusTextTypes.AnswerCallback
                strStatus = "Status: Answering call back."
            Case Else
                strStatus = ""

        End Select

        ' Every status ends as a CommsStatus text event; an unlisted type sends an empty string.
        DisplayText(DisplayTypes.CommsStatus, strStatus)

    End Sub

    ''' <summary>
    ''' Public, so other code can raise the same picture event the status messages use.
    ''' </summary>
    Public Sub DisplayGraphics(ByVal ConnectStatusType As ConnectDisplay.ConnectStatusTypes)

        '*****************************************************
        'SEND MESSAGE
        '*****************************************************

        RaiseEvent DisplayNewGraphics(ConnectStatusType)

    End Sub

    ''' <summary>
    ''' Single point for every text event: traffic, status lines and elapsed time.
    ''' </summary>
    Public Sub DisplayText(ByVal DisplayType As DisplayTypes, ByVal TextMessage As String)

        '*****************************************************
        'SEND MESSAGE
        '*****************************************************

        RaiseEvent DisplayNewText(DisplayType, TextMessage)

    End Sub

#End Region

End Class
